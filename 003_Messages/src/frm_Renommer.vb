''' <summary>
''' Small dialog that asks for a new rule name. The constructor puts the current name in the caption
''' and the text box, and Load selects all of it so typing replaces it. Each button sets
''' DialogResult to OK or Cancel before closing, and the caller then reads the name from Libelle.
''' </summary>
Public Class frm_Renommer

    Public ReadOnly Property Libelle() As String
        Get
            Return txt_Libelle.Text
        End Get
    End Property

    Public Sub New(Optional ByVal _Texte As String = "")
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        Me.Text = "Renommer la règle " & _Texte
        txt_Libelle.Text = _Texte

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Private Sub Chargement(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_Libelle.SelectAll()
    End Sub

    Private Sub Valider(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Annuler(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
