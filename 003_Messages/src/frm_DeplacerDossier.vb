' A dialog that copies a caller's folder tree into its own tree, lets the user pick a node, and
' can create a new folder under the focused node for POP, IMAP or Exchange accounts. The caller
' sets the connections and Mode, then assigns Arbre to fill the tree. After OK, DossierSelectionne
' returns the node that had focus. Creating a folder first checks for a duplicate name. It then
' writes the folder to the account's store, appends a child node with images 6 and 7, and raises
' one of the three events so the caller can mirror the change.
Imports Chilkat
Imports Microsoft.Exchange.WebServices.Data
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList

Public Class frm_DeplacerDossier

    ''' <summary>
    ''' Raised for POP accounts with the typed name and the parent id, which is -1 when the focused
    ''' node's tag is not numeric.
    ''' </summary>
    Public Event NouveauDossier(_Texte As String, _IdPere As Integer)
    ''' <summary>
    ''' Raised for IMAP accounts after the server mailbox exists, with the typed name, the full path
    ''' and the focused node's tag as parent.
    ''' </summary>
    Public Event NouveauDossier_Imap(_Texte As String, _Chemin As String, _Pere As String)
    ''' <summary>
    ''' Raised for Exchange accounts after the save succeeds, with the typed name, the new folder's
    ''' id string and the focused node's tag as parent.
    ''' </summary>
    Public Event NouveauDossier_Exchange(_Texte As String, _Chemin As String, _Pere As String)
    Const MSG_TITLE As String = "Déplacer dossier"
    ''' <summary>
    ''' Only Valider assigns this, so it stays Nothing when the dialog is cancelled.
    ''' </summary>
    Dim m_DossierSelection As TreeListNode = Nothing
    Dim m_ModeOuverture As tModeOuverture
    Dim m_ConexionIMAP As Imap
    Dim m_ConexionEXCHANGE As ExchangeService
    Dim m_Connexion As Defaut.tConnexion
    ''' <summary>
    ''' Written on the Exchange worker thread just before List.Find runs, and read by FindFolder; it
    ''' holds the id of the folder being searched for.
    ''' </summary>
    Dim StrToFind As String = ""

#Region "Propriétés"
    Public WriteOnly Property ConnexionIMAP As Imap
        Set(value As Imap)
            m_ConexionIMAP = value
        End Set
    End Property
    Public WriteOnly Property ConnexionEXCHANGE As ExchangeService
        Set(value As ExchangeService)
            m_ConexionEXCHANGE = value
        End Set
    End Property
    Public WriteOnly Property ConnexionSQL As Defaut.tConnexion
        Set(value As Defaut.tConnexion)
            m_Connexion = value
        End Set
    End Property
    ''' <summary>
    ''' Setting the mode also sets the window title, so assign it before the form is shown;
    ''' AfterFocusNode reads it to enable or disable OK.
    ''' </summary>
    Property Mode As tModeOuverture
        Get
            Return m_ModeOuverture
        End Get
        Set(value As tModeOuverture)
            m_ModeOuverture = value
            Select Case m_ModeOuverture
                Case tModeOuverture.Deplacer_Dossier
                    Me.Text = MSG_TITLE
                Case tModeOuverture.Deplacer_Message
                    Me.Text = "Déplacer message"
                Case tModeOuverture.Selection_Dossier
                    Me.Text = "Sélection du dossier"
            End Select
        End Set
    End Property
    ReadOnly Property DossierSelectionne As TreeListNode
        Get
            Return m_DossierSelection
        End Get
    End Property
    ''' <summary>
    ''' Write-only: each assignment appends a copy of the given tree without clearing
    ''' monTree_DossierBAL first, so assigning twice shows the folders twice.
    ''' </summary>
    WriteOnly Property Arbre As TreeList
        Set(value As TreeList)
            DupliquerArbre(value)
        End Set
    End Property
#End Region
#Region "Evènements"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region
#Region "Méthodes partagées"
    ''' <summary>
    ''' Copies every root node with its subtree, then expands only the top-level nodes of the copy
    ''' and moves focus to the first node. Any failure is reported once and the copy stops where it
    ''' failed.
    ''' </summary>
    Private Sub DupliquerArbre(_Arbre As TreeList)
        Try

            For Each value As TreeListNode In _Arbre.Nodes
                DupliquerNoeud(value)
            Next
            For Each value1 In monTree_DossierBAL.Nodes()
                value1.expand
            Next
            monTree_DossierBAL.MoveFirst()

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "DupliquerArbre", Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the subtree depth-first, keeping the column 0 display text, the tag and both image
    ''' indexes; with no parent the copy becomes a root node. A node tagged -7 is skipped together
    ''' with all its children.
    ''' </summary>
    Private Sub DupliquerNoeud(_Noeud As TreeListNode, Optional _NoeudPere As TreeListNode = Nothing)
        Dim NoeudEnregistre As TreeListNode
        Dim ListeNoeuds As List(Of TreeListNode)
        Try
            ' The IsNumeric check comes first so that string tags, such as IMAP paths or Exchange
            ' ids, never reach CInt and throw.
            If IsNumeric(_Noeud.Tag) AndAlso CInt(_Noeud.Tag) = -7 Then
                Exit Sub
            End If
            NoeudEnregistre = New TreeListNode
            NoeudEnregistre.Tag = _Noeud.Tag
            ' AppendNode stores _Noeud.Tag as the tag of the node it returns, and that node is the
            ' parent used for the children below.
            NoeudEnregistre = Me.monTree_DossierBAL.AppendNode(New Object() {_Noeud.GetDisplayText(0).ToString()}, _NoeudPere, _Noeud.Tag)
            NoeudEnregistre.ImageIndex = _Noeud.ImageIndex
            NoeudEnregistre.SelectImageIndex = _Noeud.SelectImageIndex
            If _Noeud.Nodes.Count > 0 Then
                ' Children are gathered first and then copied one by one under the new node, which
                ' keeps their order.
                ListeNoeuds = New List(Of TreeListNode)()
                For Each value As TreeListNode In _Noeud.Nodes
                    ListeNoeuds.Add(value)
                Next
                For Each item As TreeListNode In ListeNoeuds
                    DupliquerNoeud(item, NoeudEnregistre)
                Next
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "DupliquerNoeud", Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "Evènements Contrôles"
    ''' <summary>
    ''' If nothing has focus, the dialog still closes with OK and DossierSelectionne returns
    ''' Nothing.
    ''' </summary>
    Private Sub Valider(sender As Object, e As EventArgs) Handles btn_OK.Click
        Try
            Me.m_DossierSelection = Me.monTree_DossierBAL.FocusedNode
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Valider", Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Annuler(sender As Object, e As EventArgs) Handles btn_Annuler.Click
        Try
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Annuler", Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the name popup at the current mouse position with a default name;
    ''' btn_NouveauDossier_Valider or btn_NouveauDossier_Annuler closes it.
    ''' </summary>
    Private Sub NouveauDossierClassement(sender As Object, e As EventArgs) Handles btn_Nouveau.Click
        Try
            Dim MonPoint As New Point(Windows.Forms.Control.MousePosition.X, Windows.Forms.Control.MousePosition.Y)
            Me.Popup_NouveauDossier.ShowPopup(MonPoint)
            Me.txt_Popup_NouveauDossier.Text = "Nouveau Dossier"
            txt_Popup_NouveauDossier.Focus()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "NouveauDossierClassement", Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Chooses the duplicate check, the creation step and the event by the user's mail type. Every
    ''' path ends by hiding the popup, and unexpected errors fall through to the general handler at
    ''' the end.
    ''' </summary>
    Private Sub NouveauDossier_Valider(sender As Object, e As EventArgs) Handles btn_NouveauDossier_Valider.Click
        Try
            Select Case Me.m_Connexion.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop

                    Dim FocusedNode As TreeListNode = Me.monTree_DossierBAL.FocusedNode
                    Dim NomDossier As String = Me.txt_Popup_NouveauDossier.Text
                    ' If no node has focus, the POP branch creates nothing.
                    If Not FocusedNode Is Nothing Then
                        Dim IdPere As Integer = -1
                        ' A non-numeric or missing tag leaves IdPere at -1, which becomes the
                        ' parent id passed to both the duplicate query and the event.
                        If Not FocusedNode.Tag Is Nothing AndAlso IsNumeric(FocusedNode.Tag) Then
                            IdPere = FocusedNode.Tag
                        End If

                        Dim DejaExistant As Boolean = False
                        Using MessageClassement As New dst_Messages.MESSAGE_CLASSEMENTDataTable
                            Using ta As New dst_MessagesTableAdapters.MESSAGE_CLASSEMENTTableAdapter
                                ta.Connection = Me.m_Connexion.Messages_Connection
                                ' The duplicate check matches on name, parent id, login and mail
                                ' address; a single returned row counts as a duplicate.
                                ta.RechercherDossierDejaExistant(MessageClassement, NomDossier, IdPere, m_Connexion.Utilisateur.Login, m_Connexion.Utilisateur.Mail, False)
                                If MessageClassement.Rows.Count > 0 Then
                                    DejaExistant = True
                                End If
                            End Using
                        End Using
                        Me.Popup_NouveauDossier.HidePopup()
                        If DejaExistant Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Le nom de dossier existe déjà. Veuillez en saisir un nouveau.", "Créer dossier", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                        Else
                            ' The event is raised before the second query, and RaiseEvent runs its
                            ' handlers synchronously. A node is added only if the table has the
                            ' folder once the handlers have run.
                            RaiseEvent NouveauDossier(Me.txt_Popup_NouveauDossier.Text, IdPere)

                            Using MessageClassement As New dst_Messages.MESSAGE_CLASSEMENTDataTable
                                Using ta As New dst_MessagesTableAdapters.MESSAGE_CLASSEMENTTableAdapter
                                    ta.Connection = Me.m_Connexion.Messages_Connection
                                    ta.RechercherDossierDejaExistant(MessageClassement, NomDossier, IdPere, m_Connexion.Utilisateur.Login, m_Connexion.Utilisateur.Mail, False)
                                    If MessageClassement.Rows.Count > 0 Then
                                        Dim dr As dst_Messages.MESSAGE_CLASSEMENTRow = MessageClassement.Rows(0)
                                        Dim NewChild As New TreeListNode
                                        ' A positive tag puts the new node under the focused
                                        ' folder. Otherwise tag -3 puts it under the second root,
                                        ' Nodes(1), and any other tag puts it under the first
                                        ' root. A non-numeric tag makes CInt throw, and the
                                        ' handler at the end reports it.
                                        If CInt(Me.monTree_DossierBAL.FocusedNode.Tag) > 0 Then
                                            NewChild = Me.monTree_DossierBAL.AppendNode(New Object() {dr.Libelle}, Me.monTree_DossierBAL.FocusedNode, dr.IdClassement)
                                        Else
                                            Select Case CInt(Me.monTree_DossierBAL.FocusedNode.Tag)
                                                Case -3
                                                    NewChild = Me.monTree_DossierBAL.AppendNode(New Object() {dr.Libelle}, Me.monTree_DossierBAL.Nodes(1), dr.IdClassement)
                                                Case Else
                                                    NewChild = Me.monTree_DossierBAL.AppendNode(New Object() {dr.Libelle}, Me.monTree_DossierBAL.Nodes(0), dr.IdClassement)
                                            End Select
                                        End If
                                        NewChild.ImageIndex = 6
                                        NewChild.SelectImageIndex = 7
                                    End If
                                End Using
                            End Using
                        End If
                    End If

                ' The full path is the focused tag, the server's separator and the typed name. For
                ' example, tag "INBOX", separator "/" and text "Projets" give "INBOX/Projets",
                ' while under the node tagged -1 the path is just "Projets".
                Case cls_Utilisateur.TtypeMail.Imap
                    Dim FocusedNode As TreeListNode = Me.monTree_DossierBAL.FocusedNode
                    Dim NomDossier As String = ""
                    If IsNumeric(FocusedNode.Tag) AndAlso CInt(FocusedNode.Tag) = -1 Then
                        NomDossier = Me.txt_Popup_NouveauDossier.Text
                    Else
                        NomDossier = FocusedNode.Tag.ToString() & Me.m_ConexionIMAP.SeparatorChar & Me.txt_Popup_NouveauDossier.Text
                    End If

                    Dim DejaExistant As Boolean = False
                    ' Only the direct children of the focused node are checked, using an exact,
                    ' case-sensitive match on their tags.
                    For Each value As TreeListNode In FocusedNode.Nodes
                        If value.Tag.Equals(NomDossier) Then
                            DejaExistant = True
                        End If
                    Next
                    Me.Popup_NouveauDossier.HidePopup()
                    If DejaExistant Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Le nom de dossier existe déjà. Veuillez en saisir un nouveau.", "Créer dossier", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                    Else
                        ' The node and the event follow only when the server reports success; on
                        ' failure the library's LastErrorText is shown and the tree is not
                        ' changed.
                        If Me.m_ConexionIMAP.CreateMailbox(NomDossier) Then
                            Dim NewChild As New TreeListNode
                            NewChild = Me.monTree_DossierBAL.AppendNode(New Object() {Me.txt_Popup_NouveauDossier.Text}, FocusedNode, NomDossier)
                            NewChild.ImageIndex = 6
                            NewChild.SelectImageIndex = 7
                            RaiseEvent NouveauDossier_Imap(Me.txt_Popup_NouveauDossier.Text, NomDossier, FocusedNode.Tag)
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de créer le dossier." & vbNewLine & vbNewLine & m_ConexionIMAP.LastErrorText, "Créer dossier", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                        End If
                    End If
                Case cls_Utilisateur.TtypeMail.Exchange

                    Dim FocusedNode As TreeListNode = Me.monTree_DossierBAL.FocusedNode
                    Dim NomDossier As String = ""
                    ' For Exchange the name is the bare display name, not a path, and children are
                    ' compared against that name; the new node's tag is the saved folder's id.
                    NomDossier = Me.txt_Popup_NouveauDossier.Text

                    Dim DejaExistant As Boolean = False

                    For Each value As TreeListNode In FocusedNode.Nodes
                        If value.Tag.Equals(NomDossier) Then
                            DejaExistant = True
                        End If
                    Next
                    Me.Popup_NouveauDossier.HidePopup()
                    If DejaExistant Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Le nom de dossier existe déjà. Veuillez en saisir un nouveau.", "Créer dossier", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                    Else
                        Try
                            ' The folder is built in memory against the service, and it gets an Id
                            ' only after Save has run on the server.
                            Dim DossierExchange As New Folder(Me.m_ConexionEXCHANGE)
                            DossierExchange.DisplayName = NomDossier
                            ' The server save runs on a separate thread, and the node is added and
                            ' the event raised only after it has finished. The outer Catch sees
                            ' errors from building the Folder and from the save.
                            Dim ErreurSauvegarde As Exception = Nothing
                            ' The UI thread waits on Join, so the dialog stays blocked until the
                            ' worker finishes. An exception from the worker is kept in
                            ' ErreurSauvegarde and rethrown on the UI thread.
                            Dim trd As System.Threading.Thread = New System.Threading.Thread(Sub()
                                                                                                 Try
                                                                                                     Dim ListeDossiers As New List(Of Folder)
                                                                                                     MailHelper.MailHelper.GetAllFolders(Me.m_ConexionEXCHANGE, ListeDossiers, Nothing)
                                                                                                     ' The parent is looked up by the focused node's
                                                                                                     ' tag, its folder id. StrToFind carries the id
                                                                                                     ' into FindFolder because the predicate takes
                                                                                                     ' only the folder.
                                                                                                     Me.StrToFind = FocusedNode.Tag.ToString
                                                                                                     ' If no folder has that id, Find returns Nothing,
                                                                                                     ' and reading DossierParent.Id throws. That error is
                                                                                                     ' captured and ends up in the failure message.
                                                                                                     Dim DossierParent As Folder = ListeDossiers.Find(AddressOf FindFolder)
                                                                                                     DossierExchange.Save(DossierParent.Id)
                                                                                                 Catch ex As Exception
                                                                                                     ErreurSauvegarde = ex
                                                                                                 End Try
                                                                                             End Sub)
                            trd.Start()
                            trd.Join()
                            If ErreurSauvegarde IsNot Nothing Then
                                Throw ErreurSauvegarde
                            End If

                            Dim NewChild As New TreeListNode
                            ' The new node's tag is the server-assigned id, so a later folder
                            ' created under it looks up this id as its parent.
                            NewChild = Me.monTree_DossierBAL.AppendNode(New Object() {Me.txt_Popup_NouveauDossier.Text}, FocusedNode, DossierExchange.Id.ToString)
                            NewChild.ImageIndex = 6
                            NewChild.SelectImageIndex = 7
                            RaiseEvent NouveauDossier_Exchange(Me.txt_Popup_NouveauDossier.Text, DossierExchange.Id.ToString, FocusedNode.Tag)

                        Catch ex As Exception
                            DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de créer le dossier." & vbNewLine & vbNewLine & ex.Message, "Créer dossier", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                        End Try

                    End If
            End Select

            ' Runs for every mail type, including the POP case where no node had focus.
            Me.Popup_NouveauDossier.HidePopup()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "NouveauDossier_Valider", Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The predicate for List.Find compares a folder's id string with StrToFind. If an error
    ''' occurs, it shows a message and returns the Boolean default, False, so that folder does not
    ''' match.
    ''' </summary>
    Private Function FindFolder(_str As Folder) As Boolean
        Try
            If _str.Id.ToString = Me.StrToFind Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "FindFolder", Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub NouveauDossier_Annuler(sender As Object, e As EventArgs) Handles btn_NouveauDossier_Annuler.Click
        Me.Popup_NouveauDossier.HidePopup()
    End Sub
    ''' <summary>
    ''' Only POP accounts change the buttons; for IMAP and Exchange both buttons keep their current
    ''' state. A missing tag converts to 0 and enables both buttons.
    ''' </summary>
    Private Sub monTree_DossierBAL_AfterFocusNode(sender As Object, e As DevExpress.XtraTreeList.NodeEventArgs) Handles monTree_DossierBAL.AfterFocusNode
        Try
            Select Case Me.m_Connexion.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    Select Case CInt(e.Node.Tag)
                        ' On nodes with these tags, New is always disabled, and OK is disabled
                        ' only when a folder is being moved.
                        Case -6, -5, -4, -2
                            Select Case Me.m_ModeOuverture
                                Case tModeOuverture.Deplacer_Dossier
                                    Me.btn_OK.Enabled = False
                                Case tModeOuverture.Deplacer_Message
                                    Me.btn_OK.Enabled = True
                                Case tModeOuverture.Selection_Dossier
                                    Me.btn_OK.Enabled = True
                            End Select
                            Me.btn_Nouveau.Enabled = False
                        Case Else
                            Me.btn_OK.Enabled = True
                            Me.btn_Nouveau.Enabled = True
                    End Select

            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, System.Reflection.MethodBase.GetCurrentMethod().Name, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "Types et constantes"
    ''' <summary>
    ''' Chooses the window title, and on POP nodes tagged -6, -5, -4 or -2 decides whether OK is
    ''' enabled.
    ''' </summary>
    Public Enum tModeOuverture
        Deplacer_Dossier
        Deplacer_Message
        Selection_Dossier
    End Enum
#End Region
End Class
