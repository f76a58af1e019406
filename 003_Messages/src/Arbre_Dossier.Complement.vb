Imports DevExpress.XtraTreeList.Nodes

''' <summary>
''' The folder tree's searches, unread counts and folder operations that the other pieces of
''' Arbre_Dossier call: folders are found by tag (the IdClassement of a POP folder, the mailbox
''' path of an IMAP or Exchange folder) or by name; unread counts show after the folder's name.
''' </summary>
Partial Public Class Arbre_Dossier

#Region "Recherche"
    ''' <summary>The folder whose tag is _Tag, under _NoeudPere (the whole tree when Nothing); "INBOX" names the inbox (tag -1) of an IMAP or Exchange tree.</summary>
    Public Function RechercherDossierParTag(ByVal _Tag As String, ByVal _NoeudPere As TreeListNode) As TreeListNode
        Try
            Dim Noeuds As TreeListNodes = If(_NoeudPere Is Nothing, monTree_DossierBAL.Nodes, _NoeudPere.Nodes)
            For Each Noeud As TreeListNode In Noeuds
                ' Checks each node before its subtree, so the first match in that walk wins. The
                ' node tagged -1 compares as "INBOX" only when "INBOX" is asked for, so a search
                ' for "-1" still finds it by its own tag. Nodes with no tag are never matched, but
                ' their children are still searched. Case is ignored.
                If Noeud.Tag IsNot Nothing AndAlso String.Equals(If(Noeud.Tag.ToString = "-1" AndAlso _Tag = "INBOX", "INBOX", Noeud.Tag.ToString), _Tag, StringComparison.OrdinalIgnoreCase) Then Return Noeud
                ' Goes down into this node's subtree before trying its next sibling, so a match
                ' deep under an earlier folder is returned before a match at the same level
                ' further on.
                Dim Trouve As TreeListNode = RechercherDossierParTag(_Tag, Noeud)
                If Trouve IsNot Nothing Then Return Trouve
            Next
            Return Nothing
        Catch ex As Exception
            ' An error is shown, then Nothing is returned, the same value as when no folder has
            ' the tag.
            MessageErreur(ex.Message, MSG_TITLE, "RechercherDossierParTag", MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>The folder named _Libelle (or whose tag is _Libelle), under _NoeudPere (the whole tree when Nothing).</summary>
    Public Function RechercheDossierMessage(ByVal _Libelle As String, ByVal _NoeudPere As TreeListNode) As TreeListNode
        Try
            Dim Noeuds As TreeListNodes = If(_NoeudPere Is Nothing, monTree_DossierBAL.Nodes, _NoeudPere.Nodes)
            For Each Noeud As TreeListNode In Noeuds
                ' A folder matches on its name (the display text of column 0) or on its tag,
                ' ignoring case. This lets RafraichirDossier pass either a name or a tag as text.
                ' The first match in the walk wins, so two folders with the same name give the one
                ' met first.
                If String.Equals(Noeud.GetDisplayText(0), _Libelle, StringComparison.OrdinalIgnoreCase) OrElse (Noeud.Tag IsNot Nothing AndAlso String.Equals(Noeud.Tag.ToString, _Libelle, StringComparison.OrdinalIgnoreCase)) Then Return Noeud
                Dim Trouve As TreeListNode = RechercheDossierMessage(_Libelle, Noeud)
                If Trouve IsNot Nothing Then Return Trouve
            Next
            Return Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "RechercheDossierMessage", MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
#End Region

#Region "Non lus"
    ''' <summary>
    ''' Unread counts are keyed by the node object, not by its tag. A node recreated elsewhere, as
    ''' by a move, has no count until it is counted again.
    ''' </summary>
    Private ReadOnly m_NonLus As New Dictionary(Of TreeListNode, Integer)

    ''' <summary>Shows the unread count of the selected folder.</summary>
    Public Sub RafraichirNonLu(ByVal _Mode As Liste_Message.Liste_Message.tModeSelection, ByVal _Nombre As Integer)
        ' The tracked selected node is used first; when it is Nothing, the focused node of the
        ' tree is used instead.
        DefinirNonLu(If(NoeudSelection, monTree_DossierBAL.FocusedNode), _Nombre)
    End Sub

    Private Sub DefinirNonLu(ByVal _Noeud As TreeListNode, ByVal _Nombre As Integer)
        If _Noeud Is Nothing Then Exit Sub
        ' Called off the UI thread, the method runs itself again on the tree's thread through
        ' Invoke and waits for it. There InvokeRequired is False, so the count is stored on the UI
        ' thread.
        If monTree_DossierBAL.InvokeRequired Then
            monTree_DossierBAL.Invoke(Sub() DefinirNonLu(_Noeud, _Nombre))
            Exit Sub
        End If
        ' Adds or replaces this node's count. Invalidate then has the tree repaint, so
        ' AfficherNombreNonLu draws the new count.
        m_NonLus(_Noeud) = _Nombre
        monTree_DossierBAL.Invalidate()
    End Sub

    ''' <summary>Counts again the unread messages of a folder (a node, or a folder's name) and shows them.</summary>
    Public Sub RafraichirDossier(ByVal _Dossier As Object)
        Try
            Dim Noeud As TreeListNode = TryCast(_Dossier, TreeListNode)
            ' A value that is not a node is turned into text and looked up as a folder name or tag
            ' in the whole tree.
            If Noeud Is Nothing AndAlso _Dossier IsNot Nothing Then Noeud = RechercheDossierMessage(_Dossier.ToString, Nothing)
            ' Nothing is counted or stored for a missing folder, a folder with no tag, or when
            ' there is no message list to count with.
            If Noeud Is Nothing OrElse Noeud.Tag Is Nothing OrElse g_Liste_Message Is Nothing Then Exit Sub
            Dim Nombre As Integer
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Imap
                    ' For IMAP, the inbox node's tag -1 becomes the mailbox name "INBOX"; any
                    ' other tag is passed on as the mailbox path.
                    Nombre = g_Liste_Message.Compter_NombreMessage_NonLu_Imap(If(IsNumeric(Noeud.Tag) AndAlso CInt(Noeud.Tag) = -1, "INBOX", Noeud.Tag.ToString), True)
                Case cls_Utilisateur.TtypeMail.Exchange
                    Nombre = g_Liste_Message.Compter_NombreMessage_NonLu_Exchange(Noeud.Tag.ToString, True)
                Case Else
                    ' Outside IMAP and Exchange, a folder's tag is its numeric IdClassement. Any
                    ' other tag leaves the count unchanged.
                    If Not IsNumeric(Noeud.Tag) Then Exit Sub
                    Nombre = g_Liste_Message.Compter_NombreMessage_NonLu(CInt(Noeud.Tag))
            End Select
            DefinirNonLu(Noeud, Nombre)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "RafraichirDossier", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The folder's name is followed by its unread count, when there are unread messages.</summary>
    Private Sub AfficherNombreNonLu(sender As Object, e As DevExpress.XtraTreeList.CustomDrawNodeCellEventArgs) Handles monTree_DossierBAL.CustomDrawNodeCell
        Dim n As Integer
        ' Only a count above 0 is drawn. Absent or zero leaves the plain name. For example,
        ' "Archives" with 3 unread messages draws "Archives (3)". Only the drawn text changes, so
        ' the name read by GetDisplayText(0) stays without the count.
        If m_NonLus.TryGetValue(e.Node, n) AndAlso n > 0 Then e.CellText = e.Node.GetDisplayText(0) & " (" & n & ")"
    End Sub
#End Region

#Region "Creation"
    ''' <summary>Creates a folder of the messages base (POP) under the folder _IdPere.</summary>
    Public Sub Message_CreerNouveauDossier(ByVal _Texte As String, ByVal _IdPere As Integer)
        Try
            ' The parent is looked up by its IdClassement as text. The new folder's Ordre is the
            ' parent's current number of subfolders, which puts it last: with 3 subfolders, it
            ' gets 3. With no parent node, it gets 0.
            Dim Pere As TreeListNode = RechercherDossierParTag(CStr(_IdPere), Nothing)
            Dim Ordre As Integer = If(Pere Is Nothing, 0, Pere.Nodes.Count)
            Dim IdNouveau As Integer
            Using Adaptateur As New dst_MessagesTableAdapters.MESSAGE_CLASSEMENTTableAdapter
                Adaptateur.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                Using Table As New dst_Messages.MESSAGE_CLASSEMENTDataTable
                    Dim Ligne As dst_Messages.MESSAGE_CLASSEMENTRow = Table.NewMESSAGE_CLASSEMENTRow
                    Ligne.Login = m_Messages.Connexion_Valnenia.Utilisateur.Login
                    Ligne.Libelle = _Texte
                    Ligne.IdParent = _IdPere
                    ' An empty account name is stored when the user has no mail address.
                    Ligne.Compte = If(m_Messages.Connexion_Valnenia.Utilisateur.Mail, "")
                    Ligne.Imap = False
                    Ligne.Ordre = Ordre
                    Table.AddMESSAGE_CLASSEMENTRow(Ligne)
                    Adaptateur.Update(Table)
                    ' The id is read from the row after Update has inserted it, so the new node
                    ' gets the key the insert wrote back.
                    IdNouveau = Ligne.IdClassement
                End Using
            End Using
            ' The row is saved even when the parent folder is not in the tree; only the node is
            ' skipped then.
            If Pere IsNot Nothing Then
                Dim Nouveau As New TreeListNode
                Nouveau.Tag = IdNouveau
                GererTree(tMode_GererDossiers.Ajouter, Nouveau, Pere, _Texte, 6, 7)
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Message_CreerNouveauDossier", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Adds the folder of the mailbox _Chemin, which the folder dialog created on the IMAP server, under the folder tagged _Pere.</summary>
    Public Sub Message_CreerNouveauDossierImap(ByVal _Texte As String, ByVal _Chemin As String, ByVal _Pere As String)
        AjouterDossierCree(_Texte, _Chemin, _Pere, "Message_CreerNouveauDossierImap")
    End Sub

    ''' <summary>Adds the Exchange folder _Texte (id _Chemin), which the folder dialog saved on the server, under the folder tagged _Pere.</summary>
    Public Sub Message_CreerNouveauDossierExchange(ByVal _Texte As String, ByVal _Chemin As String, ByVal _Pere As String)
        AjouterDossierCree(_Texte, _Chemin, _Pere, "Message_CreerNouveauDossierExchange")
    End Sub

    ''' <summary>The node (tag _Chemin) of a folder the folder dialog made on the server, under the folder tagged _Pere.</summary>
    Private Sub AjouterDossierCree(ByVal _Texte As String, ByVal _Chemin As String, ByVal _Pere As String, ByVal _Appelant As String)
        Try
            ' The parent is found by tag, an IMAP path or an Exchange id, with "INBOX" naming the
            ' inbox node. Without it, no node is added and no error is shown.
            Dim Pere As TreeListNode = RechercherDossierParTag(_Pere, Nothing)
            If Pere IsNot Nothing Then
                Dim Nouveau As New TreeListNode
                ' The tag is the new folder's path or id, so later searches, counts and renames
                ' find the folder by it.
                Nouveau.Tag = _Chemin
                GererTree(tMode_GererDossiers.Ajouter, Nouveau, Pere, _Texte, 6, 7)
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, _Appelant, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds under _DossierDestination the folder that _Dossier becomes there (same name, tag the
    ''' destination's path followed by the name) and returns it.
    ''' </summary>
    Private Function MESSAGE_CopierDossier(ByVal _Dossier As TreeListNode, ByVal _DossierDestination As TreeListNode) As TreeListNode
        Dim Separateur As String = m_Messages.ConnexionIMAP.SeparatorChar
        ' The folder's own name is the last part of its path, or "INBOX" for the inbox. For
        ' example, with separator "/", source "Projets/Clients" and destination "Archives", Nom is
        ' "Clients" and Chemin is "Archives/Clients". A destination that is the inbox (-1) gives
        ' just "Clients".
        Dim Nom As String = If(IsNumeric(_Dossier.Tag) AndAlso CInt(_Dossier.Tag) = -1, "INBOX", _Dossier.Tag.ToString.Split(CChar(Separateur)).Last)
        Dim Chemin As String = If(IsNumeric(_DossierDestination.Tag) AndAlso CInt(_DossierDestination.Tag) = -1, Nom, _DossierDestination.Tag.ToString & Separateur & Nom)
        Dim Nouveau As New TreeListNode
        Nouveau.Tag = Chemin
        ' The new node keeps the source's name and both of its image indexes.
        Return GererTree(tMode_GererDossiers.Ajouter, Nouveau, _DossierDestination, _Dossier.GetDisplayText(0), _Dossier.ImageIndex, _Dossier.SelectImageIndex)
    End Function
#End Region

#Region "Ordre, renommage et deplacement"
    ''' <summary>Saves the order of the subfolders of _Noeud (the POP folders of the messages base).</summary>
    Private Sub SauvegarderOrdre(ByVal _Noeud As TreeListNode)
        Try
            If _Noeud Is Nothing Then Exit Sub
            Using Commande As New SqlClient.SqlCommand("UPDATE MESSAGE_CLASSEMENT SET Ordre = @Ordre WHERE IdClassement = @IdClassement", m_Messages.Connexion_Valnenia.Messages_Connection)
                ' The connection is opened only when it was closed, and closed in Finally only in
                ' that case, so a caller's open connection stays open.
                Dim Ouverte As Boolean = Commande.Connection.State = ConnectionState.Open
                If Not Ouverte Then Commande.Connection.Open()
                Try
                    Dim Ordre As Integer = 0
                    For Each Fils As TreeListNode In _Noeud.Nodes
                        ' Ordre counts every child, so saved positions match the tree's indexes.
                        ' Only children with a positive numeric tag (message base folders) are
                        ' written. For example, children tagged 12, a path, and 15 save 12 as 0
                        ' and 15 as 2.
                        If Fils.Tag IsNot Nothing AndAlso IsNumeric(Fils.Tag) AndAlso CInt(Fils.Tag) > 0 Then
                            ' One command is reused for all children, so the parameters are
                            ' cleared before each execution.
                            Commande.Parameters.Clear()
                            Commande.Parameters.AddWithValue("@Ordre", Ordre)
                            Commande.Parameters.AddWithValue("@IdClassement", CInt(Fils.Tag))
                            Commande.ExecuteNonQuery()
                        End If
                        Ordre += 1
                    Next
                Finally
                    If Not Ouverte Then Commande.Connection.Close()
                End Try
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "SauvegarderOrdre", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Renames a folder: _Parametres holds its tag, then its new name.</summary>
    Private Sub Renommer_Dossier(ByVal _Parametres As Object)
        Try
            Dim Parametres As List(Of String) = CType(_Parametres, List(Of String))
            Dim Tag As String = Parametres(0)
            Dim NouveauNom As String = Parametres(1)
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Imap
                    Dim Separateur As Char = CChar(m_Messages.ConnexionIMAP.SeparatorChar)
                    ' Only the last part of the path takes the new name. For example,
                    ' "Archives/Clients" renamed "Fournisseurs" becomes "Archives/Fournisseurs".
                    Dim Parties As List(Of String) = Tag.Split(Separateur).ToList
                    Parties(Parties.Count - 1) = NouveauNom
                    Dim NouveauChemin As String = String.Join(Separateur, Parties)
                    ' The message rows and the tree change only when the server accepts the
                    ' rename. On refusal, nothing else happens and no error is shown.
                    If m_Messages.ConnexionIMAP.RenameMailbox(Tag, NouveauChemin) Then
                        ' Messages are tied to their folder by its path in Classement, so this
                        ' login's rows follow the new path.
                        Using Commande As New SqlClient.SqlCommand("UPDATE MESSAGE SET Classement = @Nouveau WHERE Classement = @Ancien AND LoginA = @Login", m_Messages.Connexion_Valnenia.Messages_Connection)
                            Commande.Parameters.AddWithValue("@Nouveau", NouveauChemin)
                            Commande.Parameters.AddWithValue("@Ancien", Tag)
                            Commande.Parameters.AddWithValue("@Login", m_Messages.Connexion_Valnenia.Utilisateur.Login)
                            ExecuterCommande(Commande)
                        End Using
                        Dim Noeud As TreeListNode = RechercherDossierParTag(Tag, Nothing)
                        ' Invoke puts the tag change on the tree's thread. The renamed node and
                        ' the old and new paths are handed to ChangerTagNoeud.
                        If Noeud IsNot Nothing Then monTree_DossierBAL.Invoke(Sub()
                                                                                  Noeud.Tag = NouveauChemin
                                                                                  ChangerTagNoeud(Noeud, Tag, NouveauChemin)
                                                                              End Sub)
                    End If
                Case cls_Utilisateur.TtypeMail.Exchange
                    ' For Exchange, the tag is the folder's id, and only the display name on the
                    ' server is changed here. Neither the tree node nor the message rows are
                    ' touched.
                    Dim Dossier As Microsoft.Exchange.WebServices.Data.Folder = Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, Tag)
                    Dossier.DisplayName = NouveauNom
                    Dossier.Update()
                Case Else
                    ' For the message base, the tag must be a numeric IdClassement; any other tag
                    ' makes CInt throw, and the error is shown.
                    Using Commande As New SqlClient.SqlCommand("UPDATE MESSAGE_CLASSEMENT SET Libelle = @Libelle WHERE IdClassement = @IdClassement", m_Messages.Connexion_Valnenia.Messages_Connection)
                        Commande.Parameters.AddWithValue("@Libelle", NouveauNom)
                        Commande.Parameters.AddWithValue("@IdClassement", CInt(Tag))
                        ExecuterCommande(Commande)
                    End Using
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Renommer_Dossier", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Shared Sub ExecuterCommande(ByVal _Commande As SqlClient.SqlCommand)
        ' Same rule as SauvegarderOrdre: close the connection only when this method opened it.
        Dim Ouverte As Boolean = _Commande.Connection.State = ConnectionState.Open
        If Not Ouverte Then _Commande.Connection.Open()
        Try
            _Commande.ExecuteNonQuery()
        Finally
            If Not Ouverte Then _Commande.Connection.Close()
        End Try
    End Sub

    ''' <summary>Moves an IMAP folder: _Parametres holds the folder's node, then the destination's node.</summary>
    Private Sub MoveFolder(ByVal _Parametres As Object)
        Deplacer_Dossier_Imap(_Parametres)
    End Sub

    ''' <summary>
    ''' Moves an IMAP folder under another: the folder and its subfolders are copied there (messages
    ''' included), then the original mailboxes are deleted.
    ''' </summary>
    Private Sub Deplacer_Dossier_Imap(ByVal _Parametres As Object)
        Try
            ' _Parametres must be a List(Of TreeListNode) holding the source node first and the
            ' destination second; any other object throws and is shown as an error.
            Dim Noeuds As List(Of TreeListNode) = CType(_Parametres, List(Of TreeListNode))
            Dim Source As TreeListNode = Noeuds(0)
            Dim Destination As TreeListNode = Noeuds(1)
            Dim Copie As TreeListNode = Nothing
            ' The copy node is built on the tree's thread. Invoke waits, so Copie is set before
            ' CopierDossier runs.
            monTree_DossierBAL.Invoke(Sub() Copie = MESSAGE_CopierDossier(Source, Destination))
            CopierDossier(Source, Copie)
            Dim Chemins As List(Of String) = ListerTousLesTagsFils(Source)
            Chemins.Add(Source.Tag.ToString)
            ' Mailboxes are deleted longest path first, which puts subfolders before their
            ' parents. For example, "A/B/C", then "A/B", then "A".
            For Each Chemin As String In Chemins.OrderByDescending(Function(c) c.Length)
                m_Messages.ConnexionIMAP.DeleteMailbox(Chemin)
            Next
            ' The source node leaves the tree only after every one of its mailboxes has been
            ' deleted on the server. A failure before then leaves it in place.
            GererTree(tMode_GererDossiers.Supprimer, Source, Nothing)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Deplacer_Dossier_Imap", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Moves an Exchange folder: _Parametres holds the folder's node, then the destination's node.</summary>
    Private Sub MoveFolderExchange(ByVal _Parametres As Object)
        Deplacer_Dossier_Exchange(_Parametres)
    End Sub

    Private Sub Deplacer_Dossier_Exchange(ByVal _Parametres As Object)
        Try
            Dim Noeuds As List(Of TreeListNode) = CType(_Parametres, List(Of TreeListNode))
            Dim Source As TreeListNode = Noeuds(0)
            Dim Destination As TreeListNode = Noeuds(1)
            Dim Dossier As Microsoft.Exchange.WebServices.Data.Folder = Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, Source.Tag.ToString)
            ' A destination tagged -1 is the Exchange inbox (the well-known Inbox folder); any
            ' other destination's tag is used as its folder id.
            Dim IdDestination As Microsoft.Exchange.WebServices.Data.FolderId = If(IsNumeric(Destination.Tag) AndAlso CInt(Destination.Tag) = -1, New Microsoft.Exchange.WebServices.Data.FolderId(Microsoft.Exchange.WebServices.Data.WellKnownFolderName.Inbox), New Microsoft.Exchange.WebServices.Data.FolderId(Destination.Tag.ToString))
            ' Move returns the folder at its new place. Its id becomes the new node's tag, since
            ' Exchange nodes are tagged by id.
            Dossier = Dossier.Move(IdDestination)
            ' The new node is added and the source node removed in one Invoke, both on the tree's
            ' thread.
            monTree_DossierBAL.Invoke(Sub()
                                          Dim Nouveau As New TreeListNode
                                          Nouveau.Tag = Dossier.Id.ToString
                                          GererTree(tMode_GererDossiers.Ajouter, Nouveau, Destination, Source.GetDisplayText(0), Source.ImageIndex, Source.SelectImageIndex)
                                          Source.Remove()
                                      End Sub)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Deplacer_Dossier_Exchange", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Deletes an Exchange folder and the rows of its messages.</summary>
    Public Sub SupprimerMessageDossier(ByVal _Dossier As String)
        Try
            ' HardDelete removes the folder for good on the server. The rows of its messages are
            ' deleted only after that succeeds; if the server call throws, they are kept.
            Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, _Dossier).Delete(Microsoft.Exchange.WebServices.Data.DeleteMode.HardDelete)
            ' Only this login's messages are deleted, matched on Classement equal to the folder's
            ' id.
            Using Commande As New SqlClient.SqlCommand("DELETE FROM MESSAGE WHERE Classement = @Classement AND LoginA = @Login", m_Messages.Connexion_Valnenia.Messages_Connection)
                Commande.Parameters.AddWithValue("@Classement", _Dossier)
                Commande.Parameters.AddWithValue("@Login", m_Messages.Connexion_Valnenia.Utilisateur.Login)
                ExecuterCommande(Commande)
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "SupprimerMessageDossier", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
