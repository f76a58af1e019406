Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraWaitForm

''' <summary>The wait form the main window shows while it loads the update list: a caption over a description.</summary>
Public Class WaitForm1
    Inherits WaitForm

    Private ReadOnly progressPanel1 As New ProgressPanel

    Public Sub New()
        ClientSize = New Size(246, 73)
        progressPanel1.Dock = DockStyle.Fill
        progressPanel1.Caption = "Veuillez patienter"
        progressPanel1.Description = "Chargement ..."
        Controls.Add(progressPanel1)
    End Sub

    Public Overrides Sub SetCaption(ByVal caption As String)
        MyBase.SetCaption(caption)
        progressPanel1.Caption = caption
    End Sub

    Public Overrides Sub SetDescription(ByVal description As String)
        MyBase.SetDescription(description)
        progressPanel1.Description = description
    End Sub

End Class
