''' <summary>
''' Modal dialog where the user picks mail recipients from a tree and places them in three address
''' fields: A, Cc and Cci. Before showing it, the caller sets Connexion_SQL, Users and Options, and
''' also Contacts_Valnenia unless the dialog is internal-only. On Load, ChargerContacts fills the
''' tree with a users group, then distribution lists and contacts with their addresses and
''' interlocutors. Each row stores its kind in its type column. AjouterDestinataire reads that kind,
''' or the Tag on the two group roots, to choose the address and contact type it passes to a field.
''' The search box drives FilterNode through a shared lowercase text, and the button states follow
''' the focused node, the filter result and whether any field holds a recipient.
''' </summary>
Public Class frm_Selection_Mail

    ''' <summary>
    ''' One address found on a contact row, kept before the tree is built so the number of non-empty
    ''' addresses decides how the contact node is laid out.
    ''' </summary>
    Private Class Destinataire
        ''' <summary>
        ''' Label such as "Mail 1", shown in the name column of a child address node.
        ''' </summary>
        Private m_Nom As String
        Private m_Mail As String
        Private m_Type As tTypeDestinataire

        Public Sub New(ByVal _Nom As String, ByVal _Mail As String, ByVal _Type As tTypeDestinataire)
            Me.m_Nom = _Nom
            Me.m_Mail = _Mail
            Me.m_Type = _Type
        End Sub

        Public ReadOnly Property Nom As String
            Get
                Return m_Nom
            End Get
        End Property

        Public ReadOnly Property Mail As String
            Get
                Return m_Mail
            End Get
        End Property

        Public ReadOnly Property Type As tTypeDestinataire
            Get
                Return m_Type
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Title used for every error box raised by this dialog.
    ''' </summary>
    Private Const MSG_TITLE As String = "Sélection des destinataires"

    ''' <summary>
    ''' Chooses which field a double-click fills. Membres also relabels and widens the A button in
    ''' the constructor, and double-clicks then go to the A field.
    ''' </summary>
    Public Enum tDestinataireDefaut
        A = 0
        Cc = 1
        Cci = 2
        Membres = 3
    End Enum

    ''' <summary>
    ''' Default target passed to the constructor and read again by the double-click handler.
    ''' </summary>
    Private m_ModeDefaut As tDestinataireDefaut
    ''' <summary>
    ''' When True, ChargerContacts loads only the users group and skips lists and contacts.
    ''' </summary>
    Private m_UniquementInterne As Boolean
    ''' <summary>
    ''' Lowercased search text shared by the two search handlers and FilterNode. Its initial empty
    ''' value matches every node, because Contains of an empty string is True.
    ''' </summary>
    Private _TexteRecherche As String = ""

    Private m_Connexion_SQL As Defaut.tConnexion
    Private m_Users As List(Of cls_Utilisateur)
    Private m_Contacts_Valnenia As dst_Contact.CONTACTDataTable
    Private m_Options As Defaut.tOptions

#Region "Propriétés"

    ''' <summary>
    ''' Kind of a tree row, stored as the number in the first cell of each node (col_Type). Both
    ''' FocusedNodeChanged and AjouterDestinataire branch on it.
    ''' </summary>
    Private Enum tTypeDestinataire
        Utilisateur = 0
        Contact = 1
        Interlocuteur = 2
        Mail = 3
        Liste = 4
    End Enum

    ''' <summary>
    ''' Passes straight through to the A field's recipient table, so the caller reads the selection
    ''' here after OK, or can preload it before showing the dialog.
    ''' </summary>
    Friend Property A As DataTable
        Get
            Return ChampAdresseDestinataire_A.Destinataires
        End Get
        Set(ByVal value As DataTable)
            ChampAdresseDestinataire_A.Destinataires = value
        End Set
    End Property

    Friend Property Cc As DataTable
        Get
            Return ChampAdresseDestinataire_Cc.Destinataires
        End Get
        Set(ByVal value As DataTable)
            ChampAdresseDestinataire_Cc.Destinataires = value
        End Set
    End Property

    Friend Property Cci As DataTable
        Get
            Return ChampAdresseDestinataire_Cci.Destinataires
        End Get
        Set(ByVal value As DataTable)
            ChampAdresseDestinataire_Cci.Destinataires = value
        End Set
    End Property

    ''' <summary> Défini si le champ Cc doit être affiché ou non </summary>
    Public WriteOnly Property AfficherCc As Boolean
        Set(ByVal value As Boolean)
            ' The Options setter also sets this panel's visibility, so whichever of the two is
            ' assigned last takes effect.
            pan_CHARGEMENT_Cc.Visible = value
        End Set
    End Property

    ''' <summary> Défini si le champ Cci doit être affiché ou non </summary>
    Public WriteOnly Property AfficherCci As Boolean
        Set(ByVal value As Boolean)
            pan_CHARGEMENT_Cci.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Propagated to all three address fields as well as kept here for the list and interlocutor
    ''' queries in ChargerContacts.
    ''' </summary>
    Public WriteOnly Property Connexion_SQL As Defaut.tConnexion
        Set(ByVal value As Defaut.tConnexion)
            m_Connexion_SQL = value
            ChampAdresseDestinataire_A.Connexion_SQL = m_Connexion_SQL
            ChampAdresseDestinataire_Cc.Connexion_SQL = m_Connexion_SQL
            ChampAdresseDestinataire_Cci.Connexion_SQL = m_Connexion_SQL
        End Set
    End Property

    ''' <summary>
    ''' Kept for the users group in ChargerContacts and also handed to each address field. It must
    ''' be set before Load, since it is enumerated there.
    ''' </summary>
    Public WriteOnly Property Users As List(Of cls_Utilisateur)
        Set(ByVal value As List(Of cls_Utilisateur))
            m_Users = value
            ChampAdresseDestinataire_A.Users = m_Users
            ChampAdresseDestinataire_Cc.Users = m_Users
            ChampAdresseDestinataire_Cci.Users = m_Users
        End Set
    End Property

    ''' <summary>
    ''' Only stored here and read when ChargerContacts builds the contact nodes.
    ''' </summary>
    Public WriteOnly Property Contacts_Valnenia As dst_Contact.CONTACTDataTable
        Set(ByVal value As dst_Contact.CONTACTDataTable)
            m_Contacts_Valnenia = value
        End Set
    End Property

    Public WriteOnly Property Options As Defaut.tOptions
        Set(ByVal value As Defaut.tOptions)
            ' Also read later by the resize handler, which only grows the Cc and Cci panels when
            ' these flags are on.
            m_Options = value

            pan_CHARGEMENT_Cc.Visible = m_Options.Message.AfficherChampsCc
            pan_CHARGEMENT_Cci.Visible = m_Options.Message.AfficherChampsCci
        End Set
    End Property

#End Region

#Region "Evènements controls"

    Public Sub New(ByVal _TypeDestinataire As tDestinataireDefaut, Optional ByVal _UniquementInterne As Boolean = False)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        m_ModeDefaut = _TypeDestinataire
        m_UniquementInterne = _UniquementInterne

        ' In Membres mode the button grows 21 pixels wider, and the A field shrinks and moves
        ' right by the same 21 pixels, so its right edge stays put and nothing overlaps.
        If m_ModeDefaut = tDestinataireDefaut.Membres Then
            btn_A.Text = "Membres ->"
            btn_A.Size = New Size(btn_A.Size.Width + 21, btn_A.Size.Height)

            ChampAdresseDestinataire_A.Size = New Size(ChampAdresseDestinataire_A.Size.Width - 21, ChampAdresseDestinataire_A.Size.Height)
            ChampAdresseDestinataire_A.Location = New Point(ChampAdresseDestinataire_A.Location.X + 21, ChampAdresseDestinataire_A.Location.Y)
        End If

    End Sub


    Private Sub Chargement(sender As Object, e As EventArgs) Handles Me.Load

        ' The tree is filled on Load rather than in the constructor, because the data properties
        ' are only assigned after construction.
        ChargerContacts()

    End Sub

    ''' <summary>Tab touch also for champs</summary>
    Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean

        ' Tab inside an address field first tries to validate the text being typed. If
        ' ValiderSelection returns True, the key is consumed so focus stays in the field.
        ' Otherwise normal Tab navigation moves focus on.
        If (keyData = Keys.Tab) Then

            If ChampAdresseDestinataire_A.PossedeFocus Then
                If Not ChampAdresseDestinataire_A.ValiderSelection Then
                    Return MyBase.ProcessDialogKey(keyData)
                End If

                Return True

            ElseIf ChampAdresseDestinataire_Cc.PossedeFocus Then
                If Not ChampAdresseDestinataire_Cc.ValiderSelection Then
                    Return MyBase.ProcessDialogKey(keyData)
                End If

                Return True

            ElseIf ChampAdresseDestinataire_Cci.PossedeFocus Then
                If Not ChampAdresseDestinataire_Cci.ValiderSelection Then
                    Return MyBase.ProcessDialogKey(keyData)
                End If

                Return True

            Else
                Return MyBase.ProcessDialogKey(keyData)

            End If

        Else
            Return MyBase.ProcessDialogKey(keyData)

        End If

    End Function

#End Region

#Region "Fonctions"

    Private Sub ChargerContacts()

        Try

            ' Clearing first means a second load never duplicates nodes.
            TreeListDestinataire.Nodes.Clear()

            '------------------------------------
            ' Utilisateurs
            '------------------------------------

            Dim NOEUDMembres As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

            ' Node cells are {type, name, mail}. The group root carries the Utilisateur type (0),
            ' so FocusedNodeChanged enables the buttons on it. Its Tag marks it as a group, so
            ' adding it adds every user.
            NOEUDMembres = TreeListDestinataire.AppendNode(New Object() {0, "Utilisateurs", ""}, -1)
            NOEUDMembres.Tag = "Utilisateurs"
            NOEUDMembres.StateImageIndex = 2

            For Each User As cls_Utilisateur In m_Users
                ' Each user row puts the login in the name column and leaves the mail empty.
                ' AjouterDestinataire sends that login as the address with the Utilisateur contact
                ' type.
                NOEUDMembres.Nodes.Add(New Object() {0, User.Login, ""}).StateImageIndex = 2
            Next


            ' The rest of the tree is left collapsed. Only the internal-only tree, which has just
            ' the users group, is expanded.
            If Not m_UniquementInterne Then

                '------------------------------------
                ' Listes de distribution
                '------------------------------------

                Dim NOEUDListesDiffusion As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

                NOEUDListesDiffusion = TreeListDestinataire.AppendNode(New Object() {4, "Listes de distribution", ""}, -1)
                NOEUDListesDiffusion.Tag = "Listes"
                NOEUDListesDiffusion.StateImageIndex = 4

                Using dt_ListeDiffusion As New dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable, ta_ListeDiffusion As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSIONTableAdapter

                    ta_ListeDiffusion.Connection = m_Connexion_SQL.Connection
                    ' Only the lists returned for the connected user's login are shown.
                    ta_ListeDiffusion.FillByLogin(dt_ListeDiffusion, m_Connexion_SQL.Utilisateur.Login)

                    If dt_ListeDiffusion.Rows.Count > 0 Then

                        ' Rows without a label are dropped and the rest are sorted by label. The
                        ' label is the only value stored, and it is sent as the address when the
                        ' list is added.
                        Dim listePublicTrie As List(Of dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow) = ((From _Liste As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow In dt_ListeDiffusion Where Not _Liste.IsLibelleNull Order By _Liste.Libelle).ToList())
                        For Each _ListeDiffusion As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow In listePublicTrie

                            If Not _ListeDiffusion.IsLibelleNull Then
                                NOEUDListesDiffusion.Nodes.Add(New Object() {4, _ListeDiffusion.Libelle, ""}).StateImageIndex = 4
                            End If

                        Next
                    End If

                End Using

                '------------------------------------
                ' Contacts
                '------------------------------------

                Dim dt_Interlocuteur As New dst_Contact.CONTACT_INTERLOCUTEURDataTable

                Using ta_InterlocuteurValnenia As New dst_ContactTableAdapters.CONTACT_INTERLOCUTEURTableAdapter

                    ta_InterlocuteurValnenia.Connection = m_Connexion_SQL.Connection

                    ' Each contact becomes a root-level node, in display-name order.
                    Dim listePublicTrie As List(Of dst_Contact.CONTACTRow) = Nothing
                    ' Archived contacts are left out, and a null Archive counts as not archived.
                    ' Contacts_Valnenia must be set unless the dialog is internal-only.
                    listePublicTrie = ((From _Contact As dst_Contact.CONTACTRow In m_Contacts_Valnenia
                                            Where _Contact.IsArchiveNull OrElse Not _Contact.Archive
                                        Order By _Contact.Affiche_Comme).ToList())

                    For Each DRv1 As dst_Contact.CONTACTRow In listePublicTrie

                        Dim listeDestinataireContact As New List(Of Destinataire)

                        ' Blank or whitespace-only addresses are skipped, so the count below
                        ' reflects only usable addresses.
                        If Not DRv1.IsMail_1Null AndAlso DRv1.Mail_1.Trim <> "" Then
                            listeDestinataireContact.Add(New Destinataire("Mail 1", DRv1.Mail_1, tTypeDestinataire.Contact))
                        End If

                        If Not DRv1.IsMail_2Null AndAlso DRv1.Mail_2.Trim <> "" Then
                            listeDestinataireContact.Add(New Destinataire("Mail 2", DRv1.Mail_2, tTypeDestinataire.Contact))
                        End If

                        If Not DRv1.IsMail_3Null AndAlso DRv1.Mail_3.Trim <> "" Then
                            listeDestinataireContact.Add(New Destinataire("Mail 3", DRv1.Mail_3, tTypeDestinataire.Contact))
                        End If
                        Dim NOEUDContact As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                        ' No address gives a contact node with an empty mail, which cannot be
                        ' added. A single address goes straight into the contact's mail cell. With
                        ' two or more, the contact's mail stays empty and each address becomes a
                        ' Mail child (type 3). For example, Mail_1 and Mail_3 filled give children
                        ' "Mail 1" and "Mail 3", and the buttons are disabled on the parent.
                        Select Case listeDestinataireContact.Count
                            Case 0
                                NOEUDContact = TreeListDestinataire.AppendNode(New Object() {1, DRv1.Affiche_Comme, ""}, -1)
                                NOEUDContact.StateImageIndex = 0
                            Case 1
                                NOEUDContact = TreeListDestinataire.AppendNode(New Object() {1, DRv1.Affiche_Comme, listeDestinataireContact.First.Mail}, -1)
                                NOEUDContact.StateImageIndex = 0
                            Case Else
                                NOEUDContact = TreeListDestinataire.AppendNode(New Object() {1, DRv1.Affiche_Comme, ""}, -1)
                                NOEUDContact.StateImageIndex = 0
                                For Each d As Destinataire In listeDestinataireContact
                                    NOEUDContact.Nodes.Add(New Object() {3, d.Nom, d.Mail}).StateImageIndex = 3
                                Next
                        End Select

                        ' The same interlocutor table is refilled for each contact, and its rows
                        ' are read straight after, before the next contact is processed.
                        ta_InterlocuteurValnenia.FillByIdContact(dt_Interlocuteur, DRv1.IdContact)

                        If dt_Interlocuteur.Rows.Count > 0 Then
                            For Each DRv2 As dst_Contact.CONTACT_INTERLOCUTEURRow In dt_Interlocuteur.Rows

                                ' Interlocutors without a usable address are not listed. Those
                                ' kept are added under the contact node even when the contact
                                ' itself has no address.
                                If Not DRv2.IsMailNull AndAlso DRv2.Mail.Trim <> "" Then

                                    Dim _Name As String = ""
                                    If Not DRv2.IsLibelleNull Then
                                        _Name = DRv2.Libelle
                                    End If

                                    NOEUDContact.Nodes.Add(New Object() {2, _Name, DRv2.Mail}).StateImageIndex = 1
                                End If

                            Next
                        End If

                    Next

                End Using

                ' The table lives outside the Using block so it survives all contacts, and it is
                ' released once after the loop.
                dt_Interlocuteur.Dispose()
            Else
                TreeListDestinataire.ExpandAll()

            End If

        Catch ex As Exception
            ' A failure part way through leaves the tree with whatever nodes were already added.
            MessageErreur(ex.Message, MSG_TITLE, "ChargerContacts", MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the node's recipient or recipients to the given field. Leaf rows have no Tag and are
    ''' resolved from their type. The two group roots have a Tag and add all of their children.
    ''' </summary>
    Private Sub AjouterDestinataire(ByVal _Noeud As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal _ChampDestinataire As ChampAdresseDestinataire)

        Try

            If _Noeud IsNot Nothing Then

                If _Noeud.Tag Is Nothing Then

                    Dim mail As String = ""
                    Dim nom As String = ""
                    Dim type As ChampAdresseDestinataire.tTypeContact = ChampAdresseDestinataire.tTypeContact.Autre

                    ' Contact and interlocutor rows pass their own name and mail. A Mail child
                    ' takes the name from its parent contact. Users and lists pass their name
                    ' column as the address, with no display name.
                    Select Case CType(_Noeud(col_Type.FieldName), tTypeDestinataire)
                        Case tTypeDestinataire.Contact
                            mail = _Noeud(col_Mail.FieldName).ToString
                            nom = _Noeud(col_Nom.FieldName).ToString

                        Case tTypeDestinataire.Interlocuteur
                            mail = _Noeud(col_Mail.FieldName).ToString
                            nom = _Noeud(col_Nom.FieldName).ToString

                        Case tTypeDestinataire.Mail
                            mail = _Noeud(col_Mail.FieldName).ToString

                            If _Noeud.ParentNode IsNot Nothing Then
                                nom = _Noeud.ParentNode(col_Nom.FieldName).ToString
                            End If

                        Case tTypeDestinataire.Utilisateur
                            mail = _Noeud(col_Nom.FieldName).ToString
                            type = ChampAdresseDestinataire.tTypeContact.Utilisateur

                        Case tTypeDestinataire.Liste
                            mail = _Noeud(col_Nom.FieldName).ToString
                            type = ChampAdresseDestinataire.tTypeContact.Liste

                    End Select

                    ' Rows with an empty mail add nothing. For example, double-clicking a contact
                    ' that has two addresses lands here with an empty mail, because its addresses
                    ' live only on its children.
                    If mail.Trim <> "" Then
                        _ChampDestinataire.AjouterAdresse(mail, type, nom, True)
                    End If

                Else
                    Dim type As ChampAdresseDestinataire.tTypeContact = ChampAdresseDestinataire.tTypeContact.Autre
                    ' Any other Tag keeps the type Autre. Only the two roots built in
                    ' ChargerContacts set a Tag.
                    Select Case _Noeud.Tag.ToString
                        Case "Utilisateurs"
                            type = ChampAdresseDestinataire.tTypeContact.Utilisateur

                        Case "Listes"
                            type = ChampAdresseDestinataire.tTypeContact.Liste

                    End Select
                    For Each NOEUDSous As DevExpress.XtraTreeList.Nodes.TreeListNode In _Noeud.Nodes
                        ' Children are added by their name column, which for users is the login
                        ' and for lists is the label.
                        _ChampDestinataire.AjouterAdresse(NOEUDSous(col_Nom.FieldName).ToString, type, "", True)
                    Next

                End If

            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AjouterDestinataire", MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub AjouterDestinataire(ByVal sender As Object, ByVal e As EventArgs) Handles btn_A.Click, btn_Cc.Click, btn_Cci.Click

        Try

            ' The three buttons share this handler and are told apart by control name.
            Dim _Nom As String = CType(sender, DevExpress.XtraEditors.SimpleButton).Name

            If _Nom = btn_A.Name Then
                AjouterDestinataire(TreeListDestinataire.FocusedNode, ChampAdresseDestinataire_A)

            ElseIf _Nom = btn_Cc.Name Then
                AjouterDestinataire(TreeListDestinataire.FocusedNode, ChampAdresseDestinataire_Cc)

            ElseIf _Nom = btn_Cci.Name Then
                AjouterDestinataire(TreeListDestinataire.FocusedNode, ChampAdresseDestinataire_Cci)

            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AjouterDestinataire", MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub TreeListDestinataire_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TreeListDestinataire.MouseDoubleClick

        Try

            ' The hit node is Nothing when empty space is double-clicked, and the called method
            ' then does nothing.
            Dim hit As DevExpress.XtraTreeList.TreeListHitInfo = TreeListDestinataire.CalcHitInfo(New System.Drawing.Point(e.X, e.Y))

            Select Case m_ModeDefaut

                Case tDestinataireDefaut.A
                    AjouterDestinataire(hit.Node, ChampAdresseDestinataire_A)

                Case tDestinataireDefaut.Cc
                    AjouterDestinataire(hit.Node, ChampAdresseDestinataire_Cc)

                Case tDestinataireDefaut.Cci
                    AjouterDestinataire(hit.Node, ChampAdresseDestinataire_Cci)

                Case tDestinataireDefaut.Membres
                    AjouterDestinataire(hit.Node, ChampAdresseDestinataire_A)

            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "TreeListDestinataire_DoubleClick", MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub TreeListDestinataire_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles TreeListDestinataire.FocusedNodeChanged

        Try

            If TreeListDestinataire.FocusedNode Is Nothing Then
                btn_A.Enabled = False
                btn_Cc.Enabled = False
                btn_Cci.Enabled = False

            Else
                Dim No As DevExpress.XtraTreeList.Nodes.TreeListNode = TreeListDestinataire.FocusedNode

                ' Users and lists are always addable. The other kinds need a non-blank mail cell,
                ' so a contact with zero or several addresses disables all three buttons.
                Select Case CType(No(col_Type), tTypeDestinataire)
                    Case tTypeDestinataire.Utilisateur, tTypeDestinataire.Liste
                        btn_A.Enabled = True
                        btn_Cc.Enabled = True
                        btn_Cci.Enabled = True

                    Case tTypeDestinataire.Contact, tTypeDestinataire.Interlocuteur, tTypeDestinataire.Mail
                        If (No(col_Mail).ToString.Trim <> "") Then
                            btn_A.Enabled = True
                            btn_Cc.Enabled = True
                            btn_Cci.Enabled = True
                        Else
                            btn_A.Enabled = False
                            btn_Cc.Enabled = False
                            btn_Cci.Enabled = False
                        End If

                End Select

            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "TreeListDestinataire_FocusedNodeChanged", MessageBoxIcon.Hand)
        End Try

    End Sub

#End Region

#Region "Champs ChampAdresse"

    Private Sub ChampAdresseDestinataire_TailleChanged(sender As ChampAdresseDestinataire, _NouvelleHauteur As Integer) Handles ChampAdresseDestinataire_A.TailleChangee, ChampAdresseDestinataire_Cc.TailleChangee, ChampAdresseDestinataire_Cci.TailleChangee

        Try

            Select Case sender.Name

                Case ChampAdresseDestinataire_A.Name
                    ' The 13 pixels are the margin kept between the field and its panel's edges as
                    ' the field grows with its recipients.
                    pan_CHARGEMENT_A.Height = _NouvelleHauteur + 13

                Case ChampAdresseDestinataire_Cc.Name
                    ' Hidden Cc and Cci panels keep their size, so a hidden field cannot push the
                    ' layout.
                    If m_Options.Message.AfficherChampsCc Then pan_CHARGEMENT_Cc.Height = _NouvelleHauteur + 13

                Case ChampAdresseDestinataire_Cci.Name
                    If m_Options.Message.AfficherChampsCci Then pan_CHARGEMENT_Cci.Height = _NouvelleHauteur + 13

            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "ChampAdresseDestinataire_TailleChanged", MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub ChampAdresseDestinataire_Modified() Handles ChampAdresseDestinataire_A.DestinatairesModified, ChampAdresseDestinataire_Cc.DestinatairesModified, ChampAdresseDestinataire_Cci.DestinatairesModified

        ' OK stays enabled only while at least one of the three fields holds a recipient.
        If Not ChampAdresseDestinataire_A.PossedeDestinataire AndAlso Not ChampAdresseDestinataire_Cc.PossedeDestinataire AndAlso Not ChampAdresseDestinataire_Cci.PossedeDestinataire Then
            btn_OK.Enabled = False
        Else
            btn_OK.Enabled = True
        End If

    End Sub

#End Region

#Region "Buttons"

    Private Sub Valider(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Try

            ' Setting DialogResult lets ShowDialog return OK. The caller then reads A, Cc and Cci.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Valider", MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub Annuler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click

        Try

            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Annuler", MessageBoxIcon.Hand)
        End Try

    End Sub

#End Region

    Private Sub be_Recherche_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles be_Recherche.ButtonClick
        ' The button click and text change both refresh the shared text, then ask the tree to
        ' re-run FilterNode for every node.
        _TexteRecherche = be_Recherche.Text.ToLower

        Me.TreeListDestinataire.FilterNodes()

    End Sub

    Private Sub be_Recherche_TextChanged(sender As Object, e As EventArgs) Handles be_Recherche.TextChanged
        _TexteRecherche = be_Recherche.Text.ToLower

        Me.TreeListDestinataire.FilterNodes()

    End Sub

    Private Sub FilterNode(sender As Object, e As DevExpress.XtraTreeList.FilterNodeEventArgs) Handles TreeListDestinataire.FilterNode

        Try

            ' Handled replaces the tree's built-in filtering with the visibility set below.
            e.Handled = True

            'Permet d'éviter un stack overflow lors du filtrage sur un valeur émergé sur un noeud parent avec d'autres noeud filtré.
            'Example : un groupe Equipe possede des  membres et ces memebre seront filtré, au moment ou vient le tour de l'equipe à tester
            'le test sur les memebres se lance à nouveau, ainsi de suite, provoquant un stack overflow
            If e.Node Is Nothing Then
                Exit Sub
            End If

            ' A parent stays visible if it matches itself or if any direct child matches. For
            ' example, the search "dup" keeps a contact visible when one of its interlocutors has
            ' "dupont" in the mail. Only direct children are checked, not deeper levels. Matching
            ' ignores case because both sides are lowercased.
            If e.Node.HasChildren = True Then
                Dim enfant As DevExpress.XtraTreeList.Nodes.TreeListNode
                Dim visible As Boolean = False
                For Each enfant In e.Node.Nodes
                    If enfant.GetValue(col_Mail).ToString.ToLower.Contains(_TexteRecherche) OrElse enfant.GetValue(col_Nom).ToString.ToLower.Contains(_TexteRecherche) Then
                        visible = True
                        Exit For
                    End If
                Next enfant

                If e.Node.GetValue(col_Mail).ToString.ToLower.Contains(_TexteRecherche) OrElse e.Node.GetValue(col_Nom).ToString.ToLower.Contains(_TexteRecherche) Then
                    e.Node.Visible = True
                Else
                    e.Node.Visible = visible
                End If
            Else
                If e.Node.GetValue(col_Mail).ToString.ToLower.Contains(_TexteRecherche) OrElse e.Node.GetValue(col_Nom).ToString.ToLower.Contains(_TexteRecherche) Then
                    e.Node.Visible = True
                Else
                    e.Node.Visible = False
                End If
            End If

            ' The buttons are re-evaluated on each filtered node from the current visible count.
            ' They are disabled only when nothing is left visible, which overrides the state set
            ' from the focused node.
            If Me.TreeListDestinataire.VisibleNodesCount > 0 Then
                btn_A.Enabled = True
                btn_Cc.Enabled = True
                btn_Cci.Enabled = True

            Else
                btn_A.Enabled = False
                btn_Cc.Enabled = False
                btn_Cci.Enabled = False

            End If

        Catch ex As Exception
            MessageErreur(ex.Message, Me.Name, "FilterNode", MessageBoxIcon.Hand)
        End Try

    End Sub

End Class
