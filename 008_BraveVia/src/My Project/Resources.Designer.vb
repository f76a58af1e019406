Namespace My.Resources

    ''' <summary>The program's own images (Resources.resx, resource BraveVia.Resources).</summary>
    Friend Module Resources

        Private m_Manager As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
            Get
                If m_Manager Is Nothing Then m_Manager = New Global.System.Resources.ResourceManager("BraveVia.Resources", GetType(Resources).Assembly)
                Return m_Manager
            End Get
        End Property

        ''' <summary>Origin column: the update is in the shared folder.</summary>
        Friend ReadOnly Property folder As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>Origin column: the update is on the web site.</summary>
        Friend ReadOnly Property globe_red As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("globe_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
