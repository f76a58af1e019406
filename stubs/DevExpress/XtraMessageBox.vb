' Stand-in for DevExpress.XtraEditors.XtraMessageBox (DevExpress WinForms, not served): a small modal form of its
' own (XtraMessageBoxForm), so that it shows in Application.OpenForms and is answered by setting its DialogResult.
Namespace DevExpress.XtraEditors

    Partial Public Class XtraMessageBox

        Public Shared Function Show(text As String) As DialogResult
            Return Show(Nothing, text, "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return Show(Nothing, text, caption, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return Show(Nothing, text, caption, buttons, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(Nothing, text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return Show(Nothing, text, caption, buttons, icon, defaultButton)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String) As DialogResult
            Return Show(owner, text, "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String) As DialogResult
            Return Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return Show(owner, text, caption, buttons, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(owner, text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function

        ''' <summary>
        ''' A new form is made and disposed on each call, and the result is whichever button's
        ''' DialogResult closed it.
        ''' </summary>
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Using f As New XtraMessageBoxForm(text, caption, buttons, icon, defaultButton)
                Return If(owner Is Nothing, f.ShowDialog(), f.ShowDialog(owner))
            End Using
        End Function
    End Class

    ''' <summary>The message box window: the message, an icon and the buttons asked for.</summary>
    Partial Public Class XtraMessageBoxForm
        Inherits XtraForm

        Public Sub New(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton)
            Me.Text = caption
            Me.Message = text
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            AutoScaleMode = AutoScaleMode.Font

            Dim pic As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(32, 32), .SizeMode = PictureBoxSizeMode.CenterImage}
            Select Case icon
                Case MessageBoxIcon.Error : pic.Image = SystemIcons.Error.ToBitmap
                Case MessageBoxIcon.Warning : pic.Image = SystemIcons.Warning.ToBitmap
                Case MessageBoxIcon.Information : pic.Image = SystemIcons.Information.ToBitmap
                Case MessageBoxIcon.Question : pic.Image = SystemIcons.Question.ToBitmap
                Case Else : pic.Visible = False
            End Select
            Dim left = If(pic.Visible, 56, 12)
            Dim lbl As New Label With {.Name = "lblMessage", .Text = text, .AutoSize = True, .MaximumSize = New Size(520, 0), .Location = New Point(left, 16)}
            Controls.Add(pic)
            Controls.Add(lbl)
            Dim textSize = lbl.GetPreferredSize(New Size(520, 0))

            Dim results As DialogResult()
            Select Case buttons
                Case MessageBoxButtons.OKCancel : results = {DialogResult.OK, DialogResult.Cancel}
                Case MessageBoxButtons.YesNo : results = {DialogResult.Yes, DialogResult.No}
                Case MessageBoxButtons.YesNoCancel : results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case MessageBoxButtons.RetryCancel : results = {DialogResult.Retry, DialogResult.Cancel}
                Case MessageBoxButtons.AbortRetryIgnore : results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
                Case Else : results = {DialogResult.OK}
            End Select
            Dim top = Math.Max(56, 16 + textSize.Height + 16)
            Dim width = Math.Max(left + textSize.Width + 24, results.Length * 88 + 24)
            Dim x = width - results.Length * 88 - 4
            Dim btns As New List(Of Button)
            For Each r In results
                Dim b As New Button With {.Text = ButtonText(r), .DialogResult = r, .Size = New Size(80, 26), .Location = New Point(x, top), .Name = "btn" & r.ToString}
                Controls.Add(b)
                btns.Add(b)
                x += 88
            Next
            ClientSize = New Size(width, top + 38)
            Dim def = Math.Min(btns.Count - 1, If(defaultButton = MessageBoxDefaultButton.Button3, 2, If(defaultButton = MessageBoxDefaultButton.Button2, 1, 0)))
            AcceptButton = btns(def)
            ActiveControl = btns(def)
            CancelButton = If(btns.FirstOrDefault(Function(b) b.DialogResult = DialogResult.Cancel OrElse b.DialogResult = DialogResult.No), If(results.Length = 1, btns(0), Nothing))
        End Sub

        ''' <summary>The message shown.</summary>
        Public ReadOnly Property Message As String

        ''' <summary>
        ''' The captions are fixed French words here. DevExpress takes its message box button
        ''' captions from its localizer.
        ''' </summary>
        Private Shared Function ButtonText(r As DialogResult) As String
            Select Case r
                Case DialogResult.OK : Return "OK"
                Case DialogResult.Cancel : Return "Annuler"
                Case DialogResult.Yes : Return "Oui"
                Case DialogResult.No : Return "Non"
                Case DialogResult.Retry : Return "Réessayer"
                Case DialogResult.Abort : Return "Abandonner"
                Case DialogResult.Ignore : Return "Ignorer"
                Case Else : Return r.ToString
            End Select
        End Function
    End Class
End Namespace
