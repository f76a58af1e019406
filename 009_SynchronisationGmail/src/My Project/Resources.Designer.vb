Namespace My.Resources

    ' My.Resources of SynchronisationGmail (Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Synchronisation_Gmail.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property outlook_mac() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("outlook_mac"), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
