' Builds and maintains the DevExpress folder tree monTree_DossierBAL for this user control, and
' deletes or lists folders from it. Dataset folder rows are added depth-first by
' Lister_Dossier_Fils through AjouterDossierMessage. Every insertion, expansion, selection or
' removal goes through GererTree, which marshals to the UI thread when called from another thread.
' Node Tag values hold either numeric folder ids or IMAP mailbox path strings; -1 is mapped to
' "INBOX", -5 marks the drafts node and -7 the internal messages node. Unread counts are refreshed
' on background threads after each insertion, and errors are reported through MessageErreur or
' message boxes rather than thrown.
Imports DevExpress.Xpo
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class Arbre_Dossier
    Inherits System.Windows.Forms.UserControl

#Region "Membres privés"
#End Region
#Region "Mes events"
#End Region
#Region "Mes Delegates"
#End Region

#Region "Mes procédures"
    ''' <summary>
    ''' Depth-first walk of the folder rows in m_ListeDossierGlobalePasAjoute: each row whose
    ''' IdParent equals _IdPere is added, then its own children are processed before its next
    ''' sibling. A parent node therefore always exists before AjouterDossierMessage looks it up by
    ''' tag. The rows must form a tree, because a cycle in IdParent values would make the recursion
    ''' run without end.
    ''' </summary>
    Private Sub Lister_Dossier_Fils(ByVal _IdPere As Integer)
        Try
            ' The LINQ query is deferred, so the filter over the row list runs when the For Each
            ' enumerates it.
            Dim maListContact = From c As dst_Messages.MESSAGE_CLASSEMENTRow In m_ListeDossierGlobalePasAjoute
                      Where c.IdParent = _IdPere

            If Not IsNothing(maListContact) AndAlso maListContact IsNot DBNull.Value Then
                For Each MonDossier As dst_Messages.MESSAGE_CLASSEMENTRow In maListContact
                    AjouterDossierMessage(MonDossier)
                    ' Raises one progress step per folder added, so the total progress equals the
                    ' number of folders reached from the first _IdPere.
                    RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")
                    Lister_Dossier_Fils(MonDossier.IdClassement)
                Next
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Lister_Dossier_Fils", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Comparison for ordering folder rows by Ordre, with null Ordre sorting before any value. For
    ''' example, x null and y Ordre 3 gives -1, so x comes first; Ordre 2 against 5 gives -1; two
    ''' nulls compare equal. Any exception while reading the rows makes the pair compare equal.
    ''' </summary>
    Private Function Trier_Dossier(ByVal x As dst_Messages.MESSAGE_CLASSEMENTRow, ByVal y As dst_Messages.MESSAGE_CLASSEMENTRow) As Integer
        Try
            If x.IsOrdreNull And y.IsOrdreNull Then
                Return 0
            ElseIf x.IsOrdreNull And Not y.IsOrdreNull Then
                Return -1
            ElseIf Not x.IsOrdreNull And y.IsOrdreNull Then
                Return 1
            Else
                If x.Ordre = y.Ordre Then
                    Return 0
                ElseIf x.Ordre < y.Ordre Then
                    Return -1
                ElseIf x.Ordre > y.Ordre Then
                    Return 1
                Else
                    Return 0
                End If
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Refreshes the unread count of one folder node. Background callers, such as the thread
    ''' started by GererTree, are sent back to the UI thread through the _RafraichirDossier
    ''' delegate.
    ''' </summary>
    Public Sub RafraichirNombreMailNonLu(ByVal _Noeud As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(_RafraichirDossier, _Noeud)
            Else
                If Not IsNothing(_Noeud) Then
                    ' Behaviour depends on the user's mail type: for POP, only nodes with a
                    ' numeric Tag are refreshed, and for Exchange the work goes to a new thread.
                    Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                        Case cls_Utilisateur.TtypeMail.Pop
                            If IsNumeric(_Noeud.Tag) Then
                                RafraichirDossier(_Noeud)
                            End If
                        Case cls_Utilisateur.TtypeMail.Exchange
                            Dim monTread As New System.Threading.Thread(AddressOf test)
                            monTread.Start(_Noeud)
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "RafraichirNombreMailNonLu", MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub test(ByVal _Noeud As DevExpress.XtraTreeList.Nodes.TreeListNode)
    End Sub
    ''' <summary>
    ''' Pre-order walk: the node's own count is refreshed before the count of each child, down the
    ''' whole subtree.
    ''' </summary>
    Private Sub Actualiser_NonLus(ByVal _Dossier As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            RafraichirNombreMailNonLu(_Dossier)
            For Each _DossierFils As DevExpress.XtraTreeList.Nodes.TreeListNode In _Dossier.Nodes
                Actualiser_NonLus(_DossierFils)
            Next
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Actualiser_NonLus", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The sender is cast to a tree node; any other sender type throws, and the exception is
    ''' reported through MessageErreur.
    ''' </summary>
    Public Sub KeyChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim monNoeudSelect As DevExpress.XtraTreeList.Nodes.TreeListNode = sender
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "KeyChange", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Every change to the tree goes through this function. Off the UI thread it re-enters itself
    ''' through _GererDossiersMessage, and the caller gets back the node handled there (monNoeud), the
    ''' appended one.
    ''' </summary>
    Public Function GererTree(ByVal _Mode As tMode_GererDossiers, ByVal _Noeud As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal _NoeudPere As DevExpress.XtraTreeList.Nodes.TreeListNode, Optional ByVal _Text As String = "", Optional ByVal _imgImageIndex As Integer = 0, Optional ByVal _imgSelectImageIndex As Integer = 0) As TreeListNode
        ' Invoke blocks until the UI thread has run this same function, which stores its node in
        ' the shared field monNoeud. The value read on the next line is the one written by that
        ' call.
        If Me.monTree_DossierBAL.InvokeRequired Then
            Me.monTree_DossierBAL.Invoke(_GererDossiersMessage, _Mode, _Noeud, _NoeudPere, _Text, _imgImageIndex, _imgSelectImageIndex)
            _Noeud = monNoeud
        Else
            Try
                Select Case _Mode
                    Case tMode_GererDossiers.Vider
                        Me.monTree_DossierBAL.Nodes.Clear()
                    Case tMode_GererDossiers.Ajouter
                        ' Checked is captured before _Noeud may be replaced by a freshly appended
                        ' node, so the new node keeps the caller's check state.
                        Dim Coche As Boolean = _Noeud.Checked
                        ' Parents are matched to this tree by the control's Name. When the parent
                        ' belongs elsewhere, or is Nothing, a node missing from the top-level
                        ' Nodes is appended under its own ParentNode, and a node already at the
                        ' top level is kept as it is.
                        If Not IsNothing(_NoeudPere) AndAlso Not IsNothing(_NoeudPere.TreeList) AndAlso _NoeudPere.TreeList.Name = Me.monTree_DossierBAL.Name Then
                            ' AppendNode creates a new node that replaces _Noeud. The node passed
                            ' in only supplies Tag and Checked. Callers must use the returned node, as
                            ' DupliquerNoeud does for its children.
                            _Noeud = Me.monTree_DossierBAL.AppendNode(New Object() {_Text}, _NoeudPere, _Noeud.Tag)
                        ElseIf Not Me.monTree_DossierBAL.Nodes.Contains(_Noeud) Then
                            ' A node built with New has no ParentNode, so this branch appends it
                            ' at the top level.
                            _Noeud = Me.monTree_DossierBAL.AppendNode(New Object() {_Text}, _Noeud.ParentNode, _Noeud.Tag)
                        End If
                        _Noeud.Checked = Coche
                        _Noeud.ImageIndex = _imgImageIndex
                        _Noeud.SelectImageIndex = _imgSelectImageIndex

                        ' The unread count is refreshed on a separate thread.
                        ' RafraichirNombreMailNonLu then waits on Invoke until this UI-thread call
                        ' has returned.
                        Dim monTread As New System.Threading.Thread(AddressOf RafraichirNombreMailNonLu)
                        monTread.Start(_Noeud)
                    Case tMode_GererDossiers.Expand
                        _Noeud.Expand()
                    Case tMode_GererDossiers.Selectionner
                        ' Selection failures are ignored, so a node that cannot be focused leaves
                        ' the current focus unchanged without any message.
                        Try
                            _Noeud.Selected = True
                            Me.monTree_DossierBAL.FocusedNode = _Noeud
                        Catch ex As Exception
                        End Try

                    Case tMode_GererDossiers.Supprimer
                        _Noeud.Remove()
                End Select
            Catch ex As Exception
                MessageErreur(ex.Message, MSG_TITLE, "GererTree", MessageBoxIcon.Error)
            End Try
            ' Set after the Try, so the node is stored even when the selected mode failed; for
            ' Vider this is the node passed in.
            monNoeud = _Noeud
        End If
        Return _Noeud
    End Function
    ''' <summary>
    ''' Adds one of the built-in folders under _DossierParent. The internal messages folder gets Tag
    ''' -7 and image 8, and the drafts folder gets Tag -5 and image 5. For any other type the node
    ''' stays Nothing, GererTree throws on reading Checked, and its handler reports the error.
    ''' </summary>
    Private Sub AjouterDossierInterne(ByVal _TypeDossier As tTypeDossier, ByVal _DossierParent As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            Dim DossierInterne As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
            Dim _Libelle As String = ""
            Dim imgSelect As Integer = 0
            Dim imgImage As Integer = 0

            Select Case _TypeDossier
                Case tTypeDossier.Message_Interne
                    DossierInterne = New DevExpress.XtraTreeList.Nodes.TreeListNode
                    _Libelle = "Messages interne"
                    DossierInterne.Tag = -7
                    imgSelect = 8
                    imgImage = 8

                Case tTypeDossier.Brouillon
                    DossierInterne = New DevExpress.XtraTreeList.Nodes.TreeListNode
                    _Libelle = "Brouillons"

                    ' CreateMailbox is called on the IMAP connection for the drafts mailbox, but
                    ' the Tag is reassigned to -5 on the next statement whatever this call
                    ' returns.
                    If Me.m_Messages.ConnexionIMAP.CreateMailbox("Brouillons") Then
                        DossierInterne.Tag = "Brouillons"
                    End If

                    DossierInterne.Tag = -5
                    imgSelect = 5
                    imgImage = 5

            End Select

            DossierInterne = GererTree(tMode_GererDossiers.Ajouter, DossierInterne, _DossierParent, _Libelle, imgSelect, imgImage)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AjouterDossierInterne", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns at once: GenererDossierMails runs on a new thread with the synchronise flag as its
    ''' argument.
    ''' </summary>
    Public Sub GenererDossier(Optional ByVal _Synchroniser As Boolean = False)
        Try
            Dim monTread As New System.Threading.Thread(AddressOf GenererDossierMails)
            monTread.Start(_Synchroniser)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "GenererDossier", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False, and adds nothing, when no existing node has the row's IdParent as its tag
    ''' string. Otherwise it appends a node tagged with IdClassement, using images 6 and 7, and
    ''' returns True.
    ''' </summary>
    Private Function AjouterDossierMessage(ByVal _Dossier As dst_Messages.MESSAGE_CLASSEMENTRow) As Boolean
        Try
            Dim _ResultatOK As Boolean = False
            Dim monDossierPere As DevExpress.XtraTreeList.Nodes.TreeListNode = RechercherDossierParTag(CStr(_Dossier.IdParent), Nothing)

            If Not IsNothing(monDossierPere) Then
                Dim NewDossier As New DevExpress.XtraTreeList.Nodes.TreeListNode
                NewDossier.Tag = _Dossier.IdClassement

                ' The check state is restored from m_lst_Dossier_Check only when the tree shows
                ' check boxes; otherwise the new node keeps its default state.
                If m_Checked_Arbre Then
                    NewDossier.Checked = m_lst_Dossier_Check.Contains(_Dossier.IdClassement)
                End If

                NewDossier = GererTree(tMode_GererDossiers.Ajouter, NewDossier, monDossierPere, _Dossier.Libelle, 6, 7)
                _ResultatOK = True
            End If
            Return _ResultatOK
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AjouterDossierMessage", MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <param name="_NiveauModif">Niveau a modifier pour les fils</param>
    Public Sub ChangerTag(ByVal _NoeudPere As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal _NiveauModif As Integer, ByVal str_Old As String, ByVal str_New As String)
        Try
            Dim monLibelle As List(Of String) = (_NoeudPere.Tag.ToString.Split(m_Messages.ConnexionIMAP.SeparatorChar)).ToList
            monLibelle.Item(_NiveauModif) = monLibelle.Item(_NiveauModif).Replace(str_Old, str_New)
            _NoeudPere.Tag = String.Join(m_Messages.ConnexionIMAP.SeparatorChar, monLibelle.ToArray)

            If _NoeudPere.Nodes.Count > 0 Then
                For Each Node As DevExpress.XtraTreeList.Nodes.TreeListNode In _NoeudPere.Nodes
                    ChangerTag(Node, _NiveauModif, str_Old, str_New)
                Next
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "ChangerTag", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Lists every mailbox on the IMAP server (reference "" and pattern "*") and looks up the tree
    ''' node whose tag matches each mailbox name.
    ''' </summary>
    Private Sub Rechercher_MailsNonLus()
        Try
            Dim ListerMailBox As Chilkat.Mailboxes = m_Messages.ConnexionIMAP.ListMailboxes("", "*")
            Dim MailBoxList As New List(Of String)
            For i As Integer = 0 To ListerMailBox.Count - 1
                MailBoxList.Add(ListerMailBox.GetName(i))
            Next

            For Each MaBoite In MailBoxList
                RechercherDossierParTag(MaBoite, Nothing)
            Next

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Rechercher_MailsNonLus", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Recursively copies a node's Tag, first-column text and image indexes under _NoeudParent.
    ''' Check state is not copied. Each child is appended under the node that GererTree returns, not
    ''' under the New node built here.
    ''' </summary>
    Public Sub DupliquerNoeud(ByVal _NoeudOrigine As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal _NoeudParent As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            Dim NewNoeud As New DevExpress.XtraTreeList.Nodes.TreeListNode
            NewNoeud.Tag = _NoeudOrigine.Tag
            NewNoeud = GererTree(tMode_GererDossiers.Ajouter, NewNoeud, _NoeudParent, _NoeudOrigine.GetDisplayText(0).ToString, _NoeudOrigine.ImageIndex, _NoeudOrigine.SelectImageIndex)

            For Each monNoeud As DevExpress.XtraTreeList.Nodes.TreeListNode In _NoeudOrigine.Nodes
                DupliquerNoeud(monNoeud, NewNoeud)
            Next
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "DupliquerNoeud", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes a folder subtree bottom-up: children first, then the node itself. Tag -1 stands for
    ''' INBOX, and any other Tag is used as the mailbox name. When _Supprimer is False, messages are
    ''' first copied to the mailbox named by _Corbeille.Tag, so _Corbeille must then be given. A
    ''' failed child stays in the tree, and deletion of its parent is still attempted.
    ''' </summary>
    Public Sub SupprimerLesMessages(ByVal _Noeud As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal _Supprimer As Boolean, Optional ByVal _Corbeille As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing)
        Try
            If _Noeud.Nodes.Count > 0 Then
                ' Children are copied into a list first because the recursive calls remove nodes
                ' from _Noeud.Nodes, which cannot be changed while it is being enumerated.
                Dim monListeNode As New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
                For Each monNoeud As Object In _Noeud.Nodes
                    monListeNode.Add(monNoeud)
                Next

                For Each monNoeud As DevExpress.XtraTreeList.Nodes.TreeListNode In monListeNode
                    SupprimerLesMessages(monNoeud, _Supprimer, _Corbeille)
                Next

            End If

            Dim Replacemt As String = ""

            If IsNumeric(_Noeud.Tag) AndAlso CInt(_Noeud.Tag) = -1 Then
                Replacemt = "INBOX"
            Else
                Replacemt = _Noeud.Tag.ToString
            End If

            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Exchange
                    Try
                        ' For Exchange, the server-side deletion runs on its own thread. The node
                        ' is removed at once without waiting for it, and any exception here is
                        ' ignored.
                        Dim MonTread As New System.Threading.Thread(Sub() Me.SupprimerMessageDossier(Replacemt))
                        MonTread.Start()
                        _Noeud.Remove()
                    Catch ex As Exception
                    End Try

                Case Else
                    ' For IMAP, each step must succeed before the next runs: select the mailbox,
                    ' fetch all UIDs, flag them Deleted, expunge, then delete the mailbox. The
                    ' first failing step shows LastErrorText and leaves the node in the tree.
                    If Me.m_Messages.ConnexionIMAP.SelectMailbox(Replacemt) Then
                        Dim monMessageSet As Chilkat.MessageSet = m_Messages.ConnexionIMAP.GetAllUids
                        If Not IsNothing(monMessageSet) Then
                            If monMessageSet.Count > 0 Then
                                If _Supprimer Then
                                    If m_Messages.ConnexionIMAP.SetFlags(monMessageSet, "Deleted", 1) Then
                                        If m_Messages.ConnexionIMAP.ExpungeAndClose() Then
                                            If m_Messages.ConnexionIMAP.DeleteMailbox(Replacemt) Then
                                                ' Removal goes through ParentNode, so this path
                                                ' needs the node to have a parent; a top-level node
                                                ' throws here, and the outer handler reports the
                                                ' error.
                                                _Noeud.ParentNode.Nodes(_Noeud.ParentNode.Nodes.IndexOf(_Noeud)).Remove()
                                            Else
                                                DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer le dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            End If
                                        Else
                                            DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer les messages du dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If
                                    Else
                                        DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer les messages dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End If

                                Else
                                    If Me.m_Messages.ConnexionIMAP.CopyMultiple(monMessageSet, _Corbeille.Tag.ToString) Then
                                        If m_Messages.ConnexionIMAP.SetFlags(monMessageSet, "Deleted", 1) Then
                                            If m_Messages.ConnexionIMAP.ExpungeAndClose() Then
                                                If m_Messages.ConnexionIMAP.DeleteMailbox(Replacemt) Then
                                                    _Noeud.ParentNode.Nodes(_Noeud.ParentNode.Nodes.IndexOf(_Noeud)).Remove()
                                                Else
                                                    DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer le dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                End If
                                            Else
                                                DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer les messages du dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            End If
                                        Else
                                            DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer les messages dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If
                                    Else
                                        DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer le dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End If
                                End If
                            Else
                                ' An empty mailbox is deleted directly, without flagging or
                                ' copying anything.
                                If Me.m_Messages.ConnexionIMAP.DeleteMailbox(Replacemt) Then
                                    _Noeud.ParentNode.Nodes(_Noeud.ParentNode.Nodes.IndexOf(_Noeud)).Remove()
                                Else
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer le dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer le dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de supprimer le dossier " & Replacemt & vbCrLf & Me.m_Messages.ConnexionIMAP.LastErrorText, "Suppression impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "SupprimerLesMessages", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Collects mailbox names for a node and all its descendants in post-order, children before
    ''' their parent. For example, a node tagged -1 with one child tagged "INBOX/A" gives
    ''' ["INBOX/A", "INBOX"]. A failure inside a child's call returns an empty list for that child
    ''' only, so its subtree is dropped while the rest is still collected.
    ''' </summary>
    Public Function ListerTousLesTagsFils(ByVal _NoeudPere As DevExpress.XtraTreeList.Nodes.TreeListNode) As List(Of String)
        Try
            Dim monListeRetour As New List(Of String)
            If _NoeudPere.Nodes.Count > 0 Then
                For Each MonDossier As DevExpress.XtraTreeList.Nodes.TreeListNode In _NoeudPere.Nodes
                    monListeRetour.AddRange(ListerTousLesTagsFils(MonDossier))
                Next
            End If

            If IsNumeric(_NoeudPere.Tag) AndAlso CInt(_NoeudPere.Tag) = -1 Then
                monListeRetour.Add("INBOX")
            Else
                monListeRetour.Add(_NoeudPere.Tag.ToString)
            End If

            Return monListeRetour
        Catch ex As Exception
            Return New List(Of String)
        End Try
    End Function
    ''' <summary>
    ''' Collects numeric tags in post-order, like ListerTousLesTagsFils. For example, node 10 with
    ''' children 11 and 12 gives [11, 12, 10]. A non-numeric tag makes CInt throw, so that node's
    ''' call returns an empty list and its whole subtree is left out of its parent's result.
    ''' </summary>
    Public Function ListerTousLesSousDossiers(ByVal _NoeudPere As DevExpress.XtraTreeList.Nodes.TreeListNode) As List(Of Integer)
        Try
            Dim monListeRetour As New List(Of Integer)
            If _NoeudPere.Nodes.Count > 0 Then
                For Each MonDossier As DevExpress.XtraTreeList.Nodes.TreeListNode In _NoeudPere.Nodes
                    monListeRetour.AddRange(ListerTousLesSousDossiers(MonDossier))
                Next
            End If
            monListeRetour.Add(CInt(_NoeudPere.Tag))

            Return monListeRetour
        Catch ex As Exception
            Return New List(Of Integer)
        End Try
    End Function
#End Region

End Class
