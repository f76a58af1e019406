Namespace My.Resources

    ' My.Resources of UpdateIndexBTP (Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("UpdateIndexBTP.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property floppy_disk_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("floppy_disk_16"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
