''' <summary>
''' Reply dialog whose caption, icon, text and default choice come from the mode passed to the
''' constructor.
''' </summary>
Public Class frm_CalendrierRepondre

#Region "Constantes"

    ''' <summary>Intitulé des messages d'erreurs</summary>
    Const MSG_TITLE As String = "Fenêtre répondre aux calendriers"

#End Region

#Region "Enumérations"

    ''' <summary>Enumération - Mode de réponse</summary>
    Public Enum tModeReponse
        ''' <summary>Accepter</summary>
        Accepter = 0
        ''' <summary>Provisoire</summary>
        Provisoire = 1
        ''' <summary>Refuser</summary>
        Refuser = 2
    End Enum

    ''' <summary>Enumération - Type réponse</summary>
    Public Enum tReponse
        ''' <summary>Modifier avant envoi</summary>
        Modifier = 0
        ''' <summary>Ne pas modifier avant envoi</summary>
        NePasModifier = 1
        ''' <summary>Ne pas envoyer</summary>
        NePasEnvoyer = 2
        ''' <summary>Aucun</summary>
        Aucun = 3
    End Enum

#End Region

#Region "Variables"

    ''' <summary>[tModeReponse] Variable menparant valeur propriété ModeReponse</summary>
    Private _ModeReponse As tModeReponse

    ''' <summary>[tReponse] Variable menparant valeur propriété Reponse</summary>
    Private _Reponse As tReponse


#End Region

#Region "Déclarations"

    ''' <summary>[tModeReponse] Propriété - Mode de réponse</summary>
    Private Property ModeReponse() As tModeReponse
        Get
            Return _ModeReponse
        End Get
        Set(value As tModeReponse)

            _ModeReponse = value

            ' A value outside tModeReponse matches no case and leaves the designer's caption, text
            ' and selection in place.
            Select Case _ModeReponse
                Case tModeReponse.Accepter
                    Me.Text = "Accepter la demande"
                    Me.Icon = My.Resources._16_preferences
                    Me.lbl_Resume.Text = "Cette réunion sera acceptée et sera placée dans votre calendrier. Voulez-vous inclure les commentaires dans la réponse ?"
                    ' The radio index maps to tReponse by position: 0 Modifier, 1 NePasModifier, 2
                    ' NePasEnvoyer. Reordering the items changes the returned answer. Accept and
                    ' tentative default to sending now, refuse to editing first.
                    Me.rg_Commande.SelectedIndex = 1

                Case tModeReponse.Provisoire
                    Me.Text = "Accepter provisoirement la demande"
                    Me.Icon = My.Resources._16_unknown
                    Me.lbl_Resume.Text = "La réunion a été provisoirement acceptée et sera placée dans votre calendrier. Voulez-vous inclure les commentaires dans la réponse ?"
                    Me.rg_Commande.SelectedIndex = 1

                Case tModeReponse.Refuser
                    Me.Text = "Refuser la demande"
                    Me.Icon = My.Resources._16_delete
                    Me.lbl_Resume.Text = "La réunion a été refusée et sera placée dans le dossier Éléments supprimés. Voulez-vous inclure les commentaires dans la réponse ?"
                    Me.rg_Commande.SelectedIndex = 0

            End Select

        End Set
    End Property

    ''' <summary>[tReponse] Propriété - Réponse - Lecture seule</summary>
    ReadOnly Property Reponse() As tReponse
        Get
            ' Holds the choice only after an OK close; otherwise it keeps the field's default, 0
            ' (Modifier).
            Return _Reponse
        End Get
    End Property

    ''' <summary>Créateur de la class</summary>
    ''' <param name="_Mode">[tModeReponse] Mode de réponse</param>
    Sub New(_Mode As tModeReponse)
        InitializeComponent()
        ' Must follow InitializeComponent, because the setter writes to lbl_Resume and
        ' rg_Commande.
        Me.ModeReponse = _Mode
    End Sub

#End Region

#Region "Evènements"

    ''' <summary>Validation du formulaire</summary>
    ''' <param name="sender">Objet levant l'évènement</param>
    ''' <param name="e">Argument de l'évènement</param>
    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>Annulation du formulaire</summary>
    ''' <param name="sender">Objet levant l'évènement</param>
    ''' <param name="e">Argument de l'évènement</param>
    Private Sub btn_Annuler_Click(sender As Object, e As EventArgs) Handles btn_Annuler.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>Validation de la fermeture du formulaire pour contrôle donnée saisie</summary>
    ''' <param name="sender">Objet lançant l'évènement</param>
    ''' <param name="e">Paramètres associés à l'évènement</param>
    Private Sub frm_CalendrierRepondre_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try

            If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
                ' FormClosing runs on every close path, including the title bar; only an OK close
                ' records the choice. With no item selected the cast gives -1 rather than a named
                ' member, and it never gives Aucun.
                _Reponse = CType(Me.rg_Commande.SelectedIndex, tReponse)
            End If

        Catch ex As Exception

            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "FormClosing", MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

End Class
