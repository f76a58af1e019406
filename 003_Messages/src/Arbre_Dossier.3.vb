' Drives the mailbox folder tree's right-click menu, drag-and-drop feedback and node drawing. A
' right click on a node stores it in monNoeudSelection, walks up to its top-level node, then
' enables, hides and captions the items of pm_MenuClassementMessages. These settings depend on the
' account's mail type (Pop, Imap or Exchange) and on node Tags, where zero or negative Tags mark
' system folders, and the popup then opens at the cursor. DragEnter and DragOver choose the drop
' effect from the dragged data's type, the node under the cursor and, for IMAP messages dropped on
' folder -7, each message's source folder. CustomDrawNodeCell bolds the focused node, and every
' handler except DragOver reports exceptions through MessageErreur.
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraBars

Partial Public Class Arbre_Dossier
    Inherits System.Windows.Forms.UserControl

#Region "VARIABLES"
#End Region

    ''' <summary>
    ''' Only right clicks do anything. Menu items that a branch does not set keep the state a
    ''' previous click left them in, e.g. ToutLu is set only in the Pop branch, so IMAP and Exchange
    ''' menus show whatever Pop last chose.
    ''' </summary>
    Private Sub monTree_DossierBAL_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles monTree_DossierBAL.MouseClick

        Dim leNoeud As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Si ce bouton ma droite de DevExpress traite ce code, dans le cas contraire rien n'est traité
        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then


                ' Despite its name, TagRacine receives the clicked node's own Tag, not the
                ' top-level node's; the top-level Tag is read separately through leNoeudN.
                Dim TagRacine As Integer

                'Si c'est le cas alors, nous utilisons la position de ma droite de la souris pour vérifier si elle se trouve sur un noeud
                leNoeud = monTree_DossierBAL.GetNodeAt(e.X, e.Y)

                'Valider que ma droite de la souris se trouve sur un noeud ou pas
                btn_MenuClassementMessage_Monter.Visibility = BarItemVisibility.Never
                ' Move up and move down start hidden and disabled on every right click; only the
                ' Pop branch can show them again, so IMAP and Exchange menus never offer them.
                btn_MenuClassementMessage_Descendre.Visibility = BarItemVisibility.Never
                btn_MenuClassementMessage_Monter.Enabled = False
                btn_MenuClassementMessage_Descendre.Enabled = False


                ' Clicking empty space leaves monNoeudSelection unchanged and opens no popup.
                If leNoeud IsNot Nothing Then
                    monNoeudSelection = leNoeud

                    ' si c'est un 'TreeListNode', on recherche le dossier racine pour savoir si ce dossier se trouve dans les messages à traiter ou plus tard ou le spam
                    Dim leNoeudN As TreeListNode = leNoeud
                    ' Climbs to the top-level node, whose Tag tells which system tree the clicked
                    ' folder sits in; e.g. a subfolder tagged 12 under a root tagged -1 ends with
                    ' leNoeudN on the -1 node.
                    While leNoeudN.ParentNode IsNot Nothing
                        leNoeudN = leNoeudN.ParentNode
                    End While


                    Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                        Case cls_Utilisateur.TtypeMail.Pop

                            ' Archiving is offered only when the top-level Tag is positive; a Tag
                            ' that CInt cannot convert throws, and the Catch below reports it.
                            If CInt(leNoeudN.Tag) <= 0 Then
                                btn_MenuClassementMessage_Archiver.Enabled = False
                            Else
                                btn_MenuClassementMessage_Archiver.Enabled = True
                            End If

                            'Si c'est un nombre inférieur ou égal à 0, alors cela ne peut pas être déplacé ou renommé, car ce sont des dossiers systèmes
                            TagRacine = monTree_DossierBAL.GetNodeAt(e.X, e.Y).Tag

                            'Déplacer le menu au besoin selon le curseur de la souris avant de l'afficher
                            If TagRacine <= 0 Then

                                ' System folders (Tag zero or below) can never be moved, renamed
                                ' or deleted.
                                btn_MenuClassementMessage_DeplacerVers.Enabled = False
                                btn_MenuClassementMessage_Renommer.Enabled = False
                                btn_MenuClassementMessage_Supprimer.Enabled = False
                                ' Only -4 and -6 get the empty-folder item, each with its own
                                ' caption; every other system folder hides it.
                                If TagRacine = -4 Or TagRacine = -6 Then
                                    btn_MenuClassementMessage_ViderCorbeille.Visibility = BarItemVisibility.Always
                                    If TagRacine = -6 Then
                                        btn_MenuClassementMessage_ViderCorbeille.Caption = "Vider le dossier 'Courrier indésirable'"
                                    ElseIf TagRacine = -4 Then
                                        btn_MenuClassementMessage_ViderCorbeille.Caption = "Vider la dossier 'Éléments supprimés'"
                                    End If
                                Else
                                    btn_MenuClassementMessage_ViderCorbeille.Visibility = BarItemVisibility.Never
                                End If


                                ' Among system folders, only -1 and -3 accept new subfolders.
                                If TagRacine = -3 OrElse TagRacine = -1 Then
                                    btn_MenuClassementMessage_NouveauDossier.Enabled = True
                                Else
                                    btn_MenuClassementMessage_NouveauDossier.Enabled = False
                                End If


                                ' Mark-all-read is refused only on folder -5; every other system
                                ' folder allows it.
                                If TagRacine = -5 Then
                                    'Modif 09/09/2018 : 
                                    btn_MenuClassementMessage_ToutLu.Enabled = False 'a l'origine True

                                Else
                                    btn_MenuClassementMessage_ToutLu.Enabled = True

                                End If

                            Else
                                'Modif 09/09/2018 : 
                                btn_MenuClassementMessage_ToutLu.Enabled = True 'a l'origine False
                                ' A user folder (positive Tag) gets every item, and the
                                ' empty-folder item is hidden.
                                btn_MenuClassementMessage_DeplacerVers.Enabled = True
                                btn_MenuClassementMessage_Renommer.Enabled = True
                                btn_MenuClassementMessage_Supprimer.Enabled = True
                                btn_MenuClassementMessage_ViderCorbeille.Visibility = BarItemVisibility.Never
                                btn_MenuClassementMessage_NouveauDossier.Enabled = True
                            End If
                            ' MousePosition is in screen coordinates, unlike e.X and e.Y, which
                            ' are relative to the tree.
                            pm_MenuClassementMessages.ShowPopup(New Point(MousePosition.X, MousePosition.Y))

                            ' Tag is an Object, so this comparison is late-bound; move up and move
                            ' down are shown only for user folders.
                            If leNoeud.Tag > 0 Then
                                btn_MenuClassementMessage_Monter.Visibility = BarItemVisibility.Always
                                btn_MenuClassementMessage_Descendre.Visibility = BarItemVisibility.Always
                                btn_MenuClassementMessage_Monter.Enabled = False
                                btn_MenuClassementMessage_Descendre.Enabled = False
                                ' Move up needs a subfolder (Level > 0) that has a previous
                                ' sibling whose Tag is not -4, so nothing can be moved above a -4
                                ' node. E.g. a node at Index 0 has no PrevNode and stays disabled;
                                ' a node at Index 2 whose PrevNode has Tag 9 is enabled.
                                If leNoeud.Level > 0 AndAlso Not leNoeud.ParentNode.Nodes.Count <= 1 Then
                                    If leNoeud.PrevNode IsNot Nothing AndAlso leNoeud.PrevNode.Tag <> -4 Then
                                        btn_MenuClassementMessage_Monter.Enabled = True
                                    End If
                                End If
                                ' Moving down is allowed for any subfolder that is not last among its
                                ' siblings.
                                If leNoeud.ParentNode IsNot Nothing AndAlso leNoeud.Index < leNoeud.ParentNode.Nodes.Count - 1 AndAlso Not leNoeud.ParentNode.Nodes.Count <= 1 Then
                                    btn_MenuClassementMessage_Descendre.Enabled = True
                                End If
                            End If

                        ' IMAP hides archiving completely; folders -1, -7 and -5 are protected
                        ' from moving and renaming.
                        Case cls_Utilisateur.TtypeMail.Imap

                            btn_MenuClassementMessage_Archiver.Visibility = BarItemVisibility.Never

                            ' AndAlso binds tighter than OrElse, so the last test stands alone: -5
                            ' & "|" builds the text "-5|", and any Tag containing it counts as the
                            ' -5 folder, whether or not the Tag is numeric.
                            If (IsNumeric(leNoeud.Tag) AndAlso (CInt(leNoeud.Tag) = -1 OrElse CInt(leNoeud.Tag) = -7)) OrElse (IsNumeric(leNoeud.Tag) AndAlso leNoeud.Tag = -5 OrElse (leNoeud.Tag).ToString.Contains(-5 & "|")) Then

                                btn_MenuClassementMessage_DeplacerVers.Enabled = False
                                btn_MenuClassementMessage_Renommer.Enabled = False
                                ' Folder -7 offers deleting all its messages and folder -5 all its
                                ' drafts; both refuse new subfolders, while -1 allows a new folder
                                ' but no deletion.
                                If IsNumeric(leNoeud.Tag) AndAlso CInt(leNoeud.Tag) = -7 Then
                                    btn_MenuClassementMessage_NouveauDossier.Enabled = False
                                    btn_MenuClassementMessage_Supprimer.Enabled = True
                                    btn_MenuClassementMessage_Supprimer.Caption = "Supprimer tous les messages"
                                ElseIf IsNumeric(leNoeud.Tag) AndAlso leNoeud.Tag = -5 OrElse (leNoeud.Tag).ToString.Contains(-5 & "|") Then
                                    btn_MenuClassementMessage_NouveauDossier.Enabled = False
                                    btn_MenuClassementMessage_Supprimer.Enabled = True
                                    btn_MenuClassementMessage_Supprimer.Caption = "Supprimer tous les brouillons"
                                Else
                                    btn_MenuClassementMessage_NouveauDossier.Enabled = True
                                    btn_MenuClassementMessage_Supprimer.Enabled = False
                                    ' The caption is set back to "Supprimer" here and below
                                    ' because a previous click on -7 or -5 may have changed it.
                                    btn_MenuClassementMessage_Supprimer.Caption = "Supprimer"
                                End If
                            Else
                                btn_MenuClassementMessage_NouveauDossier.Enabled = True
                                btn_MenuClassementMessage_DeplacerVers.Enabled = True
                                btn_MenuClassementMessage_Renommer.Enabled = True
                                btn_MenuClassementMessage_Supprimer.Enabled = True
                                btn_MenuClassementMessage_Supprimer.Caption = "Supprimer"
                            End If

                            ' Unlike Pop, the trash is found by its displayed text in column 0
                            ' together with image index 2, not by its Tag.
                            If leNoeud.GetDisplayText(0).Equals("Éléments supprimés") AndAlso leNoeud.ImageIndex = 2 Then
                                btn_MenuClassementMessage_ViderCorbeille.Visibility = BarItemVisibility.Always
                            Else
                                btn_MenuClassementMessage_ViderCorbeille.Visibility = BarItemVisibility.Never
                            End If

                            pm_MenuClassementMessages.ShowPopup(New Point(MousePosition.X, MousePosition.Y))

                        ' Exchange applies exactly the same menu rules as IMAP.
                        Case cls_Utilisateur.TtypeMail.Exchange
                            btn_MenuClassementMessage_Archiver.Visibility = BarItemVisibility.Never

                            If (IsNumeric(leNoeud.Tag) AndAlso (CInt(leNoeud.Tag) = -1 OrElse CInt(leNoeud.Tag) = -7)) OrElse (IsNumeric(leNoeud.Tag) AndAlso leNoeud.Tag = -5 OrElse (leNoeud.Tag).ToString.Contains(-5 & "|")) Then

                                btn_MenuClassementMessage_DeplacerVers.Enabled = False
                                btn_MenuClassementMessage_Renommer.Enabled = False
                                If IsNumeric(leNoeud.Tag) AndAlso CInt(leNoeud.Tag) = -7 Then
                                    btn_MenuClassementMessage_NouveauDossier.Enabled = False
                                    btn_MenuClassementMessage_Supprimer.Enabled = True
                                    btn_MenuClassementMessage_Supprimer.Caption = "Supprimer tous les messages"
                                ElseIf IsNumeric(leNoeud.Tag) AndAlso leNoeud.Tag = -5 OrElse (leNoeud.Tag).ToString.Contains(-5 & "|") Then
                                    btn_MenuClassementMessage_NouveauDossier.Enabled = False
                                    btn_MenuClassementMessage_Supprimer.Enabled = True
                                    btn_MenuClassementMessage_Supprimer.Caption = "Supprimer tous les brouillons"
                                Else
                                    btn_MenuClassementMessage_NouveauDossier.Enabled = True
                                    btn_MenuClassementMessage_Supprimer.Enabled = False
                                    btn_MenuClassementMessage_Supprimer.Caption = "Supprimer"
                                End If
                            Else
                                btn_MenuClassementMessage_NouveauDossier.Enabled = True
                                btn_MenuClassementMessage_DeplacerVers.Enabled = True
                                btn_MenuClassementMessage_Renommer.Enabled = True
                                btn_MenuClassementMessage_Supprimer.Enabled = True
                                btn_MenuClassementMessage_Supprimer.Caption = "Supprimer"
                            End If

                            If leNoeud.GetDisplayText(0).Equals("Éléments supprimés") AndAlso leNoeud.ImageIndex = 2 Then
                                btn_MenuClassementMessage_ViderCorbeille.Visibility = BarItemVisibility.Always
                            Else
                                btn_MenuClassementMessage_ViderCorbeille.Visibility = BarItemVisibility.Never
                            End If

                            pm_MenuClassementMessages.ShowPopup(New Point(MousePosition.X, MousePosition.Y))

                    End Select


                End If

            End If

        Catch ex As Exception
            ' The report carries the failing method's name, read by reflection.
            MessageErreur(ex.Message, MSG_TITLE, System.Reflection.MethodBase.GetCurrentMethod.Name, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Only the first format offered by the drag is checked. A non-empty string array gives Move,
    ''' an empty one gives None, and any other format leaves Effect unset here for DragOver to
    ''' decide.
    ''' </summary>
    Private Sub monTree_DossierBAL_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles monTree_DossierBAL.DragEnter

        Try
            ' "System.String[]" is the format name under which a string array is offered.
            Dim strFmt As String = e.Data.GetFormats()(0).ToString()
            If strFmt = "System.String[]" Then
                If CType(e.Data.GetData(GetType(System.String())), String()).Length > 0 Then
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, System.Reflection.MethodBase.GetCurrentMethod.Name, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' A new Font is built on every cell paint; the regular branch makes sure an unfocused node
    ''' loses any bold style the appearance font carries.
    ''' </summary>
    Private Sub monTree_DossierBAL_CustomDrawNodeCell(sender As Object, e As DevExpress.XtraTreeList.CustomDrawNodeCellEventArgs) Handles monTree_DossierBAL.CustomDrawNodeCell

        Try

            Dim myFont As Drawing.Font = e.Appearance.Font
            If e.Node.Focused Then
                myFont = New Drawing.Font(e.Appearance.Font, FontStyle.Bold)
            Else
                myFont = New Drawing.Font(e.Appearance.Font, FontStyle.Regular)
            End If

            e.Appearance.Font = myFont

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, System.Reflection.MethodBase.GetCurrentMethod.Name, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the node under the cursor accepts the dragged data. Errors only set None
    ''' instead of showing a message, since this event fires repeatedly while the mouse moves.
    ''' </summary>
    Private Sub monTree_DossierBAL_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles monTree_DossierBAL.DragOver

        Try
            ' DragEventArgs gives screen coordinates; CalcHitInfo needs coordinates relative to
            ' the tree.
            Dim IID As System.Drawing.Point = Me.monTree_DossierBAL.PointToClient(New Point(e.X, e.Y))
            Dim item As TreeListNode = Me.monTree_DossierBAL.CalcHitInfo(IID).Node


            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop

                    ' For Pop, a list of MyMessage can go onto any node. Other data leaves Effect
                    ' as it was, and empty space refuses the drop.
                    If e.Data.GetDataPresent(GetType(List(Of MyMessage))) Then

                        If item Is Nothing Then
                            e.Effect = DragDropEffects.None
                        Else
                            e.Effect = DragDropEffects.Move
                        End If

                    End If

                Case cls_Utilisateur.TtypeMail.Imap
                    ' For IMAP, a message list or a dragged tree node is accepted. Any other data
                    ' is refused.
                    If e.Data.GetDataPresent(GetType(List(Of MyMessage_Imap))) Then

                        If item Is Nothing Then
                            e.Effect = DragDropEffects.None
                        ElseIf IsNumeric(item.Tag) AndAlso CInt(item.Tag) = -7 Then 'la corbeille
                            ' The drop on the trash is checked message by message; the accept flag
                            ' starts True, so a list with no items is accepted.
                            Dim mesMessagesCockpit As List(Of MyMessage_Imap) = CType(e.Data.GetData(GetType(List(Of MyMessage_Imap))), List(Of MyMessage_Imap))
                            Dim DepotAccepte As Boolean = True
                            ' Every dragged IMAP message must come from a folder listed in
                            ' SessionValnenia.Mes_dossiers and not from -1, -2, -7 or -8; one
                            ' failing message refuses the whole drop. The flag is only ever set to
                            ' False, so the parallel writes cannot disagree. An empty list is
                            ' accepted.
                            Parallel.ForEach(mesMessagesCockpit,
                                Sub(monMessage)

                                    If monMessage.IdBase_Dossier = -1 OrElse monMessage.IdBase_Dossier = -2 OrElse monMessage.IdBase_Dossier = -7 OrElse monMessage.IdBase_Dossier = -8 OrElse SessionValnenia.Mes_dossiers.Exists(Function(x) x.Numero = CInt(monMessage.IdBase_Dossier)) = False Then
                                        DepotAccepte = False
                                    End If


                                End Sub)
                            If DepotAccepte = True Then
                                e.Effect = DragDropEffects.Move
                            Else
                                e.Effect = DragDropEffects.None
                            End If
                        Else
                            ' Folders other than -7 accept IMAP messages without checking where
                            ' they come from.
                            e.Effect = DragDropEffects.Move
                        End If

                    ElseIf e.Data.GetDataPresent(GetType(TreeListNode)) Then
                        ' A dragged folder node can go onto any node except -7, and never onto
                        ' empty space.
                        If item Is Nothing Then
                            e.Effect = DragDropEffects.None
                        ElseIf IsNumeric(item.Tag) AndAlso CInt(item.Tag) = -7 Then 'la corbeille
                            e.Effect = DragDropEffects.None
                        Else
                            e.Effect = DragDropEffects.Move
                        End If
                    Else
                        e.Effect = DragDropEffects.None
                    End If


                Case cls_Utilisateur.TtypeMail.Exchange
                    ' Exchange messages are refused on folder -7 outright, with no per-message
                    ' check as in IMAP.
                    If e.Data.GetDataPresent(GetType(List(Of MyMessage_Exchange))) Then

                        If item Is Nothing Then
                            e.Effect = DragDropEffects.None
                        ElseIf IsNumeric(item.Tag) AndAlso CInt(item.Tag) = -7 Then 'la corbeille
                            e.Effect = DragDropEffects.None
                        Else
                            e.Effect = DragDropEffects.Move
                        End If

                    ElseIf e.Data.GetDataPresent(GetType(TreeListNode)) Then
                        If item Is Nothing Then
                            e.Effect = DragDropEffects.None
                        ElseIf IsNumeric(item.Tag) AndAlso CInt(item.Tag) = -7 Then 'la corbeille
                            e.Effect = DragDropEffects.None
                        Else
                            e.Effect = DragDropEffects.Move
                        End If
                    Else
                        e.Effect = DragDropEffects.None
                    End If

            End Select


        Catch ex As Exception
            ' Any exception during the checks simply refuses the drop.
            e.Effect = DragDropEffects.None
        End Try

    End Sub

End Class
