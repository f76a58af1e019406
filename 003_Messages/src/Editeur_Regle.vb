' Edits a single message rule inside a designer-built control: a DevExpress filter of conditions
' on message fields, plus one action chosen from an image combo with its optional parameter (a
' destination folder, a recipient list or an importance level). Choosing an action runs
' GererAffichageAction, which relabels the group, shows the matching editor and clears any
' previous parameter. Every user edit goes through Modifier, which sets the Modified flag and
' raises FiltreModified. Callers must supply MesMessages and Arbre_Dossiers before the folder or
' contact buttons are used, and must set Action before Action_Valeur. They read the rule back
' through Filtre, Filtre_SQL, Action and Action_Valeur.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Data.Filtering.Helpers
Public Class Editeur_Regle
#Region "MEMBRES"
    ''' <summary>
    ''' Used as the caption of every error box this control shows.
    ''' </summary>
    Private Const MSG_TITLE As String = "Règles des messages"

    ''' <summary>
    ''' Backing value for LectureSeule. GererAffichageAction also reads it to decide whether it may
    ''' touch the button visibility.
    ''' </summary>
    Private m_LectureSeule As Boolean
    ''' <summary>
    ''' Whether the user changed the rule since the last Modifier(False). It is only written through
    ''' Modifier, so the event and the flag stay in step.
    ''' </summary>
    Private m_bln_Modified As Boolean = False

    ''' <summary>
    ''' Folder tree used to find folder nodes by tag and to create folders from the folder dialog.
    ''' It must be set before a move action's value is assigned or its button is pressed.
    ''' </summary>
    Private m_Arbre As Arbre_Dossier
    ''' <summary>
    ''' Supplies the connection, options, users and contacts that the selection dialogs need, and
    ''' the mail type read by Action_Valeur.
    ''' </summary>
    Private m_MesMessages As MesMessages
#End Region

#Region "PROPRIETES"
    ''' <summary>
    ''' Raised by Modifier with the new flag value, including when the value has not changed.
    ''' </summary>
    Public Event FiltreModified(_Valeur As Boolean)

    Public Property LectureSeule As Boolean
        Get
            Return m_LectureSeule
        End Get
        Set(value As Boolean)
            ' Button 0 opens the contact picker and button 1 opens the folder picker. Each one is
            ' shown only when the control is editable and the current action uses it.
            m_LectureSeule = value

            FilterControl_Conditions.Enabled = Not m_LectureSeule

            icbe_Importance.Properties.ReadOnly = m_LectureSeule
            ImageComboBox_Actions.Properties.ReadOnly = m_LectureSeule

            be_Dossier_Contacts.Properties.ReadOnly = m_LectureSeule

            be_Dossier_Contacts.Properties.Buttons(0).Visible = Not m_LectureSeule AndAlso Action = tTypeAction.Transferer
            be_Dossier_Contacts.Properties.Buttons(1).Visible = Not m_LectureSeule AndAlso (Action = tTypeAction.Deplacer_Dans_Dossier OrElse Action = tTypeAction.Deplacer_Copie_Dans_Dossier)
        End Set
    End Property

    ''' <summary>
    ''' True after any user change to the conditions, the action or its parameter. The constructor
    ''' resets it, so a freshly built control reports False.
    ''' </summary>
    Public ReadOnly Property Modified As Boolean
        Get
            Return m_bln_Modified
        End Get
    End Property

    ''' <summary>
    ''' Raw DevExpress criteria text. It round-trips the conditions for storage, while Filtre_SQL
    ''' gives the SQL form.
    ''' </summary>
    Public Property Filtre As String
        Get
            Return FilterControl_Conditions.FilterString
        End Get
        Set(value As String)
            FilterControl_Conditions.FilterString = value
        End Set
    End Property

    ''' <summary>
    ''' The numeric values are what the action combo stores as EditValue, so the getter and setter
    ''' of Action cast directly between them.
    ''' </summary>
    Enum tTypeAction
        Deplacer_Dans_Dossier = 0
        Mettre_Dans_Corbeille = 1
        Supprimer = 2
        Deplacer_Copie_Dans_Dossier = 3
        Marquer_Comme_Lu = 4
        Mettre_Indicateur = 5
        Mettre_Importance = 6
        Transferer = 7
        Sauver_Dans_Dossier = 8
        Sauver_Sous_Dans_Dossier = 9
        Modifier_Le_Sujet = 10
    End Enum

    Public Property Action As tTypeAction
        Get
            Return CType(ImageComboBox_Actions.EditValue, tTypeAction)
        End Get
        Set(value As tTypeAction)
            ' The combo holds plain integers, so the enum is stored as Integer. The layout is then
            ' refreshed, which clears any folder or recipient parameter. For this reason
            ' Action_Valeur has to be assigned after this property.
            ImageComboBox_Actions.EditValue = CInt(value)
            GererAffichageAction(value)
        End Set
    End Property

    ''' <summary>
    ''' Hides or shows the whole action group. The action value is still kept and returned.
    ''' </summary>
    Public WriteOnly Property ActionVisible As Boolean
        Set(value As Boolean)
            Group_Action.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' The parameter of the current action in string form. Moves give the folder node's tag, a
    ''' transfer gives the recipient text, and importance gives "0", "1" or "2". Every other action
    ''' gives an empty string.
    ''' </summary>
    Public Property Action_Valeur As String
        Get
            Select Case Action
                Case tTypeAction.Deplacer_Dans_Dossier, tTypeAction.Deplacer_Copie_Dans_Dossier
                    ' For move actions, the Tag holds the TreeListNode picked in the folder dialog
                    ' or found by the setter. The folder identifier is that node's own Tag.
                    If be_Dossier_Contacts.Tag IsNot Nothing Then
                        Dim treeListNode As TreeListNode = CType(be_Dossier_Contacts.Tag, TreeListNode)
                        Select Case m_MesMessages.Connexion_Valnenia.Utilisateur.TypeMail
                            Case cls_Utilisateur.TtypeMail.Imap
                                Return treeListNode.Tag.ToString()
                            Case cls_Utilisateur.TtypeMail.Exchange
                                Return treeListNode.Tag.ToString()
                            Case Else
                                Return treeListNode.Tag.ToString()
                        End Select
                    Else
                        Return ""
                    End If
                ' The text is the "; " separated address list built by the contact dialog.
                Case tTypeAction.Transferer
                    Return be_Dossier_Contacts.Text
                Case tTypeAction.Mettre_Importance
                    Return icbe_Importance.EditValue.ToString()
            End Select
            ' Reached for actions that take no parameter.
            Return ""
        End Get
        Set(value As String)
            ' Relies on Action already being set, because the branch taken depends on it. Values
            ' for other actions are ignored.
            Select Case Action
                Case tTypeAction.Deplacer_Dans_Dossier, tTypeAction.Deplacer_Copie_Dans_Dossier
                    Dim node As TreeListNode = Nothing
                    ' When the tree is missing or no node carries this tag, the editor stays as
                    ' GererAffichageAction left it: empty with no Tag.
                    If m_Arbre IsNot Nothing Then
                        node = m_Arbre.RechercherDossierParTag(value, Nothing)
                        If (node IsNot Nothing) Then
                            be_Dossier_Contacts.Text = node.GetDisplayText(0).ToString()
                            be_Dossier_Contacts.Tag = node
                        End If
                    End If
                ' Only the text is restored. The Tag stays Nothing, so the contact dialog opens
                ' without the earlier recipients preselected.
                Case tTypeAction.Transferer
                    be_Dossier_Contacts.Text = value
                Case tTypeAction.Mettre_Importance
                    ' CInt converts the stored "0", "1" or "2" back into a combo value. Text that
                    ' is not numeric makes CInt throw, and the error reaches the caller.
                    icbe_Importance.EditValue = CInt(value)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Turns the DevExpress criteria into an MS SQL WHERE clause for the messages table.
    ''' </summary>
    Public ReadOnly Property Filtre_SQL As String
        Get
            Try
                ' Every quoted DateReception is wrapped so the time of day is dropped: casting to
                ' float and flooring keeps the day part only. For example, a message received
                ' mid-afternoon compares equal to midnight of that day, which makes an "equals
                ' date" condition match the whole day.
                Return CriteriaToWhereClauseHelper.GetMsSqlWhere(DevExpress.Data.Filtering.CriteriaOperator.Parse(FilterControl_Conditions.FilterString)) _
                    .Replace("""DateReception""", "CAST(FLOOR(CAST(""DateReception"" AS FLOAT)) AS DATETIME)")

            Catch ex As Exception
                ' Any parse or conversion failure gives an empty clause instead of an exception.
                Return ""
            End Try
        End Get
    End Property

    Public WriteOnly Property Arbre_Dossiers As Arbre_Dossier
        Set(value As Arbre_Dossier)
            m_Arbre = value
        End Set
    End Property

    Public WriteOnly Property MesMessages As MesMessages
        Set(value As MesMessages)
            m_MesMessages = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Builds the editors for each filterable column and registers the columns. It then selects the
    ''' first action and resets the modified flag.
    ''' </summary>
    Public Sub New()
        Try
            ' Cet appel est requis par le concepteur.
            Me.InitializeComponent()

            ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
            Dim imageComboBoxImportance As New RepositoryItemImageComboBox()
            ' Value 0, 1 or 2 is what Action_Valeur stores for importance. "Normal" uses image
            ' index -1, so it shows no icon.
            imageComboBoxImportance.SmallImages = imageList_Importance
            imageComboBoxImportance.Items.Add(New ImageComboBoxItem("Basse", 0, 0))
            imageComboBoxImportance.Items.Add(New ImageComboBoxItem("Normal", 1, -1))
            imageComboBoxImportance.Items.Add(New ImageComboBoxItem("Importante", 2, 1))

            Dim dateitem As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
            ' "D" is the long date pattern, and it is used for display, editing and the mask
            ' alike.
            dateitem.DisplayFormat.FormatString = "D"
            dateitem.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            dateitem.EditFormat.FormatString = "D"
            dateitem.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            dateitem.Mask.EditMask = "D"
            dateitem.Mask.UseMaskAsDisplayFormat = True

            Dim m_controlDefaut As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            ' A null value is shown as unchecked instead of indeterminate. The same item is shared
            ' by the two yes/no columns.
            m_controlDefaut.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked

            Dim repositoryItemTextEdit As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

            ' Ajout des items (propriétés de la table des messages) sur lesquelles il sera possible d'appliquer une condition
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Expediteur", "Mail_De", GetType(String), repositoryItemTextEdit, FilterColumnClauseClass.String))
            ' Each column maps a caption shown to the user onto the message field name that ends
            ' up in the criteria, and so in Filtre_SQL.
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Objet", "Objet", GetType(String), repositoryItemTextEdit, FilterColumnClauseClass.String))
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Message interne", "MessageInterne", GetType(String), m_controlDefaut, FilterColumnClauseClass.Generic))
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Importance", "Importance", GetType(String), imageComboBoxImportance, FilterColumnClauseClass.Generic))
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Pièce jointe", "PieceJointe", GetType(String), m_controlDefaut, FilterColumnClauseClass.Generic))
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Destinataire", "ListeDestinataire", GetType(String), repositoryItemTextEdit, FilterColumnClauseClass.String))
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Destinataire Cc", "ListeDestinataireCc", GetType(String), repositoryItemTextEdit, FilterColumnClauseClass.String))
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Destinataire Cci", "ListeDestinataireCci", GetType(String), repositoryItemTextEdit, FilterColumnClauseClass.String))
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Message", "Message", GetType(String), repositoryItemTextEdit, FilterColumnClauseClass.String))
            ' The date column uses the String clause class. The fixed indices removed in
            ' PopupMenuShowing depend on the operator list that this choice produces.
            FilterControl_Conditions.FilterColumns.Add(New UnboundFilterColumn("Date de réception", "DateReception", GetType(DateTime), dateitem, FilterColumnClauseClass.String))


            ' Value 0 selects Deplacer_Dans_Dossier as the default action.
            ImageComboBox_Actions.EditValue = 0

            ' Clears whatever flag the setup above may have raised, so a new control starts
            ' unmodified.
            Modifier(False)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "NEW", MessageBoxIcon.Hand)
        End Try
    End Sub

#Region "CONTROLES"
    ''' <summary>
    ''' Handles both buttons of the shared editor. Index 0 picks forwarding recipients and index 1
    ''' picks a destination folder.
    ''' </summary>
    Private Sub Selection_Dossier_Contact(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles be_Dossier_Contacts.ButtonClick
        Try
            Dim I As Integer = e.Button.Index

            Select Case I
                Case 0 ' SELECTION CONTACT
                    ' Errors such as MesMessages or the folder tree not being set are caught below
                    ' and shown as a message box.
                    Using FM As New frm_Selection_Mail(frm_Selection_Mail.tDestinataireDefaut.A, False)
                        FM.Options = m_MesMessages.Options
                        FM.Connexion_SQL = m_MesMessages.Connexion_Valnenia
                        FM.Users = m_MesMessages.Utilisateurs
                        FM.Contacts_Valnenia = m_MesMessages.Contacts_Valnenia
                        ' The Tag holds the DataTable from an earlier pick, so reopening the
                        ' dialog keeps those recipients. GererAffichageAction resets the Tag on
                        ' every action change, so it never holds a folder node here.
                        If be_Dossier_Contacts.Tag IsNot Nothing Then
                            FM.A = CType(be_Dossier_Contacts.Tag, DataTable)
                        End If
                        ' Forwarding only uses the main recipient list, so the Cc and Cci lists
                        ' are hidden.
                        FM.AfficherCc = False
                        FM.AfficherCci = False
                        If FM.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            If FM.A IsNot Nothing Then
                                Dim la_Liste As New List(Of String)
                                ' Each row's "Adresse" column is collected. For example, two rows
                                ' give the two addresses joined by "; ".
                                For Each Ligne As DataRow In FM.A.Rows
                                    la_Liste.Add(Ligne("Adresse").ToString)
                                Next

                                ' Cancel, or OK with no table, leaves the text, the Tag and the
                                ' modified flag unchanged.
                                be_Dossier_Contacts.Text = String.Join("; ", la_Liste.ToArray())
                                be_Dossier_Contacts.Tag = FM.A
                                Modifier(True)
                            End If
                        End If
                    End Using
                Case 1
                    ' Folder picker. The chosen node is kept in the Tag so that Action_Valeur can
                    ' read its identifier.
                    Using Frm As New frm_DeplacerDossier
                        Frm.Mode = frm_DeplacerDossier.tModeOuverture.Selection_Dossier
                        Frm.ConnexionSQL = m_MesMessages.Connexion_Valnenia
                        Frm.Arbre = m_Arbre.Arbre

                        ' Folders created from inside the dialog are handed to the tree's creation
                        ' methods, one for each mail type.
                        AddHandler Frm.NouveauDossier, AddressOf m_Arbre.Message_CreerNouveauDossier
                        AddHandler Frm.NouveauDossier_Imap, AddressOf m_Arbre.Message_CreerNouveauDossierImap
                        AddHandler Frm.NouveauDossier_Exchange, AddressOf m_Arbre.Message_CreerNouveauDossierExchange

                        If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            be_Dossier_Contacts.Text = Frm.DossierSelectionne.GetDisplayText(0).ToString
                            be_Dossier_Contacts.Tag = Frm.DossierSelectionne
                            Modifier(True)
                        End If

                        ' Detaching before disposal keeps the tree's handlers from staying
                        ' attached to the dialog.
                        RemoveHandler Frm.NouveauDossier, AddressOf m_Arbre.Message_CreerNouveauDossier
                        RemoveHandler Frm.NouveauDossier_Imap, AddressOf m_Arbre.Message_CreerNouveauDossierImap
                        RemoveHandler Frm.NouveauDossier_Exchange, AddressOf m_Arbre.Message_CreerNouveauDossierExchange
                    End Using
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Selection_Dossier_Contact", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Fires when the user changes the action. It relabels the group, resets the parameter and
    ''' marks the rule as modified.
    ''' </summary>
    Private Sub ImageComboBox_Actions_SelectedValueChanged(sender As Object, e As EventArgs) Handles ImageComboBox_Actions.SelectedValueChanged
        Try
            GererAffichageAction(CType(ImageComboBox_Actions.EditValue, tTypeAction))

            Modifier(True)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "ImageComboBox_Actions_SelectedValueChanged", MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub FilterControl_Conditions_FilterChanged(sender As System.Object, e As DevExpress.XtraEditors.FilterChangedEventArgs) Handles FilterControl_Conditions.FilterChanged
        Try
            ' When a clause switches to one of these columns, its operator is forced to Equals,
            ' because other operators make little sense for a date, importance or yes/no value.
            If (e.Action = FilterChangedAction.FieldNameChange) Then
                Dim node As ClauseNode = CType(e.CurrentNode, ClauseNode)
                Select Case node.Property.Name
                    Case "DateReception", "Importance", "PieceJointe"
                        node.Operation = ClauseType.[Equals]
                End Select
            End If

            ' Every filter change marks the rule as modified, not only field changes.
            Modifier(True)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "FilterControl_Conditions_FilterChanged", MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub FilterControl_Conditions_PopupMenuShowing(sender As System.Object, e As DevExpress.XtraEditors.Filtering.PopupMenuShowingEventArgs) Handles FilterControl_Conditions.PopupMenuShowing
        Try
            ' Trims the column menu by fixed positions. The indices assume the item order that
            ' DevExpress builds for these columns.
            If e.MenuType = FilterControlMenuType.Column Then
                Select Case CType(e.CurrentNode, ClauseNode).Elements(0).Text
                    Case "[Date de réception]"
                        ' Removal runs from the highest index down, so the lower positions still
                        ' in the loop do not shift. Here items 15 to 8 go, eight entries in all.
                        For I As Integer = 15 To 8 Step -1
                            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Remove(CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items(I))
                        Next

                    Case "[Importance]", "[Message interne]", "[Pièce jointe]"
                        ' 11 is removed before 10, then 7 down to 2, for the same reason. A menu
                        ' with fewer items than these indices throws, and the error is shown by
                        ' the Catch.
                        CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Remove(CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items(11))
                        CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Remove(CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items(10))

                        For I As Integer = 7 To 2 Step -1
                            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Remove(CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items(I))
                        Next

                    Case Else
                        ' Text columns lose items 15 and 14 and then 7 to 2, which also removes
                        ' eight entries.
                        CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Remove(CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items(15))
                        CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Remove(CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items(14))

                        For I As Integer = 7 To 2 Step -1
                            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Remove(CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items(I))
                        Next
                End Select
            End If


        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "FilterControl_Conditions_PopupMenuShowing", MessageBoxIcon.Hand)
        End Try
    End Sub
#End Region

#Region "FONCTIONS"
    ''' <summary>
    ''' Fits the action group to the chosen action: the label text, which editor is visible, which
    ''' button is shown, and the editor's layout. It also clears any previous folder or recipient.
    ''' </summary>
    Private Sub GererAffichageAction(_Value As tTypeAction)
        Try
            Dim bln_ControlePositionnementNecessaire As Boolean = False

            Select Case _Value
                Case tTypeAction.Deplacer_Dans_Dossier
                    lbl_Actions.Text = "Déplacer dans le dossier"

                    icbe_Importance.Visible = False
                    be_Dossier_Contacts.Visible = True
                    If Not m_LectureSeule Then
                        be_Dossier_Contacts.Properties.Buttons(0).Visible = False
                        be_Dossier_Contacts.Properties.Buttons(1).Visible = True
                    End If
                    ' For moves, the text box is hidden so a folder can only be chosen with the
                    ' button. Clearing the Text and Tag drops any folder or recipient left from
                    ' another action.
                    be_Dossier_Contacts.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    be_Dossier_Contacts.Properties.ReadOnly = False
                    be_Dossier_Contacts.Text = ""
                    be_Dossier_Contacts.Tag = Nothing
                    bln_ControlePositionnementNecessaire = True

                Case tTypeAction.Mettre_Dans_Corbeille
                    lbl_Actions.Text = "Le message sera déplacé dans le dossier 'Eléments supprimés'"

                    icbe_Importance.Visible = False
                    be_Dossier_Contacts.Visible = False

                Case tTypeAction.Supprimer
                    lbl_Actions.Text = "Le message sera supprimé définitivement"

                    icbe_Importance.Visible = False
                    be_Dossier_Contacts.Visible = False

                Case tTypeAction.Deplacer_Copie_Dans_Dossier
                    lbl_Actions.Text = "Envoyer une copie du message dans le dossier"

                    icbe_Importance.Visible = False
                    be_Dossier_Contacts.Visible = True
                    If Not m_LectureSeule Then
                        be_Dossier_Contacts.Properties.Buttons(0).Visible = False
                        be_Dossier_Contacts.Properties.Buttons(1).Visible = True
                    End If
                    be_Dossier_Contacts.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    be_Dossier_Contacts.Properties.ReadOnly = False
                    be_Dossier_Contacts.Text = ""
                    be_Dossier_Contacts.Tag = Nothing
                    bln_ControlePositionnementNecessaire = True

                Case tTypeAction.Marquer_Comme_Lu
                    lbl_Actions.Text = "Le message sera marqué comme lu"

                    icbe_Importance.Visible = False
                    be_Dossier_Contacts.Visible = False

                Case tTypeAction.Mettre_Indicateur
                    lbl_Actions.Text = "Le message se vera ajouter un indicateur"

                    icbe_Importance.Visible = False
                    be_Dossier_Contacts.Visible = False

                Case tTypeAction.Mettre_Importance
                    lbl_Actions.Text = "Le message sera indiqué avec une importance"

                    icbe_Importance.Visible = True
                    be_Dossier_Contacts.Visible = False

                    ' Places the combo 5 px to the right of the label and stretches it to 5 px
                    ' from the group's edge.
                    icbe_Importance.Location = New System.Drawing.Point(lbl_Actions.Location.X + lbl_Actions.Width + 5, icbe_Importance.Location.Y)
                    icbe_Importance.Width = Group_Action.Width - icbe_Importance.Location.X - 5

                    ' Defaults to "Normal" each time this action is chosen. The setter of
                    ' Action_Valeur may then replace it.
                    icbe_Importance.EditValue = 1
                Case tTypeAction.Transferer
                    lbl_Actions.Text = "Le message sera transféré au(x) destinataire(s)"

                    icbe_Importance.Visible = False
                    be_Dossier_Contacts.Visible = True
                    If Not m_LectureSeule Then
                        be_Dossier_Contacts.Properties.Buttons(0).Visible = True
                        be_Dossier_Contacts.Properties.Buttons(1).Visible = False
                    End If
                    ' The recipient text is visible but read-only, so addresses change only
                    ' through the contact dialog, which keeps the Tag table and the text in step.
                    be_Dossier_Contacts.Properties.TextEditStyle = TextEditStyles.Standard
                    be_Dossier_Contacts.Properties.ReadOnly = True
                    be_Dossier_Contacts.Text = ""
                    be_Dossier_Contacts.Tag = Nothing
                    bln_ControlePositionnementNecessaire = True
            End Select

            ' Same placement rule as for the importance combo. For example, a label at X 10 that
            ' is 150 px wide puts the editor at 165, and a group 400 px wide makes it 230 px wide.
            If bln_ControlePositionnementNecessaire Then
                be_Dossier_Contacts.Location = New System.Drawing.Point(lbl_Actions.Location.X + lbl_Actions.Width + 5, be_Dossier_Contacts.Location.Y)
                be_Dossier_Contacts.Width = Group_Action.Width - be_Dossier_Contacts.Location.X - 5
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "GererAffichageAction", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' The single path for changing the flag, so every change is also announced through
    ''' FiltreModified.
    ''' </summary>
    Private Sub Modifier(_Valeur As Boolean)
        m_bln_Modified = _Valeur
        RaiseEvent FiltreModified(m_bln_Modified)
    End Sub
#End Region
End Class
