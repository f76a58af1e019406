' Stand-in for Crownwood.DotNetMagic.Controls.TreeControl (a tree control of the DotNetMagic library, not served):
' a WinForms TreeView.
Namespace Crownwood.DotNetMagic.Controls
    Public Class TreeControl
        Inherits System.Windows.Forms.TreeView
    End Class
End Namespace
