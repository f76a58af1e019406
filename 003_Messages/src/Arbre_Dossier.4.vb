' Manages the mailbox folder tree: dropping messages or folders onto a node, keyboard shortcuts to
' delete or reorder folders, and confirming the popup that creates a folder. Each action branches
' on m_Messages.Connexion_Valnenia.Utilisateur.TypeMail (IMAP, Exchange or POP). A node's Tag
' carries its folder identity: a numeric -1 marks the top node, IMAP tags are full paths joined by
' the server's separator char, and Exchange drag checks treat tags as "\"-joined paths. Folder
' moves and Exchange folder creation run on worker threads. Message drops go through
' g_Liste_Message.Deplacer. ChangerTagNoeud rewrites the tags of all descendants after a path
' change.
Imports System.Threading
Imports Microsoft.Exchange.WebServices.Data
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors

Partial Public Class Arbre_Dossier
    Inherits System.Windows.Forms.UserControl

#Region "Variables Ihm"

#End Region

#Region "Drag and Drop"

    ''' <summary>
    ''' Hit-tests the drop point, then lets the type of the dragged data pick the work: a typed
    ''' message list is handed to g_Liste_Message.Deplacer, and a dragged TreeListNode starts a
    ''' folder move once the self-nesting and duplicate-name checks pass.
    ''' </summary>
    Private Sub monTree_DossierBAL_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles monTree_DossierBAL.DragDrop
        Try
            ' e.X and e.Y are screen coordinates, so they must be converted to client coordinates
            ' before CalcHitInfo can find the node under the cursor.
            Dim pt As System.Drawing.Point = monTree_DossierBAL.PointToClient(New Point(e.X, e.Y))
            Dim TreeNoeud As TreeListNode = monTree_DossierBAL.CalcHitInfo(pt).Node

            ' A drop on empty space below the nodes does nothing.
            If (TreeNoeud Is Nothing) Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If

            ' The message list type must match the mail type exactly. For example, a List(Of
            ' MyMessage) dropped while in IMAP mode matches neither IMAP test and is ignored.
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail

              ' ******************************
              ' Cas du type de messagerie IMAP
              ' ******************************
                Case cls_Utilisateur.TtypeMail.Imap
                    ' The data format is the exact generic list type, so the drag source must have
                    ' stored a List(Of MyMessage_Imap) for this branch to run.
                    If (e.Data.GetDataPresent(GetType(List(Of MyMessage_Imap)))) Then
                        Dim TabMessages As List(Of MyMessage_Imap) = CType(e.Data.GetData(GetType(List(Of MyMessage_Imap))), List(Of MyMessage_Imap))

                        ' An empty list is ignored, so Deplacer is never called with nothing to
                        ' move.
                        If (TabMessages.Count > 0) Then
                            g_Liste_Message.Deplacer(TabMessages, TreeNoeud)
                        End If

                    ElseIf (e.Data.GetDataPresent(GetType(TreeListNode))) Then
                        ' on recupère le noeud selectionné
                        Dim TreeNoeudSelect As TreeListNode = CType(e.Data.GetData(GetType(TreeListNode)), TreeListNode)

                        If (TreeNoeudSelect IsNot Nothing) Then
                            Dim NumDossier As String = ""

                            ' IsNumeric is tested before CInt so that path tags are never cast. A
                            ' -1 tag is looked up as "INBOX"; any other tag is used as is.
                            If (IsNumeric(TreeNoeud.Tag) = True AndAlso CInt(TreeNoeud.Tag) = -1) Then
                                NumDossier = "INBOX"
                            Else
                                NumDossier = TreeNoeud.Tag.ToString
                            End If

                            ' The destination is looked up by tag rather than taken from the hit
                            ' node. If no node is found, the later use of .Nodes throws, and the
                            ' outer Catch reports it.
                            Dim TreeNoeudDestination As TreeListNode = RechercherDossierParTag(NumDossier, Nothing)

                            ' on liste tout les tag fils
                            Dim lstTags As List(Of String) = ListerTousLesTagsFils(TreeNoeudSelect)

                            ' si le dossier selectionné est le dossier de depart
                            Dim DeplacementOk As Boolean = True

                            ' The destination's tag is searched among the tags gathered from the
                            ' dragged node. For example, dragging "Archives" onto one of its own
                            ' subfolders is refused. Both checks still run, so the user can see
                            ' two messages for one drop.
                            If (lstTags.Count > 0 AndAlso lstTags.Contains(NumDossier)) Then
                                XtraMessageBox.Show("Un dossier ne peut pas être déplacé sur lui même ou dans l'un de ses sous-dossiers.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                DeplacementOk = False
                            End If

                            ' on vérifie qu'il n'existe pas un dossier en destination contenant le meme nom

                            Dim NbElements As TreeListNodes = TreeNoeudDestination.Nodes

                            Dim NomTagSource As String = ""

                            ' Only the last path segment of the source is kept, because the folder
                            ' keeps its own name under its new parent. With separator "/",
                            ' "Archives/Clients" gives "Clients".
                            If (IsNumeric(TreeNoeudSelect.Tag) = True AndAlso CInt(TreeNoeudSelect.Tag) = -1) Then
                                NomTagSource = "INBOX"
                            Else
                                NomTagSource = TreeNoeudSelect.Tag.ToString.Split(m_Messages.ConnexionIMAP.SeparatorChar).Last
                            End If

                            Dim NomTagComplet As String = ""

                            ' A -1 destination gives an empty prefix, so the source lands at the
                            ' top level under its bare name.
                            If (IsNumeric(TreeNoeudDestination.Tag) = True AndAlso CInt(TreeNoeudDestination.Tag) = -1) Then
                                NomTagComplet = ""
                            Else
                                NomTagComplet = CType(TreeNoeudDestination.Tag, String)
                            End If

                            ' Builds the path the folder would have after the move. With
                            ' destination "Projets", source "Archives/Clients" and separator "/",
                            ' the result is "Projets/Clients".
                            If (NomTagComplet = "") Then
                                NomTagComplet = NomTagSource
                            Else
                                NomTagComplet = NomTagComplet & m_Messages.ConnexionIMAP.SeparatorChar & NomTagSource
                            End If

                            ' Only the destination's direct children are compared, and the
                            ' String.Equals match is case-sensitive.
                            For Each MonElement As TreeListNode In NbElements
                                If (MonElement.Tag.ToString.Equals(NomTagComplet)) Then
                                    XtraMessageBox.Show("Il existe déjà un dossier portant le même nom de dossier dans le dossier de destination." & vbNewLine & vbNewLine & "Vous devez renommer le dossier d'origine ou le dossier de destination avant de pouvoir effectuer le déplacement.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    DeplacementOk = False
                                    Exit For
                                End If
                            Next

                            ' The move runs on a new thread so the UI is not blocked. MoveFolder
                            ' receives one object: a list holding the source node first and the
                            ' destination node second.
                            If (DeplacementOk = True) Then
                                ' Déplacement en asynchrone
                                Dim TheadRenommer As New Thread(New ParameterizedThreadStart(AddressOf MoveFolder))
                                Dim lst As New List(Of TreeListNode)
                                lst.Add(TreeNoeudSelect)
                                lst.Add(TreeNoeudDestination)

                                TheadRenommer.Start(lst)
                            End If
                        End If
                    End If

              ' ********************************
              ' Cas du type de messagerie Exchange
              ' ********************************
                Case cls_Utilisateur.TtypeMail.Exchange
                    ' The Exchange branch repeats the IMAP logic, but with "\" hard-coded as the
                    ' path separator and MoveFolderExchange as the worker.
                    If (e.Data.GetDataPresent(GetType(List(Of MyMessage_Exchange)))) Then
                        Dim TabMessages As List(Of MyMessage_Exchange) = CType(e.Data.GetData(GetType(List(Of MyMessage_Exchange))), List(Of MyMessage_Exchange))

                        If (TabMessages.Count > 0) Then
                            g_Liste_Message.Deplacer(TabMessages, TreeNoeud)
                        End If

                    ElseIf (e.Data.GetDataPresent(GetType(TreeListNode))) Then
                        ' on recupère le noeud selectionné
                        Dim TreeNoeudSelect As TreeListNode = CType(e.Data.GetData(GetType(TreeListNode)), TreeListNode)

                        If (TreeNoeudSelect IsNot Nothing) Then
                            Dim NumDossier As String = ""

                            If (IsNumeric(TreeNoeud.Tag) = True AndAlso CInt(TreeNoeud.Tag) = -1) Then
                                NumDossier = "INBOX"
                            Else
                                NumDossier = TreeNoeud.Tag.ToString
                            End If

                            Dim TreeNoeudDestination As TreeListNode = RechercherDossierParTag(NumDossier, Nothing)

                            ' on liste tout les tag fils
                            Dim lstTags As List(Of String) = ListerTousLesTagsFils(TreeNoeudSelect)

                            ' si le dossier selectionné est le dossier de depart
                            Dim DeplacementOk As Boolean = True

                            If (lstTags.Count > 0 AndAlso lstTags.Contains(NumDossier)) Then
                                XtraMessageBox.Show("Un dossier ne peut pas être déplacé sur lui même ou dans l'un de ses sous-dossiers.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                DeplacementOk = False
                            End If

                            ' on vérifie qu'il n'existe pas un dossier en destination contenant le meme nom

                            Dim NbElements As TreeListNodes = TreeNoeudDestination.Nodes

                            Dim NomTagSource As String = ""

                            If (IsNumeric(TreeNoeudSelect.Tag) = True AndAlso CInt(TreeNoeudSelect.Tag) = -1) Then
                                NomTagSource = "INBOX"
                            Else
                                ' "\" is the segment separator for Exchange tags, so
                                ' "Inbox\Clients" gives "Clients".
                                NomTagSource = TreeNoeudSelect.Tag.ToString.Split("\"c).Last
                            End If

                            Dim NomTagComplet As String = ""

                            If (IsNumeric(TreeNoeudDestination.Tag) = True AndAlso CInt(TreeNoeudDestination.Tag) = -1) Then
                                NomTagComplet = ""
                            Else
                                NomTagComplet = CType(TreeNoeudDestination.Tag, String)
                            End If

                            If (NomTagComplet = "") Then
                                NomTagComplet = NomTagSource
                            Else
                                ' With destination "Inbox" and source name "Clients", the
                                ' candidate becomes "Inbox\Clients".
                                NomTagComplet = NomTagComplet & "\" & NomTagSource
                            End If

                            For Each MonElement As TreeListNode In NbElements
                                If (MonElement.Tag.ToString.Equals(NomTagComplet)) Then
                                    XtraMessageBox.Show("Il existe déjà un dossier portant le même nom de dossier dans le dossier de destination." & vbNewLine & vbNewLine & "Vous devez renommer le dossier d'origine ou le dossier de destination avant de pouvoir effectuer le déplacement.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    DeplacementOk = False
                                    Exit For
                                End If
                            Next

                            If (DeplacementOk = True) Then
                                ' Déplacement en asynchrone
                                Dim TheadRenommer As New Thread(New ParameterizedThreadStart(AddressOf MoveFolderExchange))
                                Dim lst As New List(Of TreeListNode)
                                lst.Add(TreeNoeudSelect)
                                lst.Add(TreeNoeudDestination)

                                TheadRenommer.Start(lst)
                            End If
                        End If
                    End If


              ' ******************************
              ' Cas du type de messagerie POP
              ' ******************************
                Case cls_Utilisateur.TtypeMail.Pop
                    ' POP accepts only dropped message lists; a dragged folder node does nothing
                    ' here.
                    If (e.Data.GetDataPresent(GetType(List(Of MyMessage)))) Then
                        Dim TabMessages As List(Of MyMessage) = CType(e.Data.GetData(GetType(List(Of MyMessage))), List(Of MyMessage))

                        If (TabMessages.Count > 0) Then
                            ' on veut déplacer des messages
                            g_Liste_Message.Deplacer(TabMessages, TreeNoeud)
                        End If
                    End If


            End Select

        Catch ex As Exception
            ' Any failure in the handler ends up here, including a destination lookup that found
            ' no node.
            MessageErreur(ex.Message, MSG_TITLE, System.Reflection.MethodInfo.GetCurrentMethod.Name, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Evenements"

    ''' <summary>
    ''' Delete starts folder deletion through the same handler as the menu, with Nothing as sender
    ''' and arguments. Exceptions are silently ignored.
    ''' </summary>
    Private Sub monTree_DossierBAL_KeyDown(sender As Object, e As KeyEventArgs) Handles monTree_DossierBAL.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Lancement de la procédure de suppression du dossier
                MessageClassement_SupprimerDossier(Nothing, Nothing)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub monTree_DossierBAL_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles monTree_DossierBAL.KeyUp
        Try
            ' Ctrl+Down moves the focused folder down only when PeutMonterOuDescendre(node, False)
            ' allows it. The check sits in a nested If, so it never runs when no node has focus.
            If e.KeyCode = Keys.Down And e.Control = True And monTree_DossierBAL.FocusedNode IsNot Nothing Then
                If PeutMonterOuDescendre(monTree_DossierBAL.FocusedNode, False) Then
                    ' On le fait descendre
                    btn_MenuClassementMessage_Descendre_ItemClick(Nothing, Nothing)
                End If

            ElseIf e.KeyCode = Keys.Up And e.Control = True And monTree_DossierBAL.FocusedNode IsNot Nothing AndAlso PeutMonterOuDescendre(monTree_DossierBAL.FocusedNode, True) Then
                ' On le fait monter
                btn_MenuClassementMessage_Monter_ItemClick(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Fenetre Popup"

    ''' <summary>
    ''' The popup's Tag selects the action: "nouveau" creates a folder under NoeudSelection, or
    ''' under the focused node when NoeudSelection is Nothing. "renommer" does nothing here.
    ''' </summary>
    Private Sub NouveauDossier_Valider(sender As Object, e As EventArgs) Handles btn_NouveauDossier_Valider.Click
        Try
            ' The popup's Tag must be set before this runs; a Nothing tag throws, and the empty
            ' Catch swallows the error.
            Dim MaAction As String = Popup_AjouterDossier.Tag.ToString()

            Select Case MaAction
                Case "nouveau"
                    Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                      ' ****************************************
                      ' Cas du type de messagerie IMAP
                      ' ****************************************
                        Case cls_Utilisateur.TtypeMail.Imap
                            Dim cnxImap As Chilkat.Imap = m_Messages.ConnexionIMAP
                            Dim TreeNoeud As TreeListNode = Nothing
                            If (NoeudSelection IsNot Nothing) Then
                                TreeNoeud = NoeudSelection
                            Else
                                TreeNoeud = monTree_DossierBAL.FocusedNode
                            End If

                            ' Nom du dossier complet
                            Dim NomDossier As String = ""
                            ' Under the -1 top node the mailbox name is just the typed text.
                            ' Otherwise the parent path and the separator come first: parent
                            ' "Projets", separator "/" and text "Clients" give "Projets/Clients".
                            If (IsNumeric(TreeNoeud.Tag) = True AndAlso CInt(TreeNoeud.Tag) = -1) Then
                                NomDossier = txt_Popup_NouveauDossier.Text
                            Else
                                NomDossier = TreeNoeud.Tag.ToString & cnxImap.SeparatorChar & txt_Popup_NouveauDossier.Text
                            End If

                            ' Vérification que le nouveau nom n'existe pas déjà
                            Dim ExisteDeja As Boolean = False

                            ' The candidate path is compared with each direct child's Tag. The
                            ' loop does not stop early, so it scans every child.
                            For Each MonElement As TreeListNode In TreeNoeud.Nodes
                                If MonElement.Tag.Equals(NomDossier) Then
                                    ExisteDeja = True
                                End If
                            Next

                            ' The popup closes whether or not the name is accepted, so the user
                            ' must reopen it to try again.
                            Popup_AjouterDossier.HidePopup()

                            If (ExisteDeja = True) Then
                                ' Le dossier existe déjà
                                XtraMessageBox.Show("Le nom de dossier existe déjà. Veuillez en saisir un nouveau.", "Créer dossier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If

                            ' Création du dossier
                            If (cnxImap.CreateMailbox(NomDossier) = True) Then
                                Dim TreeNode As New TreeListNode()
                                TreeNode.Tag = NomDossier

                                TreeNode = GererTree(tMode_GererDossiers.Ajouter, TreeNode, TreeNoeud, txt_Popup_NouveauDossier.Text, 6, 7)
                            Else
                                XtraMessageBox.Show("Impossible de créer le dossier." & vbNewLine & vbNewLine & cnxImap.LastErrorText, "Créer dossier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If

                      ' ****************************************
                      ' Cas du type de messagerie Exchange
                      ' ****************************************
                        Case cls_Utilisateur.TtypeMail.Exchange
                            Dim cnxExchange As ExchangeService = m_Messages.ConnexionExchange
                            Dim TreeNoeud As TreeListNode = Nothing
                            If (NoeudSelection IsNot Nothing) Then
                                TreeNoeud = NoeudSelection
                            Else
                                TreeNoeud = monTree_DossierBAL.FocusedNode
                            End If

                            ' Nom du dossier complet
                            Dim NomDossier As String = ""
                            ' Exchange folders are named by the typed text alone; no parent path
                            ' is prepended.
                            NomDossier = txt_Popup_NouveauDossier.Text

                            ' Vérification que le nouveau nom n'existe pas déjà
                            Dim ExisteDeja As Boolean = False

                            For Each MonElement As TreeListNode In TreeNoeud.Nodes
                                If MonElement.Tag.Equals(NomDossier) Then
                                    ExisteDeja = True
                                End If
                            Next

                            Popup_AjouterDossier.HidePopup()

                            If (ExisteDeja = True) Then
                                ' Le dossier existe déjà
                                XtraMessageBox.Show("Le nom de dossier existe déjà. Veuillez en saisir un nouveau.", "Créer dossier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If

                            ' Création du dossier
                            Try
                                ' The folder is saved under the selected node's folder (its tag is
                                ' the folder id), and its node is added under that node.
                                Dim MonNewDossier As New Folder(m_Messages.ConnexionExchange)
                                ' The folder is created in memory against ConnexionExchange and
                                ' exists on the server only once Save succeeds.
                                MonNewDossier.DisplayName = NomDossier

                                ' Save runs on its own thread, so its failure is shown from there.
                                Dim TheadRenommer As New Thread(Sub()
                                                                    Try
                                                                        ' The node's tag comes from MonNewDossier.Id, which
                                                                        ' is read only after Save, so the tree node cannot
                                                                        ' be created before the save.
                                                                        MonNewDossier.Save(New FolderId(TreeNoeud.Tag.ToString))
                                                                        Dim TreeNode As New TreeListNode()
                                                                        TreeNode.Tag = MonNewDossier.Id.ToString
                                                                        GererTree(tMode_GererDossiers.Ajouter, TreeNode, TreeNoeud, NomDossier, 6, 7)
                                                                    Catch ex As Exception
                                                                        ' The message box is raised through Invoke so that
                                                                        ' it runs on the control's UI thread rather than the
                                                                        ' worker.
                                                                        monTree_DossierBAL.Invoke(Sub() XtraMessageBox.Show("Impossible de créer le dossier." & vbNewLine & vbNewLine & ex.Message, "Créer dossier", MessageBoxButtons.OK, MessageBoxIcon.Error))
                                                                    End Try
                                                                End Sub)

                                TheadRenommer.Start()

                            Catch ex As Exception
                                ' This only catches failures while building the folder or starting
                                ' the thread; errors inside the thread are reported by its own
                                ' Catch.
                                XtraMessageBox.Show("Impossible de créer le dossier." & vbNewLine & vbNewLine & ex.Message, "Créer dossier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try

                      ' ****************************************
                      ' Cas du type de messagerie POP
                      ' ****************************************
                        Case cls_Utilisateur.TtypeMail.Pop
                            ' The POP branch does nothing, and leaves the popup open, when there
                            ' is neither a selected nor a focused node.
                            Dim TreeNoeud As TreeListNode = Nothing
                            If (NoeudSelection IsNot Nothing) Then
                                TreeNoeud = NoeudSelection
                            Else
                                TreeNoeud = monTree_DossierBAL.FocusedNode
                            End If

                            Dim NewTexte As String = txt_Popup_NouveauDossier.Text

                            If TreeNoeud IsNot Nothing Then
                                Dim NumParent As Integer = -1

                                ' A numeric parent tag becomes the parent number. Any other tag,
                                ' or Nothing, leaves -1.
                                If (TreeNoeud.Tag IsNot Nothing AndAlso IsNumeric(TreeNoeud.Tag)) Then
                                    NumParent = CInt(TreeNoeud.Tag)
                                End If

                                ' Déterminer si le nouveau nom de dossier est systématiquement unique 
                                Dim DossierExiste As Boolean = False
                                For Each MonNoeud As TreeListNode In TreeNoeud.Nodes
                                    ' POP duplicates are detected by the visible text in column 0,
                                    ' not by tags, and the match is case-sensitive.
                                    If MonNoeud.GetDisplayText(0).Equals(NewTexte) Then
                                        DossierExiste = True
                                        Exit For
                                    End If
                                Next

                                Popup_AjouterDossier.HidePopup()

                                If (DossierExiste = True) Then
                                    XtraMessageBox.Show("Le nom de dossier existe déjà. Veuillez en saisir un nouveau.", "Créer dossier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Else
                                    ' Créer et ajouter dans la BDD le nouveau dossier 
                                    Message_CreerNouveauDossier(txt_Popup_NouveauDossier.Text, NumParent)
                                    SauvegarderOrdre(TreeNoeud)
                                End If
                            End If

                    End Select

                Case "renommer"

            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Walks depth-first through every descendant of noeudpere, but leaves noeudpere's own tag
    ''' unchanged. A child whose Tag is Nothing throws at ToString, which stops the walk and reports
    ''' the error.
    ''' </summary>
    Private Sub ChangerTagNoeud(noeudpere As TreeListNode, AncienChemin As String, NouveauChemin As String)
        Try
            For Each noeudfils As TreeListNode In noeudpere.Nodes

                ' Every occurrence of the old path, whatever its case, is replaced and the rest of
                ' the tag keeps its case. Old "Archives/Clients" and new "Projets/Clients" turn
                ' "Archives/Clients/Old" into "Projets/Clients/Old".
                noeudfils.Tag = System.Text.RegularExpressions.Regex.Replace(noeudfils.Tag.ToString, System.Text.RegularExpressions.Regex.Escape(AncienChemin), NouveauChemin.Replace("$", "$$"), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                ' The recursion starts after the child's tag is updated, so deeper levels use the
                ' same old and new paths, applied to their own tags.
                ChangerTagNoeud(noeudfils, AncienChemin, NouveauChemin)
            Next

        Catch ex As Exception
            MessageErreur(ex.Message, "Fenêtre Générale", "ChangerTagNoeud", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Cancel only hides the popup; the typed text and the popup's Tag stay as they were.
    ''' </summary>
    Private Sub NouveauDossier_Annuler(sender As Object, e As EventArgs) Handles btn_NouveauDossier_Annuler.Click
        Popup_AjouterDossier.HidePopup()
    End Sub

    Private Sub AffaireArchive_AjouterDossier(TreeCourant As Crownwood.DotNetMagic.Controls.TreeControl)

    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only if it is attached with AddHandler. Enter
    ''' confirms the popup as if the validate button had been clicked.
    ''' </summary>
    Private Sub PressEnter(sender As Object, e As KeyEventArgs)
        If e.KeyValue = Keys.Enter Then
            NouveauDossier_Valider(Nothing, Nothing)
        End If
    End Sub

#End Region

End Class
