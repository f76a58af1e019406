' Handles the folder tree's context-menu actions: moving, renaming, creating, deleting and
' reordering folders, marking everything as read and emptying. Most handlers pick the node the
' same way, preferring NoeudSelection and falling back to the tree's focused node, then branch on
' the user's mail type. IMAP and Exchange moves and renames are handed to a background thread,
' with their inputs packed into a list. POP moves and deletions are written straight to the
' MESSAGE_CLASSEMENT table through a table adapter, then SauvegarderOrdre is called on each parent
' whose children changed. A node's Tag identifies its folder: an integer id for POP, a path string
' for IMAP and Exchange, with -1 and a few other negative tags handled as special cases.
Partial Public Class Arbre_Dossier
    Inherits System.Windows.Forms.UserControl

#Region "Déclarations"

#End Region

#Region "Evènements"
    ''' <summary>
    ''' Opens frm_DeplacerDossier in Deplacer_Dossier mode over this same tree, and wires its three
    ''' new-folder events so that folders created inside the dialog are also built here. Once the
    ''' user confirms, the destination is checked for the current mail type and the move is made.
    ''' IMAP and Exchange moves run on a thread; POP moves update the database inline.
    ''' </summary>
    Private Sub MessageClassement_DeplacerVers(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_MenuClassementMessage_DeplacerVers.ItemClick
        Try

            ' Source node: NoeudSelection when it is set, otherwise whatever node has focus in the
            ' tree.
            Dim objNoeudSelection As DevExpress.XtraTreeList.Nodes.TreeListNode
            objNoeudSelection = Nothing
            If Not NoeudSelection Is Nothing Then
                objNoeudSelection = NoeudSelection
            Else
                objNoeudSelection = Me.monTree_DossierBAL.FocusedNode
            End If

            ' With no node to move, the handler returns without opening the dialog.
            If objNoeudSelection Is Nothing Then
                Exit Sub
            End If

            ' The Using block disposes the dialog at the end. The handlers added just below are
            ' removed again before that happens, whichever branch ran.
            Using mafrm_Deplacement_Dossier = New frm_DeplacerDossier()
                AddHandler mafrm_Deplacement_Dossier.NouveauDossier, AddressOf Message_CreerNouveauDossier
                AddHandler mafrm_Deplacement_Dossier.NouveauDossier_Imap, AddressOf Message_CreerNouveauDossierImap
                AddHandler mafrm_Deplacement_Dossier.NouveauDossier_Exchange, AddressOf Message_CreerNouveauDossierExchange

                mafrm_Deplacement_Dossier.Mode = frm_DeplacerDossier.tModeOuverture.Deplacer_Dossier
                mafrm_Deplacement_Dossier.ConnexionSQL = m_Messages.Connexion_Valnenia
                ' The dialog receives this tree and the SQL connection so that it can list the
                ' same folders the user sees here.
                mafrm_Deplacement_Dossier.Arbre = Me.monTree_DossierBAL

                ' Only the dialog connection set in each case differs before ShowDialog. The POP
                ' case sets none, because POP folders live only in the SQL database.
                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Imap
                        mafrm_Deplacement_Dossier.ConnexionIMAP = m_Messages.ConnexionIMAP
                        If mafrm_Deplacement_Dossier.ShowDialog() = DialogResult.OK Then
                            Dim strCle As String = ""
                            ' The chosen node's tag becomes the lookup key. A numeric tag of -1
                            ' maps to "INBOX"; any other tag is used as text unchanged.
                            If IsNumeric(mafrm_Deplacement_Dossier.DossierSelectionne.Tag) AndAlso CInt(mafrm_Deplacement_Dossier.DossierSelectionne.Tag) = -1 Then
                                strCle = "INBOX"
                            Else
                                strCle = mafrm_Deplacement_Dossier.DossierSelectionne.Tag.ToString
                            End If
                            Dim objDossierDestination As DevExpress.XtraTreeList.Nodes.TreeListNode
                            ' Finds the node in this tree whose tag matches the key. Its child
                            ' nodes are used below for the duplicate-name test.
                            objDossierDestination = RechercherDossierParTag(strCle, Nothing)

                            Dim lstChildDossierOrigine As List(Of String)
                            ' Collects the tags that ListerTousLesTagsFils gathers from the
                            ' selected node. If the destination key is among them, the move is
                            ' refused, so a folder cannot be dropped into its own subtree.
                            lstChildDossierOrigine = Me.ListerTousLesTagsFils(objNoeudSelection)

                            Dim blnOK As Boolean = True
                            ' With an empty list there is nothing to compare, and the subtree
                            ' check is skipped.
                            If lstChildDossierOrigine.Count > 0 Then
                                If lstChildDossierOrigine.Contains(strCle) Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Un dossier ne peut pas être déplacé sur lui même ou dans l'un de ses sous-dossiers.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    blnOK = False
                                End If
                            End If

                            Dim lstChildDossierDestination As DevExpress.XtraTreeList.Nodes.TreeListNodes = objDossierDestination.Nodes
                            Dim strLibelle_Origine As String = ""

                            ' Leaf name of the folder being moved: "INBOX" for tag -1, else the
                            ' last segment of its path split on the IMAP server's separator.
                            ' Example: tag "INBOX/Projets/Clients" with separator '/' gives
                            ' "Clients".
                            If IsNumeric(objNoeudSelection.Tag) AndAlso CInt(objNoeudSelection.Tag) = -1 Then
                                strLibelle_Origine = "INBOX"
                            Else
                                strLibelle_Origine = objNoeudSelection.Tag.ToString.Split(m_Messages.ConnexionIMAP.SeparatorChar).Last
                            End If

                            Dim strLibelle_Dossier_Complet_Destination As String = ""
                            ' Builds the full path the folder would have after the move. A
                            ' destination tag of -1 yields an empty prefix, so the path is just
                            ' the leaf name.
                            If IsNumeric(objDossierDestination.Tag) Then
                                If CInt(objDossierDestination.Tag) = -1 Then
                                    strLibelle_Dossier_Complet_Destination = ""
                                Else
                                    strLibelle_Dossier_Complet_Destination = CStr(objDossierDestination.Tag)
                                End If
                            Else
                                strLibelle_Dossier_Complet_Destination = CStr(objDossierDestination.Tag)
                            End If

                            ' Example: destination "INBOX/Archives" and leaf "Clients" give
                            ' "INBOX/Archives/Clients". Destination -1 with the same leaf gives
                            ' "Clients".
                            If strLibelle_Dossier_Complet_Destination = "" Then
                                strLibelle_Dossier_Complet_Destination = strLibelle_Origine
                            Else
                                strLibelle_Dossier_Complet_Destination = strLibelle_Dossier_Complet_Destination & m_Messages.ConnexionIMAP.SeparatorChar & strLibelle_Origine
                            End If

                            ' Only the destination's direct children are compared. String.Equals
                            ' is ordinal, so "clients" and "Clients" do not clash here.
                            For Each Node_DossierDestination As DevExpress.XtraTreeList.Nodes.TreeListNode In lstChildDossierDestination
                                Dim strTag_Dossier_Destination As String = Node_DossierDestination.Tag.ToString()
                                If strTag_Dossier_Destination.Equals(strLibelle_Dossier_Complet_Destination) Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Il existe déjà un dossier portant le même nom de dossier dans le dossier de destination." & vbCrLf & vbCrLf & "Vous devez renommer le dossier d'origine ou le dossier de destination avant de pouvoir effectuer le déplacement.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    blnOK = False
                                    Exit For
                                End If
                            Next

                            ' Both checks have run by this point, and either one sets blnOK to
                            ' False and blocks the move.
                            If blnOK Then
                                Dim Lst As New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
                                Lst.Add(objNoeudSelection)
                                Lst.Add(objDossierDestination)
                                ' The move runs off the UI thread. Deplacer_Dossier_Imap receives
                                ' the list with the moved node at index 0 and the destination at
                                ' index 1, so the order of the two Add calls matters.
                                Dim Deplacer_thread = New System.Threading.Thread(AddressOf Deplacer_Dossier_Imap)
                                Deplacer_thread.Start(Lst)
                            End If
                        End If


                    ' Same validation as the IMAP case, except that paths are split and joined on
                    ' a fixed backslash instead of the connection's separator, and the thread runs
                    ' Deplacer_Dossier_Exchange.
                    Case cls_Utilisateur.TtypeMail.Exchange
                        mafrm_Deplacement_Dossier.ConnexionEXCHANGE = m_Messages.ConnexionExchange
                        If mafrm_Deplacement_Dossier.ShowDialog() = DialogResult.OK Then
                            Dim strCle As String = ""
                            If IsNumeric(mafrm_Deplacement_Dossier.DossierSelectionne.Tag) AndAlso CInt(mafrm_Deplacement_Dossier.DossierSelectionne.Tag) = -1 Then
                                strCle = "INBOX"
                            Else
                                strCle = mafrm_Deplacement_Dossier.DossierSelectionne.Tag.ToString
                            End If
                            Dim objDossierDestination As DevExpress.XtraTreeList.Nodes.TreeListNode
                            objDossierDestination = RechercherDossierParTag(strCle, Nothing)

                            Dim lstChildDossierOrigine As List(Of String)
                            lstChildDossierOrigine = Me.ListerTousLesTagsFils(objNoeudSelection)

                            Dim blnOK As Boolean = True
                            If lstChildDossierOrigine.Count > 0 Then
                                If lstChildDossierOrigine.Contains(strCle) Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Un dossier ne peut pas être déplacé sur lui même ou dans l'un de ses sous-dossiers.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    blnOK = False
                                End If
                            End If

                            Dim lstChildDossierDestination As DevExpress.XtraTreeList.Nodes.TreeListNodes = objDossierDestination.Nodes
                            Dim strLibelle_Origine As String = ""

                            If IsNumeric(objNoeudSelection.Tag) AndAlso CInt(objNoeudSelection.Tag) = -1 Then
                                strLibelle_Origine = "INBOX"
                            Else
                                ' Example: tag "Boîte\Projets\Clients" gives the leaf "Clients".
                                strLibelle_Origine = objNoeudSelection.Tag.ToString.Split("\"c).Last
                            End If

                            Dim strLibelle_Dossier_Complet_Destination As String = ""
                            If IsNumeric(objDossierDestination.Tag) Then
                                If CInt(objDossierDestination.Tag) = -1 Then
                                    strLibelle_Dossier_Complet_Destination = ""
                                Else
                                    strLibelle_Dossier_Complet_Destination = CStr(objDossierDestination.Tag)
                                End If
                            Else
                                strLibelle_Dossier_Complet_Destination = CStr(objDossierDestination.Tag)
                            End If

                            If strLibelle_Dossier_Complet_Destination = "" Then
                                strLibelle_Dossier_Complet_Destination = strLibelle_Origine
                            Else
                                ' Example: destination "Boîte\Archives" and leaf "Clients" give
                                ' "Boîte\Archives\Clients".
                                strLibelle_Dossier_Complet_Destination = strLibelle_Dossier_Complet_Destination & "\" & strLibelle_Origine
                            End If

                            ' As in the IMAP case, only direct children of the destination are
                            ' compared, by exact string equality.
                            For Each Node_DossierDestination As DevExpress.XtraTreeList.Nodes.TreeListNode In lstChildDossierDestination
                                Dim strTag_Dossier_Destination As String = Node_DossierDestination.Tag.ToString()
                                If strTag_Dossier_Destination.Equals(strLibelle_Dossier_Complet_Destination) Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Il existe déjà un dossier portant le même nom de dossier dans le dossier de destination." & vbCrLf & vbCrLf & "Vous devez renommer le dossier d'origine ou le dossier de destination avant de pouvoir effectuer le déplacement.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    blnOK = False
                                    Exit For
                                End If
                            Next

                            If blnOK Then
                                Dim Lst As New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
                                Lst.Add(objNoeudSelection)
                                Lst.Add(objDossierDestination)
                                Dim Deplacer_thread = New System.Threading.Thread(AddressOf Deplacer_Dossier_Exchange)
                                ' The list is built in the same order as the IMAP case: source
                                ' node first, then destination.
                                Deplacer_thread.Start(Lst)
                            End If
                        End If

                    ' POP folders carry integer ids in their tags, so the destination tag is
                    ' converted with CInt. A tag that cannot be converted raises an exception,
                    ' which the outer Catch reports.
                    Case cls_Utilisateur.TtypeMail.Pop

                        If mafrm_Deplacement_Dossier.ShowDialog() = DialogResult.OK Then
                            Dim intId_Dossier_Destination As Integer
                            intId_Dossier_Destination = CInt(mafrm_Deplacement_Dossier.DossierSelectionne.Tag)

                            Dim objDossierActuel As DevExpress.XtraTreeList.Nodes.TreeListNode
                            ' The old parent is read before the node is removed, because its child
                            ' order must be saved once the node is gone.
                            objDossierActuel = objNoeudSelection.ParentNode

                            Dim objDossierDestination As DevExpress.XtraTreeList.Nodes.TreeListNode
                            objDossierDestination = RechercherDossierParTag(CStr(intId_Dossier_Destination), Nothing)

                            Dim lstChildDossierOrigine As List(Of Integer)
                            ' ListerTousLesSousDossiers returns integer ids. If the chosen
                            ' destination is among them, the move is refused.
                            lstChildDossierOrigine = Me.ListerTousLesSousDossiers(objNoeudSelection)

                            Dim blnOK As Boolean = True
                            If lstChildDossierOrigine.Count > 0 Then
                                If lstChildDossierOrigine.Contains(intId_Dossier_Destination) Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Un dossier ne peut pas être déplacé sur lui même ou dans l'un de ses sous-dossiers.", "Déplacement impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    blnOK = False
                                End If
                            End If

                            If blnOK Then
                                ' Loads only the moved folder's row, changes its IdParent to the
                                ' destination id, and writes it back with Update once the tree has
                                ' been changed.
                                Dim tblRes As New dst_Messages.MESSAGE_CLASSEMENTDataTable
                                Using daClassement_Origine As New dst_MessagesTableAdapters.MESSAGE_CLASSEMENTTableAdapter
                                    daClassement_Origine.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                                    daClassement_Origine.FillByIdClassement(tblRes, CInt(objNoeudSelection.Tag))
                                    ' FindByIdClassement searches the table's primary key. If no
                                    ' row was loaded, IdParent is left alone and Update has
                                    ' nothing to send.
                                    Dim row As dst_Messages.MESSAGE_CLASSEMENTRow = tblRes.FindByIdClassement(CInt(objNoeudSelection.Tag))
                                    If Not row Is Nothing Then
                                        row.IdParent = intId_Dossier_Destination
                                    End If

                                    ' The subtree is copied under the destination by
                                    ' DupliquerNoeud, and only then is the original node removed,
                                    ' so the folder's content is never absent from the tree.
                                    DupliquerNoeud(objNoeudSelection, objDossierDestination)
                                    objNoeudSelection.Remove()

                                    daClassement_Origine.Update(tblRes)
                                End Using
                                tblRes.Dispose()

                                ' Both parents' child order is persisted: the old one lost a child
                                ' and the new one gained one.
                                SauvegarderOrdre(objDossierActuel)
                                SauvegarderOrdre(objDossierDestination)
                            End If
                        End If

                End Select
                ' Detaches the three handlers added when the dialog opened, before the Using block
                ' disposes it.
                RemoveHandler mafrm_Deplacement_Dossier.NouveauDossier, AddressOf Message_CreerNouveauDossier
                RemoveHandler mafrm_Deplacement_Dossier.NouveauDossier_Imap, AddressOf Message_CreerNouveauDossierImap
                RemoveHandler mafrm_Deplacement_Dossier.NouveauDossier_Exchange, AddressOf Message_CreerNouveauDossierExchange
            End Using
        Catch ex As Exception
            ' Any exception from the dialog, the lookups or the database is shown through
            ' MessageErreur, with this method's name.
            MessageErreur(ex.Message, MSG_TITLE, "MessageClassement_DeplacerVers", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the rename popup at the mouse position, pre-filled with the text in the node's column
    ''' 0. Unlike the move handler, it reads NoeudSelection without falling back to the focused
    ''' node, so a missing selection ends in the Catch below.
    ''' </summary>
    Private Sub MessageClassement_RenommerDossier(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_MenuClassementMessage_Renommer.ItemClick
        Try
            Dim _Position As New System.Drawing.Point(Control.MousePosition.X, Control.MousePosition.Y)
            Popup_RenommerDossier.ShowPopup(_Position)
            txt_RenommerDossier.Text = NoeudSelection.GetDisplayText(0).ToString
            txt_RenommerDossier.Focus()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, System.Reflection.MethodInfo.GetCurrentMethod().Name, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The rename only goes ahead when the text is neither empty nor unchanged. The popup is hidden
    ''' in every case that does not throw.
    ''' </summary>
    Private Sub btn_RenommerDossier_Valider_Click(sender As Object, e As EventArgs) Handles btn_RenommerDossier_Valider.Click
        Try
            'On change les propriétés du noeud
            Dim NomDossier As String = NoeudSelection.GetDisplayText(0).ToString
            If txt_RenommerDossier.Text <> "" Then
                If txt_RenommerDossier.Text <> NomDossier Then
                    ' Renommer_Dossier runs on its own thread and receives a list: the folder's
                    ' tag at index 0 and the new name at index 1.
                    Dim Renommer_thread = New System.Threading.Thread(AddressOf Renommer_Dossier)
                    Dim Lst As New List(Of String)
                    Lst.Add(NoeudSelection.Tag.ToString)
                    Lst.Add(txt_RenommerDossier.Text)
                    Renommer_thread.Start(Lst)
                    ' The visible label changes at once, without waiting for the background rename
                    ' to finish.
                    NoeudSelection.SetValue(0, txt_RenommerDossier.Text)
                End If
            End If
            Popup_RenommerDossier.HidePopup()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, System.Reflection.MethodInfo.GetCurrentMethod().Name, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btn_RenommerDossier_Annuler_Click(sender As Object, e As EventArgs) Handles btn_RenommerDossier_Annuler.Click
        Try
            ' Closes the rename popup and leaves the node's text as it was.
            Popup_RenommerDossier.HidePopup()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, System.Reflection.MethodInfo.GetCurrentMethod().Name, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the add-folder popup at the mouse position, with default text ready to be edited. This
    ''' handler has no Try block, so exceptions are not caught here.
    ''' </summary>
    Private Sub MessageClassement_NouveauDossier(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_MenuClassementMessage_NouveauDossier.ItemClick

        Dim _Position As New System.Drawing.Point(Control.MousePosition.X, Control.MousePosition.Y)
        Popup_AjouterDossier.ShowPopup(_Position)

        ' Marks the popup with the tag "nouveau" before its text is filled in.
        Popup_AjouterDossier.Tag = "nouveau"

        txt_Popup_NouveauDossier.Text = "Nouveau Dossier"
        txt_Popup_NouveauDossier.Focus()
    End Sub
    ''' <summary>
    ''' Deletes a folder, with a confirmation step that depends on the mail type. POP deletes rows
    ''' from MESSAGE_CLASSEMENT directly. IMAP and Exchange pass the work to SupprimerLesMessages.
    ''' </summary>
    Private Sub MessageClassement_SupprimerDossier(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_MenuClassementMessage_Supprimer.ItemClick
        Try
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    Dim objNoeudSelection As DevExpress.XtraTreeList.Nodes.TreeListNode
                    objNoeudSelection = Nothing
                    If Not NoeudSelection Is Nothing Then
                        objNoeudSelection = NoeudSelection
                    Else
                        objNoeudSelection = Me.monTree_DossierBAL.FocusedNode
                    End If

                    If objNoeudSelection Is Nothing Then
                        Exit Sub
                    End If
                    ' Only numeric tags are handled for POP. A node tagged -1 is never deleted.
                    If IsNumeric(objNoeudSelection.Tag) Then

                        Dim intId_Dossier As Integer = objNoeudSelection.Tag
                        If intId_Dossier = -1 Then Exit Sub

                        Dim strLibStr As String = ""
                        Dim blnMove_ToTrash As Boolean = False

                        ' For tags -5 and -4, the flag is set True, and confirming only calls
                        ' g_Liste_Message.Vider(); no node or row is removed. Any other id sends
                        ' its messages to the trash, and its rows are deleted.
                        Select Case intId_Dossier
                            Case -5
                                strLibStr = "L'ensemble des brouillons seront supprimés."
                                blnMove_ToTrash = True
                            Case -4
                                strLibStr = "L'ensemble des messages seront supprimés."
                                blnMove_ToTrash = True
                            Case Else
                                strLibStr = "L'ensemble des messages seront déplacés dans le dossier 'Éléments supprimés'."
                                blnMove_ToTrash = False
                        End Select

                        ' The warning names the node's column-0 text and appends the text chosen
                        ' above. Yes is the default button.
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Êtes vous sûr de vouloir supprimer le dossier '" & objNoeudSelection.GetDisplayText(0).ToString & "' ainsi que tous ses sous-dossiers ? " & strLibStr, "Supprimer dossier", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                            If blnMove_ToTrash Then
                                g_Liste_Message.Vider()
                            Else

                                ' Works on every id that ListerTousLesSousDossiers returns for the
                                ' node. A folder's row is deleted only when MettreDansCorbeille
                                ' reports success for that id.
                                Dim lstDossierAsupprimer As List(Of Integer) = Me.ListerTousLesSousDossiers(objNoeudSelection)
                                If lstDossierAsupprimer.Count > 0 Then
                                    Using tblRes As New dst_Messages.MESSAGE_CLASSEMENTDataTable
                                        Using daClassement As New dst_MessagesTableAdapters.MESSAGE_CLASSEMENTTableAdapter
                                            daClassement.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                                            For Each Id_Folder As Integer In lstDossierAsupprimer
                                                'On déplace le message vers la corbeille
                                                If g_Liste_Message.MettreDansCorbeille(Id_Folder) Then
                                                    ' tblRes is reused on each pass. Update accepts the
                                                    ' deletion and drops the row from the table, so the
                                                    ' next fill again leaves the loaded row at index 0.
                                                    daClassement.FillByIdClassement(tblRes, Id_Folder)
                                                    tblRes.Rows(0).Delete()
                                                    daClassement.Update(tblRes)
                                                End If
                                            Next
                                        End Using
                                    End Using
                                End If

                                Dim objParent As DevExpress.XtraTreeList.Nodes.TreeListNode
                                ' The parent is read before Remove, because the node is detached
                                ' afterwards and its parent is needed for SauvegarderOrdre.
                                objParent = objNoeudSelection.ParentNode

                                'Le déplacement vers la corbielle est fait, on supprime le nœud
                                objNoeudSelection.Remove()

                                ' Order is saved only for positive ids that have a parent node.
                                If intId_Dossier > 0 And Not objParent Is Nothing Then
                                    SauvegarderOrdre(objParent)
                                End If

                            End If

                        End If

                    End If

                    If IsNumeric(objNoeudSelection.Tag) Then
                    End If

                ' IMAP. Tag -7 asks whether all messages should be erased and then empties the
                ' list. Tag -5, or any tag containing "-5|", does the same for drafts. Every other
                ' folder goes to SupprimerLesMessages.
                Case cls_Utilisateur.TtypeMail.Imap
                    Dim objNoeudSelection As DevExpress.XtraTreeList.Nodes.TreeListNode
                    objNoeudSelection = Nothing
                    If Not NoeudSelection Is Nothing Then
                        objNoeudSelection = NoeudSelection
                    Else
                        objNoeudSelection = Me.monTree_DossierBAL.FocusedNode
                    End If

                    If objNoeudSelection Is Nothing Then
                        Exit Sub
                    End If

                    If IsNumeric(objNoeudSelection.Tag) AndAlso CInt(objNoeudSelection.Tag) = -7 Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Êtes vous sûr de vouloir supprimer tous messages ?" & vbCrLf & "Cette action est irréversible ! Les messages seront définitivement supprimés.", "Supprimer messages interne", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            g_Liste_Message.Vider()
                        End If
                    Else
                        ' -5 & "|" concatenates to the string "-5|", so this test also catches
                        ' composite tags that contain that prefix.
                        If (IsNumeric(objNoeudSelection.Tag) AndAlso CInt(objNoeudSelection.Tag) = -5) OrElse objNoeudSelection.Tag.ToString().Contains(-5 & "|") Then
                            If DevExpress.XtraEditors.XtraMessageBox.Show("Êtes vous sûr de vouloir supprimer tous brouillons ?" & vbCrLf & "Cette action est irréversible ! Les messages seront définitivement supprimés.", "Supprimer brouillons", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                g_Liste_Message.Vider()
                            End If
                        Else
                            ' The trash node is looked up by its display name "Éléments
                            ' supprimés". If no such node exists, messages are deleted permanently
                            ' instead of being moved.
                            Dim objNoeudTrash As DevExpress.XtraTreeList.Nodes.TreeListNode = RechercheDossierMessage("Éléments supprimés", Nothing)
                            Dim strLibStr As String = ""
                            Dim blnSupprimerDefinitif = False

                            If objNoeudTrash IsNot Nothing Then
                                strLibStr = "L'ensemble des messages seront déplacés dans le dossier 'Éléments supprimés'."
                                blnSupprimerDefinitif = False
                            Else
                                strLibStr = "L'ensemble des messages des dossiers seront supprimés."
                                blnSupprimerDefinitif = True
                            End If

                            If DevExpress.XtraEditors.XtraMessageBox.Show("Êtes vous sûr de vouloir supprimer le dossier '" & objNoeudSelection.GetDisplayText(0).ToString & "' ainsi que tous ses sous-dossiers ? " & strLibStr, "Supprimer dossier", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                m_Messages.ConnexionIMAP = m_Messages.ConnexionIMAP
                                ' SupprimerLesMessages receives the node, the permanent-delete
                                ' flag and the trash node. That node is Nothing when
                                ' blnSupprimerDefinitif is True.
                                SupprimerLesMessages(objNoeudSelection, blnSupprimerDefinitif, objNoeudTrash)
                            End If


                        End If
                    End If

                ' Exchange follows the IMAP logic exactly: the same special tags, the same trash
                ' lookup by name, the same call to SupprimerLesMessages.
                Case cls_Utilisateur.TtypeMail.Exchange
                    Dim objNoeudSelection As DevExpress.XtraTreeList.Nodes.TreeListNode
                    objNoeudSelection = Nothing
                    If Not NoeudSelection Is Nothing Then
                        objNoeudSelection = NoeudSelection
                    Else
                        objNoeudSelection = Me.monTree_DossierBAL.FocusedNode
                    End If

                    If objNoeudSelection Is Nothing Then
                        Exit Sub
                    End If



                    If IsNumeric(objNoeudSelection.Tag) AndAlso CInt(objNoeudSelection.Tag) = -7 Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Êtes vous sûr de vouloir supprimer tous messages ?" & vbCrLf & "Cette action est irréversible ! Les messages seront définitivement supprimés.", "Supprimer messages interne", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            g_Liste_Message.Vider()
                        End If
                    Else
                        If (IsNumeric(objNoeudSelection.Tag) AndAlso CInt(objNoeudSelection.Tag) = -5) OrElse objNoeudSelection.Tag.ToString().Contains(-5 & "|") Then
                            If DevExpress.XtraEditors.XtraMessageBox.Show("Êtes vous sûr de vouloir supprimer tous brouillons ?" & vbCrLf & "Cette action est irréversible ! Les messages seront définitivement supprimés.", "Supprimer brouillons", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                g_Liste_Message.Vider()
                            End If
                        Else
                            ' If no node is named "Éléments supprimés", the deletion becomes
                            ' permanent, just as for IMAP.
                            Dim objNoeudTrash As DevExpress.XtraTreeList.Nodes.TreeListNode = RechercheDossierMessage("Éléments supprimés", Nothing)
                            Dim strLibStr As String = ""
                            Dim blnSupprimerDefinitif = False

                            If objNoeudTrash IsNot Nothing Then
                                strLibStr = "L'ensemble des messages seront déplacés dans le dossier 'Éléments supprimés'."
                                blnSupprimerDefinitif = False
                            Else
                                strLibStr = "L'ensemble des messages des dossiers seront supprimés."
                                blnSupprimerDefinitif = True
                            End If

                            If DevExpress.XtraEditors.XtraMessageBox.Show("Êtes vous sûr de vouloir supprimer le dossier '" & objNoeudSelection.GetDisplayText(0).ToString & "' ainsi que tous ses sous-dossiers ? " & strLibStr, "Supprimer dossier", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                m_Messages.ConnexionExchange = m_Messages.ConnexionExchange
                                SupprimerLesMessages(objNoeudSelection, blnSupprimerDefinitif, objNoeudTrash)
                            End If

                        End If
                    End If
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "MessageClassement_SupprimerDossier", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves a folder up one place among its siblings. Only POP folders with numeric tags are
    ''' handled, and tag -1 is never moved.
    ''' </summary>
    Private Sub btn_MenuClassementMessage_Monter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_MenuClassementMessage_Monter.ItemClick
        Try
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    Dim objNoeudSelection As DevExpress.XtraTreeList.Nodes.TreeListNode
                    objNoeudSelection = Nothing
                    If Not NoeudSelection Is Nothing Then
                        objNoeudSelection = NoeudSelection
                    Else
                        objNoeudSelection = Me.monTree_DossierBAL.FocusedNode
                    End If

                    If objNoeudSelection Is Nothing Then
                        Exit Sub
                    End If

                    If IsNumeric(objNoeudSelection.Tag) Then
                        'C'est un dossier d'une bal
                        If CInt(objNoeudSelection.Tag) = -1 Then Exit Sub
                        ' True means up: DescendreMonterNoeudClassement subtracts one from the
                        ' node's index.
                        DescendreMonterNoeudClassement(objNoeudSelection, True)
                    End If

            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "btn_MenuClassementMessage_Monter", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of the move-up handler. Passing False adds one to the node's index.
    ''' </summary>
    Private Sub btn_MenuClassementMessage_Descendre_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_MenuClassementMessage_Descendre.ItemClick
        Try
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    Dim objNoeudSelection As DevExpress.XtraTreeList.Nodes.TreeListNode
                    objNoeudSelection = Nothing
                    If Not NoeudSelection Is Nothing Then
                        objNoeudSelection = NoeudSelection
                    Else
                        objNoeudSelection = Me.monTree_DossierBAL.FocusedNode
                    End If

                    If objNoeudSelection Is Nothing Then
                        Exit Sub
                    End If

                    If IsNumeric(objNoeudSelection.Tag) Then
                        'C'est un dossier d'une bal
                        If CInt(objNoeudSelection.Tag) = -1 Then Exit Sub

                        DescendreMonterNoeudClassement(objNoeudSelection, False)
                    End If
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "btn_MenuClassementMessage_Descendre", MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub MenuClassementMessage_ToutLu(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_MenuClassementMessage_ToutLu.ItemClick
        ' Delegates entirely to g_Liste_Message.MarquerCommeLu. No Try block, so any exception
        ' propagates.
        g_Liste_Message.MarquerCommeLu(True, True)
    End Sub
    Private Sub MenuClassementMessage_ViderCorbeille(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_MenuClassementMessage_ViderCorbeille.ItemClick
        Try
            ' Empties via g_Liste_Message.Vider(). An exception is swallowed without any message.
            g_Liste_Message.Vider()

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Tools"
    ''' <summary>
    ''' The new place among the siblings is computed from blnMonter. After the node is moved there,
    ''' the order of its parent is saved.
    ''' </summary>
    Private Sub DescendreMonterNoeudClassement(_DossierABouger As DevExpress.XtraTreeList.Nodes.TreeListNode, blnMonter As Boolean)
        Try
            ' Index is the node's position among its siblings. Example: a node at index 2 goes to
            ' 1 when moved up and to 3 when moved down.
            Dim intNiveau As Integer = _DossierABouger.Index
            Dim intnewNiveau As Integer
            If blnMonter Then
                intnewNiveau = intNiveau - 1
            Else
                intnewNiveau = intNiveau + 1
            End If

            Dim objNewParent As New DevExpress.XtraTreeList.Nodes.TreeListNode
            ' The parent is captured here for saving. It can be Nothing for a node at the top
            ' level.
            objNewParent = _DossierABouger.ParentNode
            ' SetNodeIndex reorders the node within its current parent's collection, so the parent
            ' captured above is still the right one to save.
            monTree_DossierBAL.SetNodeIndex(_DossierABouger, intnewNiveau)

            ' Persists the parent's new child order. The database reflects the move only after
            ' this call.
            SauvegarderOrdre(objNewParent)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "DescendreMonterNoeudClassement", MessageBoxIcon.Error)
        End Try

    End Sub


#End Region

End Class
