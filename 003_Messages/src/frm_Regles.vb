' Form for creating or editing a message rule made of a title, a filter condition and an action
' with an optional value, the last three edited through an embedded Editeur_Regle control. The
' constructor that is called sets the opening mode. On Load the form fills the controls from the
' given row in edit mode, or defaults the action to moving into a folder for a new rule. Saving
' writes no data here: it raises AjouterRegle or ModifierRegle with the form itself. Title and
' filter changes mark the form Modified and recompute whether the validate button is enabled, and
' that state also governs closing with unsaved changes.
Imports DevExpress.XtraEditors

Public Class frm_Regles

    ''' <summary>
    ''' Both events pass the form so the handler can read Libelle, Editeur and Regle to store the
    ''' rule.
    ''' </summary>
    Public Event AjouterRegle(ByVal _Fiche As frm_Regles)
    Public Event ModifierRegle(ByVal _Fiche As frm_Regles)

    Private Const MSG_TITLE As String = "Fenêtre règle"


    Private Property Modified() As Boolean
        Get
            Return m_bln_Modified
        End Get
        Set(ByVal _Value As Boolean)
            m_bln_Modified = _Value
        End Set
    End Property
    Private m_bln_Modified As Boolean = False

    Public ReadOnly Property Libelle() As String
        Get
            Return Me.txt_TitreRegle.Text
        End Get
    End Property

    Public ReadOnly Property Editeur() As Editeur_Regle
        Get
            Return Me.Editeur_Regle
        End Get
    End Property

    Public ReadOnly Property Regle() As dst_Messages.MESSAGE_REGLERow
        Get
            Return m_Regle
        End Get
    End Property
    ''' <summary>
    ''' The value is kept on the form and also handed straight to the editor control.
    ''' </summary>
    Public WriteOnly Property Messages() As MesMessages
        Set(ByVal value As MesMessages)
            m_MesMessages = value
            Me.Editeur_Regle.MesMessages = m_MesMessages
        End Set
    End Property
    Public WriteOnly Property Arbre() As Arbre_Dossier
        Set(ByVal value As Arbre_Dossier)
            m_Arbre = value
            Me.Editeur_Regle.Arbre_Dossiers = m_Arbre
        End Set
    End Property

#Region "Init"
    ''' <summary>
    ''' Nouveau comes from the parameterless constructor and Modifier from the row constructor; the
    ''' mode decides how Load fills the controls and which event Enregistrer raises.
    ''' </summary>
    Private Enum tModeOuverture
        Nouveau
        Modifier
    End Enum
    Private m_ModeOuverture As tModeOuverture
    ''' <summary>
    ''' Stays Nothing in Nouveau mode, so Regle then returns Nothing.
    ''' </summary>
    Private m_Regle As dst_Messages.MESSAGE_REGLERow
    Private m_MesMessages As MesMessages
    Private m_Arbre As Arbre_Dossier


    Public Sub New()
        MyBase.New()
        InitializeComponent()
        m_ModeOuverture = tModeOuverture.Nouveau
    End Sub
    Public Sub New(ByVal _Regle As dst_Messages.MESSAGE_REGLERow)
        MyBase.new
        InitializeComponent()
        m_Regle = _Regle
        m_ModeOuverture = tModeOuverture.Modifier
    End Sub
#End Region


    Private Sub Chargement(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If m_ModeOuverture = tModeOuverture.Modifier Then
                txt_TitreRegle.Text = m_Regle.Libelle
                Me.Editeur_Regle.Filtre = m_Regle.Condition
                Me.Editeur_Regle.Action = m_Regle.Action
                ' The value is copied only when the column holds one; otherwise the editor keeps
                ' its own value.
                If Not m_Regle.IsAction_ValeurNull() Then
                    Me.Editeur_Regle.Action_Valeur = m_Regle.Action_Valeur
                End If
            Else
                Me.Editeur_Regle.Action = Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier
            End If
            VerifierPeutValider()
            ' Setting the title text above fires TextChanged, which sets Modified, so it is reset
            ' here after the check; a freshly loaded form therefore closes without asking to save.
            Modified = False
        Catch Ex As Exception
            Fonctions.MessageErreur(Ex.Message, MSG_TITLE, "Chargement", MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub _FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Modified Then
                ' Yes saves the rule and No drops it; Cancel, or Yes on a rule not yet valid, keeps the form open.
                Select Case XtraMessageBox.Show("Enregistrer les modifications ?", "Règle", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Yes
                        ' A disabled validate button means the rule is incomplete, so the close is
                        ' refused instead of saving a rule that cannot be valid.
                        If Not Me.btn_Valider.Enabled Then
                            e.Cancel = True
                        Else
                            Enregistrer()
                        End If
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        Catch Ex As Exception
            Fonctions.MessageErreur(Ex.Message, MSG_TITLE, "FormClosing", MessageBoxIcon.Hand)
        End Try
    End Sub

#Region "Boutons"
    ''' <summary>
    ''' Hands the rule to the handler of the opening mode, then clears Modified.
    ''' </summary>
    Private Sub Enregistrer()
        Select Case Me.m_ModeOuverture
            Case tModeOuverture.Nouveau
                RaiseEvent AjouterRegle(Me)
            Case tModeOuverture.Modifier
                RaiseEvent ModifierRegle(Me)
        End Select
        Modified = False
    End Sub
    Private Sub Valider(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Valider.Click
        Try
            ' Modified is cleared before Close so FormClosing does not ask again. If a handler
            ' throws, the catch runs and the form stays open.
            Enregistrer()
            Me.Close()
        Catch Ex As Exception
            Fonctions.MessageErreur(Ex.Message, MSG_TITLE, "Valider", MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub Annuler(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.Close()
    End Sub
#End Region
    ''' <summary>
    ''' The boolean argument is ignored; any filter notification counts as a change.
    ''' </summary>
    Private Sub Editeur_Regle_FiltreModified(ByVal _Valeur As Boolean) Handles Editeur_Regle.FiltreModified
        Modified = True
        VerifierPeutValider()
    End Sub
    Private Sub TitreRegle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_TitreRegle.TextChanged
        VerifierPeutValider()
        Modified = True
    End Sub
    ''' <summary>
    ''' The rule can be validated when the title and the filter are not blank. The four listed
    ''' actions also need a non-blank Action_Valeur, and any other action needs no value. For
    ''' example, the title "Factures" with a filter and Transferer with a blank value leaves the
    ''' button disabled.
    ''' </summary>
    Private Sub VerifierPeutValider()
        Try
            Dim Peut_Valider As Boolean = True
            If txt_TitreRegle.Text.Trim.Equals("") Then
                Peut_Valider = False
            End If
            ' AndAlso skips the filter check once the title has already failed.
            If Peut_Valider AndAlso Me.Editeur_Regle.Filtre.Trim.Equals("") Then
                Peut_Valider = False
            End If
            If Peut_Valider Then
                Select Case Me.Editeur_Regle.Action
                    Case Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier, Editeur_Regle.tTypeAction.Deplacer_Copie_Dans_Dossier, Editeur_Regle.tTypeAction.Modifier_Le_Sujet, Editeur_Regle.tTypeAction.Transferer
                        If Me.Editeur_Regle.Action_Valeur.Trim.Equals("") Then
                            Peut_Valider = False
                        End If
                End Select
            End If
            Me.btn_Valider.Enabled = Peut_Valider
        Catch Ex As Exception
            Fonctions.MessageErreur(Ex.Message, MSG_TITLE, "VerifierPeutValider", MessageBoxIcon.Hand)
        End Try
    End Sub
End Class
