''' <summary>
''' The wait form that SplashScreenManager1 shows while the XML is built and uploaded: the caption
''' and description it is given are shown in its progress panel.
''' </summary>
Public Class WaitForm1
    Inherits DevExpress.XtraSplashScreen.WaitForm

    Private ReadOnly progressPanel1 As New DevExpress.XtraWaitForm.ProgressPanel

    Sub New()
        progressPanel1.Dock = DockStyle.Fill
        Controls.Add(progressPanel1)
        ClientSize = New Size(246, 73)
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
