''' <summary>
''' Dialog that collects a distribution list's label and private flag, either blank for a new list
''' or filled from an existing row. The constructor picks the opening mode, and the mode's setter
''' also sets the window title. The caller reads Libelle and Prive once the dialog has closed with
''' the OK or Cancel result set by the two buttons. Each change to the label enables validation only
''' when the label holds more than blanks.
''' </summary>
Public Class frm_CreerListe

#Region "Objets de la classe"

    Private Const MSG_TITLE As String = "Création / Modification d'une liste"
    Private m_ModeOuverture As tModeOuverture
    Private Enum tModeOuverture
        Creation
        Modification
    End Enum

#End Region

#Region "Propriétés"

    Public ReadOnly Property Libelle As String
        Get
            Return txt_Edit.Text
        End Get
    End Property

    Public ReadOnly Property Prive As Boolean
        Get
            Return chk_Prive.Checked
        End Get
    End Property

    ''' <summary>
    ''' The setter does more than store the value: it also retitles the window, so the mode must be
    ''' set through the property rather than the field.
    ''' </summary>
    Private Property ModeOuverture As tModeOuverture
        Set(value As tModeOuverture)
            m_ModeOuverture = value

            Select Case m_ModeOuverture

                Case tModeOuverture.Creation
                    Me.Text = "Création d'une nouvelle liste de distribution"

                Case tModeOuverture.Modification
                    Me.Text = "Modification de la liste de distribution"

            End Select
        End Set
        Get
            Return m_ModeOuverture
        End Get
    End Property

#End Region

#Region "Evénements des objets"

    Private Sub btn_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Valider.Click
        Try
            ' Setting DialogResult on a form shown modally closes it and returns OK to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Try
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ModificationLibelle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Edit.EditValueChanged
        Try
            ' Trimming first means a label of only spaces, such as "   ", still leaves validation
            ' disabled.
            If txt_Edit.Text.Trim <> ("") Then
                btn_Valider.Enabled = True
            Else
                btn_Valider.Enabled = False
            End If
        Catch ex As Exception
            ' Errors are reported with the dialog title and the method name rather than thrown to
            ' the caller.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "ModificationLibelle", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Fonctions"

#Region "Constructeurs"

    ''' <summary>
    ''' Passing no row opens the dialog in creation mode. A row fills the label and private box from
    ''' its Libelle and estPrive and switches to modification mode.
    ''' </summary>
    Public Sub New(Optional ByVal _ListeDiffusion As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow = Nothing)
        Me.InitializeComponent()
        Try
            If _ListeDiffusion IsNot Nothing Then
                txt_Edit.text = _ListeDiffusion.Libelle
                chk_Prive.Checked = _ListeDiffusion.estPrive
                ModeOuverture = tModeOuverture.Modification

            Else
                ModeOuverture = tModeOuverture.Creation
            End If
        Catch ex As exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "NEW", MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#End Region

End Class
