''' <summary>
''' Displays an error in a form: the constructor puts the title in a label and the error text in a
''' memo, and loading places the memo's caret at the start with nothing selected.
''' </summary>
Public Class frm_Mail_Erreur
    Public Sub New(_Titre As String, _Erreur As String)
        InitializeComponent()
        Me.lblErreur.Text = _Titre
        Memo_Erreur.Text = _Erreur
    End Sub

    Private Sub frm_Mail_Erreur_Load(sender As Object, e As EventArgs) Handles Me.Load
        Memo_Erreur.SelectionStart = 0
        Memo_Erreur.SelectionLength = 0
    End Sub

End Class
