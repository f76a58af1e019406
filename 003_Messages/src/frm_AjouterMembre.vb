Imports DevExpress.XtraEditors
''' <summary>
''' Dialog returning a name, an address and a contact choice; callers read the properties after
''' DialogResult OK.
''' </summary>
Public Class frm_AjouterMembre

#Region "Constantes"

    ''' <summary>Intitulé des messages d'erreurs</summary>
    Const MSG_TITLE As String = "Ajouter Membres"

#End Region

#Region "Propriétés"

    ''' <summary>[String] Nom - Lecture seule</summary>
    ReadOnly Property Nom As String
        Get
            ' Returns the text as typed; leading and trailing spaces are kept even though the
            ' enable check trims them.
            Return Me.txt_NomComplet.Text
        End Get
    End Property

    ''' <summary>[String] Adresse - Lecture seule</summary>
    ReadOnly Property Adresse As String
        Get
            Return Me.txt_Adresse.Text
        End Get
    End Property

    ''' <summary>[Boolean] CreerContact - Lecture seule</summary>
    ReadOnly Property CreerContact As Boolean
        Get
            Return Me.chk_Ajouter.Checked
        End Get
    End Property

#End Region

#Region "Evènements"

    ''' <summary>Evènement - Valider</summary>
    ''' <param name="sender">[Object] Objet source levant l'évènement</param>
    ''' <param name="e">[EventArgs] Arguments de l'évènement</param>
    Private Sub Valider(sender As Object, e As EventArgs) Handles btn_OK.Click

        Try

            ' The address is checked only on OK; on failure the dialog stays open and DialogResult
            ' is left unchanged.
            If Not Defaut.Verifier_Mail(Me.txt_Adresse.Text) Then
                XtraMessageBox.Show("Adresse de messagerie non valide. Veuillez saisir une adresse valide.",
                                "Ajouter nouveau membre", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception

            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Valider", MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>Evènement - Annuler</summary>
    ''' <param name="sender">[Object] Objet source levant l'évènement</param>
    ''' <param name="e">[EventArgs] Arguments de l'évènement</param>
    Private Sub Annuler(sender As Object, e As EventArgs) Handles btn_Annuler.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>Evènement - Changement de texte</summary>
    ''' <param name="sender">[Object] Objet source levant l'évènement</param>
    ''' <param name="e">[EventArgs] Arguments de l'évènement</param>
    Private Sub txtChanged(sender As Object, e As EventArgs) Handles txt_Adresse.EditValueChanged, txt_NomComplet.EditValueChanged

        Try
            ' OK starts disabled in the designer and is enabled only while both fields hold
            ' non-blank text.
            Me.btn_OK.Enabled = (Me.txt_Adresse.Text.Trim <> "") AndAlso (Me.txt_NomComplet.Text.Trim <> "")

        Catch ex As Exception

            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "txtChanged", MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

End Class
