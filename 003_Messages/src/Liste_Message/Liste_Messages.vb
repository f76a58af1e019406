' Shows a list of messages in a DevExpress grid that owns two views: a compact banded view and a
' classic grouped grid, swapped whenever the control's width crosses 480 pixels. Clicks on the
' indicator and read columns toggle a message's flag or read state. Imap and Exchange changes are
' saved on background threads, and the recomputed unread count is pushed to the folder tree. Each
' selection change rebuilds the selection list of the current mode (Imap, Exchange, Interne or
' Mixe), expanding group rows into their child messages, then raises SelectionChanged and may
' reload the preview. The handlers share _Selection_Mode and m_bln_RechargerApercu; the resize
' handler clears m_bln_RechargerApercu while it swaps views, so selection handling skips the rows
' it reselects.
Imports System.Threading

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid.Drawing
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo


Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Variable"

    ''' <summary>
    ''' Folder tree that receives the unread counts recomputed after a message is marked read or
    ''' unread; the click handler dereferences it directly, so it must be assigned before the list
    ''' is clicked.
    ''' </summary>
    Public WithEvents Arbre_Dossiers As Arbre_Dossier

    ''' <summary>
    ''' Single grid control whose MainView is switched between AdvBandedView_Messages and
    ''' GridView_ClassementDossier by the resize handler; the other handlers ask it which view is
    ''' active.
    ''' </summary>
    Private WithEvents gridControl_Message As DevExpress.XtraGrid.GridControl
    Private WithEvents AdvBandedView_Messages As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    ''' <summary>
    ''' The banded view's flag indicator column; the click handler compares it by identity with the
    ''' clicked column, together with col_Indicateur of the classic view.
    ''' </summary>
    Private WithEvents BCol_Indicateur As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' The banded view's read / unread column, matched by identity with col_LuNonLu so that one
    ''' handler serves both views.
    ''' </summary>
    Private WithEvents BCol_LuNonLu As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Private WithEvents GridView_ClassementDossier As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents col_Indicateur As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_LuNonLu As DevExpress.XtraGrid.Columns.GridColumn
#End Region

    ''' <summary>
    ''' Only forwards the address to the handlers of AjouterNouveauContactValnenia; nothing is added
    ''' to any list here.
    ''' </summary>
    Public Sub AjouterNouveauContact(ByVal _Mail As String)
        RaiseEvent AjouterNouveauContactValnenia(_Mail)
    End Sub

    ''' <summary>
    ''' Closes every open message form and returns True, including when there are none or the list
    ''' is Nothing. If one close throws, the error is shown, False is returned, and the forms after
    ''' it in the snapshot stay open.
    ''' </summary>
    Public Function FermerTousLesMessages() As Boolean
        Dim _tbl_Form_Message As List(Of frm_Message)
        Try
            If m_tbl_Form_Message IsNot Nothing Then
                ' The copy is taken before the loop; the loop walks the copy while the Count test
                ' still reads the live list.
                _tbl_Form_Message = m_tbl_Form_Message.ToList         ' Obligatoire pour éviter manipulation de la meme collection à cause event CloseMessage
                If m_tbl_Form_Message.Count > 0 Then
                    For Each Message In _tbl_Form_Message
                        ' Passing True to Fermer is the same for every form, so closing all
                        ' messages applies one uniform close mode.
                        Message.Fermer(True)
                    Next
                End If
            End If
            Return True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "FermerTousLesMessages", MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Chooses the view by width: at 480 pixels or less the banded view is shown, above it the
    ''' classic grid. For example, 480 selects banded and 481 selects the grid. The selected row
    ''' handles are carried over to the new view.
    ''' </summary>
    Private Sub gridControl_Message_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridControl_Message.SizeChanged
        Try
            ' While this is False, View_SelectionChanged exits at once, so the ClearSelection and
            ' SelectRow calls below neither rebuild the selection nor start a preview thread.
            m_bln_RechargerApercu = False
            If gridControl_Message.Size.Width <= 480 Then
                ' On switch en Banded
                ' --------------------
                Dim _ListerGoupeSelectionnee As List(Of Integer) = CType(gridControl_Message.MainView, ColumnView).GetSelectedRows.ToList
                gridControl_Message.MainView = AdvBandedView_Messages
                AdvBandedView_Messages.ClearSelection()            ' On enleve toutes les selection (sinon l'ancienne selection est conserve et la nouvelle est ajoutée, du coup je selectionne deux)
                For Each _GroupeSelectionne As Integer In _ListerGoupeSelectionnee
                    AdvBandedView_Messages.SelectRow(_GroupeSelectionne)
                Next
            Else
                ' Handles are collected only when the banded view is the one being left, so an
                ' empty list means nothing is reselected after the clear.
                Dim _ListerGoupeSelectionnee As New List(Of Integer)
                If gridControl_Message.MainView Is AdvBandedView_Messages Then
                    _ListerGoupeSelectionnee = AdvBandedView_Messages.GetSelectedRows.ToList
                End If
                gridControl_Message.MainView = GridView_ClassementDossier
                GridView_ClassementDossier.ClearSelection()            ' On enleve toutes les selection (sinon l'ancienne selection est conserve et la nouvelle est ajoutée, du coup je selectionne deux)
                If _ListerGoupeSelectionnee.Count > 0 Then
                    For Each _GroupeSelectionne As Integer In _ListerGoupeSelectionnee
                        GridView_ClassementDossier.SelectRow(_GroupeSelectionne)
                    Next
                End If
                ' On swith en GridView Classique
                ' ------------------------------
            End If
            ' Re-enabled only on the normal path. If an exception occurs during the swap, the flag
            ' stays False and later selection changes are ignored until the next successful
            ' resize.
            m_bln_RechargerApercu = True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "gridControl_Message_SizeChanged", MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Liste des messages"
    ''' <summary>
    ''' Replaces the banded view's group row drawing. It fills the bounds with the row appearance,
    ''' lets the default painter draw the group content, then outlines the data area with a light
    ''' grey rectangle. Handled stops the grid from drawing the row again.
    ''' </summary>
    Private Sub AdvBandedView_Messages_CustomDrawGroupRow(sender As Object, e As RowObjectCustomDrawEventArgs) Handles AdvBandedView_Messages.CustomDrawGroupRow
        Try
            Dim info As AdvBandedGridViewInfo = CType(AdvBandedView_Messages.GetViewInfo, AdvBandedGridViewInfo)
            ' The row info gives the DataBounds used for the outline; it is read from the view's
            ' current layout, so it matches the row being painted.
            Dim rowInfo As GridRowInfo = info.GetGridRowInfo(e.RowHandle)
            Dim EditorHelper As GridEditorContainerHelper = CType(AdvBandedView_Messages.GridControl.GetType.GetProperty("EditorHelper", Reflection.BindingFlags.DeclaredOnly Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(gridControl_Message, Nothing), GridEditorContainerHelper)
            Dim args As GridViewDrawArgs = New GridViewDrawArgs(e.Cache, info, e.Bounds)
            e.Appearance.FillRectangle(e.Cache, e.Bounds)
            e.Painter.DrawObject(e.Info)
            ' The rectangle is shifted one pixel up and left. For example, DataBounds (10, 20,
            ' 300, 18) gives an outline whose corner is at (9, 19) and whose size is 300 by 18.
            e.Graphics.DrawRectangle(e.Cache.GetPen(Color.LightGray), rowInfo.DataBounds.X - 1, rowInfo.DataBounds.Y - 1, rowInfo.DataBounds.Width, rowInfo.DataBounds.Height)
            e.Handled = True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AdvBandedView_Messages_CustomDrawGroupRow", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Draws a text cell of the banded list (sender, subject): its background, then its text in the row's
    ''' appearance, that is the read / unread fonts and colours of the display options (the format conditions), and
    ''' no cell lines, as the view shows none. The cells with an editor (icons, flag, date) are left to the grid.</summary>
    Private Sub AdvBandedView_Messages_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles AdvBandedView_Messages.CustomDrawCell
        Try
            If e.Column.ColumnEdit IsNot Nothing Then Exit Sub
            Dim Selectionne As Boolean = AdvBandedView_Messages.IsRowSelected(e.RowHandle)
            ' The background follows the view's selection rather than the appearance: a selected
            ' row uses the system highlight. Otherwise an empty BackColor falls back to the window
            ' colour, so a row with no back colour from the format conditions is still painted
            ' opaque.
            Using Fond As New SolidBrush(If(Selectionne, SystemColors.Highlight, If(e.Appearance.BackColor.IsEmpty, SystemColors.Window, e.Appearance.BackColor)))
                e.Graphics.FillRectangle(Fond, e.Bounds)
            End Using
            ' TextRenderer uses GDI text measuring. VerticalCenter aligns the single line in the
            ' cell height, and EndEllipsis cuts a subject that is too long and ends it with an
            ' ellipsis instead of wrapping. Selected rows switch to the highlight text colour to
            ' match the background above.
            TextRenderer.DrawText(e.Graphics, e.DisplayText, e.Appearance.Font, e.Bounds, If(Selectionne, SystemColors.HighlightText, e.Appearance.ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            e.Handled = True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AdvBandedView_Messages_CustomDrawCell", MessageBoxIcon.Error)
        End Try
    End Sub

    ' Indicateur flaguer
    ' ------------------
    Private Sub View_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles AdvBandedView_Messages.RowCellClick, GridView_ClassementDossier.RowCellClick
        Try
            If e.Column Is col_Indicateur OrElse e.Column Is BCol_Indicateur Then
                If e.Button = MouseButtons.Left Then
                    Select Case _Selection_Mode
                        Case tModeSelection.Imap
                            Dim _MessageImap As MyMessage_Imap = gridControl_Message.MainView.GetRow(e.RowHandle)
                            If _MessageImap Is Nothing Then Exit Sub
                            ' The new flag is set in memory first, so the grid shows it at once;
                            ' with Imap and Exchange the save then runs on a separate thread,
                            ' keeping the UI thread free while the server is contacted.
                            _MessageImap.SetFlag(Not _MessageImap.Flag, True)

                            ' Enregistrement du marquage (flag)
                            Dim thEnregistrerLuNonLu As New Thread(AddressOf _MessageImap.EnregistrerFlag)
                            ' The message is passed as the thread's argument. No reference to the
                            ' thread is kept, and nothing here waits for it, so a failure in the
                            ' save does not reach this handler's Catch.
                            thEnregistrerLuNonLu.Start(_MessageImap)

                        Case tModeSelection.Exchange
                            Dim _MessageExchange As MyMessage_Exchange = gridControl_Message.MainView.GetRow(e.RowHandle)
                            If _MessageExchange Is Nothing Then Exit Sub
                            _MessageExchange.SetFlag(Not _MessageExchange.Flag, True)

                            ' Enregistrement du marquage (flag)
                            Dim thEnregistrerLuNonLu As New Thread(AddressOf _MessageExchange.EnregistrerFlag)
                            thEnregistrerLuNonLu.Start(_MessageExchange)

                        Case tModeSelection.Interne
                            Dim _MessageInterne As MyMessage = gridControl_Message.MainView.GetRow(e.RowHandle)
                            If _MessageInterne Is Nothing Then Exit Sub
                            _MessageInterne.SetFlag(Not _MessageInterne.Flag, True)
                            ' Interne messages are not saved on a thread here. AppliquerToAlert is
                            ' raised with the toggled message for its handlers instead.
                            RaiseEvent AppliquerToAlert(_MessageInterne)
                    End Select
                    ' LayoutChanged forces the view to redraw the row with its new state, and
                    ' MakeRowVisible scrolls the focused row back into view. The branch is chosen
                    ' by the active view's Name because the handler may run for either view.
                    gridControl_Message.MainView.LayoutChanged()
                    Select Case gridControl_Message.MainView.Name
                        Case AdvBandedView_Messages.Name
                            AdvBandedView_Messages.MakeRowVisible(AdvBandedView_Messages.FocusedRowHandle)
                        Case GridView_ClassementDossier.Name
                            GridView_ClassementDossier.MakeRowVisible(GridView_ClassementDossier.FocusedRowHandle)
                    End Select
                End If
            End If

            ' Tested separately from the indicator block, but a click hits only one column, so at
            ' most one of the two blocks acts per click.
            If e.Column Is col_LuNonLu OrElse e.Column Is BCol_LuNonLu Then
                If e.Button = MouseButtons.Left Then
                    Select Case _Selection_Mode
                        Case tModeSelection.Imap
                            Dim _MessageImap As MyMessage_Imap = gridControl_Message.MainView.GetRow(e.RowHandle)
                            If _MessageImap Is Nothing Then Exit Sub
                            _MessageImap.DefinirCommeLu(Not _MessageImap.EstLu, True)

                            ' Enregistrement du lu / non lu
                            Dim thEnregistrerLuNonLu As New Thread(AddressOf _MessageImap.EnregistrerLuNonLu)
                            thEnregistrerLuNonLu.Start(_MessageImap)

                            ' Rafraichissement du nombre de message non lu
                            ' --------------------------------------------
                            Arbre_Dossiers.RafraichirNonLu(tModeSelection.Imap, Compter_NombreMessage_NonLu_Imap(_NoeudEnSelection.Tag.ToString, True))

                        Case tModeSelection.Exchange
                            Dim _MessageExchange As MyMessage_Exchange = gridControl_Message.MainView.GetRow(e.RowHandle)
                            If _MessageExchange Is Nothing Then Exit Sub
                            ' The count below is computed right after this in-memory change,
                            ' without waiting for the save thread started next, so it reflects the
                            ' toggled state at once.
                            _MessageExchange.DefinirCommeLu(Not _MessageExchange.EstLu, True)           ' Avec l'enregistrement dans la base de données

                            ' Enregistrement du lu / non lu
                            Dim thEnregistrerLuNonLu As New Thread(AddressOf _MessageExchange.EnregistrerLuNonLu)
                            thEnregistrerLuNonLu.Start(_MessageExchange)

                            ' Rafraichissement du nombre de message non lu
                            ' --------------------------------------------
                            Arbre_Dossiers.RafraichirNonLu(tModeSelection.Exchange, Compter_NombreMessage_NonLu_Exchange(_NoeudEnSelection.Tag.ToString, True))

                        Case tModeSelection.Interne
                            Dim _MessageInterne As MyMessage = gridControl_Message.MainView.GetRow(e.RowHandle)
                            If _MessageInterne Is Nothing Then Exit Sub
                            _MessageInterne.DefinirCommeLu(Not _MessageInterne.EstLu, True)

                            ' For internal messages the count depends on the user's mail type.
                            ' With Pop it counts by the selected folder, whose Tag is converted
                            ' with CInt and so must hold an integer. With Imap it counts all
                            ' internal unread messages. Other types leave the tree unchanged.
                            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                                Case cls_Utilisateur.TtypeMail.Pop
                                    ' Rafraichissement du nombre de message non lu
                                    ' --------------------------------------------
                                    Arbre_Dossiers.RafraichirNonLu(tModeSelection.Interne, Compter_NombreMessage_NonLu(CInt(_NoeudEnSelection.Tag)))
                                Case cls_Utilisateur.TtypeMail.Imap
                                    ' Rafraichissement du nombre de message non lu
                                    ' --------------------------------------------
                                    Arbre_Dossiers.RafraichirNonLu(tModeSelection.Interne, Compter_MessagesInterne_NonLu())
                            End Select
                    End Select
                    gridControl_Message.MainView.LayoutChanged()
                    Select Case gridControl_Message.MainView.Name
                        Case AdvBandedView_Messages.Name
                            AdvBandedView_Messages.MakeRowVisible(AdvBandedView_Messages.FocusedRowHandle)
                        Case GridView_ClassementDossier.Name
                            GridView_ClassementDossier.MakeRowVisible(GridView_ClassementDossier.FocusedRowHandle)
                    End Select
                    ' Raised after every read / unread toggle, in every mode, so listeners can
                    ' refresh their own unread totals.
                    RaiseEvent Update_NonLu()
                End If
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "View_RowCellClick", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selection on a double-click, unless the last hit information recorded for drag and
    ''' drop says the click was in the column header panel. Ouvrir is called only when the current
    ''' mode's selection list, filled by View_SelectionChanged, holds at least one message.
    ''' </summary>
    Private Sub View_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView_ClassementDossier.DoubleClick, AdvBandedView_Messages.DoubleClick
        Try
            If m_HitInfo_DragDrop IsNot Nothing Then
                ' Exit Try jumps past the mode test, so a double-click on a header neither opens a
                ' message nor raises an error.
                If m_HitInfo_DragDrop.InColumnPanel Then Exit Try
            End If
            Select Case _Selection_Mode
                Case tModeSelection.Imap
                    If _Selection_Messages_Imap.Count > 0 Then
                        Ouvrir()
                    End If
                Case tModeSelection.Exchange
                    ' The Exchange list is checked for Nothing before Count, as it is only created
                    ' once a selection change has happened in Exchange mode.
                    If _Selection_Messages_Exchange IsNot Nothing Then
                        If _Selection_Messages_Exchange.Count > 0 Then
                            Ouvrir()
                        End If
                    End If
                Case tModeSelection.Interne
                    If _Selection_Messages.Count > 0 Then
                        Ouvrir()
                    End If
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "View_DoubleClick", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts for both views. Each key is tested in its own If, so Delete and Enter act
    ''' whether or not Ctrl is held.
    ''' </summary>
    Private Sub View_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GridView_ClassementDossier.KeyDown, AdvBandedView_Messages.KeyDown
        Try
            ' Tout sélectionner
            If e.Control AndAlso e.KeyCode = Keys.A Then
                Select Case gridControl_Message.MainView.Name
                    Case AdvBandedView_Messages.Name
                        ' Select all goes to the active view, chosen by Name, as the event may
                        ' come from either view.
                        AdvBandedView_Messages.SelectAll()
                    Case GridView_ClassementDossier.Name
                        GridView_ClassementDossier.SelectAll()
                End Select
            End If

            ' Supprimer le message
            If e.KeyCode = Keys.Delete Then
                Me.Supprimer()
            End If
            If e.KeyCode = Keys.Enter Then
                Me.Ouvrir()
            End If
            If e.Control AndAlso e.KeyCode = Keys.R Then
                ' Répondre
                If CType(gridControl_Message.MainView, ColumnView).SelectedRowsCount = 1 Then
                    Repondre(e.Shift)
                End If
            End If
            If e.Control AndAlso e.KeyCode = Keys.F Then
                ' Transférer
                If CType(gridControl_Message.MainView, ColumnView).SelectedRowsCount = 1 Then
                    Transferer()
                End If
            End If
            If e.Control AndAlso e.KeyCode = Keys.P Then
                ' Imprimer
                Me.Imprimer()
            End If

            If e.Control AndAlso e.KeyCode = Keys.E Then
                ' Exporter
                Me.Exporter("")
            End If

            If e.Control AndAlso e.KeyCode = Keys.N Then
                ' Nouveau message
                Nouveau("", Nothing, -1, -1)
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "View_KeyDown", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list of selected messages of the current mode from the active view's selected
    ''' row handles, then reports it with two flags and may start a preview reload. A group row
    ''' stands for its direct child messages; each message is added once, compared by Cle.
    ''' </summary>
    Private Sub View_SelectionChanged(ByVal sender As System.Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles AdvBandedView_Messages.SelectionChanged, GridView_ClassementDossier.SelectionChanged
        Try
            ' -----------------------------------
            ' NE PAS APPLIQUER APPEL RECURSSIF
            ' -----------------------------------

            If bln_RafraichirDonnees = True Then Exit Try
            If m_bln_RechargerApercu = False Then Exit Try
            Select Case _Selection_Mode
                Case tModeSelection.Imap, tModeSelection.Mixe
                    ' Mixe shares the Imap list and is reported as Imap. Each change replaces the
                    ' list with a new one instead of clearing it, so a list handed out by an
                    ' earlier event keeps its old content.
                    _Selection_Messages_Imap = New List(Of MyMessage_Imap)
                Case tModeSelection.Interne
                    _Selection_Messages = New List(Of MyMessage)
                Case tModeSelection.Exchange
                    _Selection_Messages_Exchange = New List(Of MyMessage_Exchange)
            End Select
            ' UniquementGroupe starts True and is cleared by the first real message row;
            ' PossedeUnGroupe starts False and is set by the first group row. For example,
            ' selecting one group and one message gives False and True.
            _Selection_UniquementGroupe = True
            _Selection_PossedeUnGroupe = False
            Dim _ListerSelection As List(Of Integer) = Nothing
            Select Case gridControl_Message.MainView.Name
                Case AdvBandedView_Messages.Name
                    _ListerSelection = AdvBandedView_Messages.GetSelectedRows.ToList
                Case GridView_ClassementDossier.Name
                    _ListerSelection = GridView_ClassementDossier.GetSelectedRows.ToList
            End Select
            If _ListerSelection.Count > 0 Then
                For Each _Ligne As Integer In _ListerSelection
                    ' En mode détails, on gere les regroupement de messges compacter
                    ' --------------------------------------------------------------

                    Dim _EstUnGroupe As Boolean = False
                    Select Case gridControl_Message.MainView.Name
                        Case GridView_ClassementDossier.Name
                            _EstUnGroupe = GridView_ClassementDossier.IsGroupRow(_Ligne)
                        Case AdvBandedView_Messages.Name
                            _EstUnGroupe = AdvBandedView_Messages.IsGroupRow(_Ligne)
                    End Select
                    If _EstUnGroupe = False Then
                        _Selection_UniquementGroupe = False
                        Select Case _Selection_Mode
                            ' Imap
                            ' ----
                            Case tModeSelection.Imap, tModeSelection.Mixe
                                Dim _MyMessageImap As MyMessage_Imap = gridControl_Message.MainView.GetRow(_Ligne)
                                ' Find by Cle keeps each message once, even when it is also
                                ' reached through a selected group row.
                                If _Selection_Messages_Imap.Find(Function(c) c.Cle = _MyMessageImap.Cle) Is Nothing Then
                                    _Selection_Messages_Imap.Add(_MyMessageImap)
                                End If

                                ' Exchange
                                ' --------
                            Case tModeSelection.Exchange
                                Dim _MyMessageExchange As MyMessage_Exchange = gridControl_Message.MainView.GetRow(_Ligne)
                                If _Selection_Messages_Exchange.Find(Function(c) c.Cle = _MyMessageExchange.Cle) Is Nothing Then
                                    _Selection_Messages_Exchange.Add(_MyMessageExchange)
                                End If

                                ' Interne
                                ' --------
                            Case tModeSelection.Interne
                                Dim _MyMessageInterne As MyMessage = gridControl_Message.MainView.GetRow(_Ligne)
                                If _Selection_Messages.Find(Function(c) c.Cle = _MyMessageInterne.Cle) Is Nothing Then
                                    _Selection_Messages.Add(_MyMessageInterne)
                                End If
                        End Select
                    Else
                        _Selection_PossedeUnGroupe = True
                        ' C'est un groupe : On lister tous ces messages
                        ' ---------------------------------------------
                        ' En mode détails, on gere les regroupement de messges compacter
                        ' --------------------------------------------------------------
                        Select Case gridControl_Message.MainView.Name
                            Case AdvBandedView_Messages.Name
                                ' GetChildRowCount gives the direct children of the group.
                                ' Children that are groups themselves are skipped, so messages
                                ' inside a nested subgroup are added only when that subgroup is
                                ' selected too.
                                For i As Integer = 0 To AdvBandedView_Messages.GetChildRowCount(_Ligne) - 1
                                    Dim ChildRowHandle As Integer = AdvBandedView_Messages.GetChildRowHandle(_Ligne, i)
                                    ' Est-ce un sous-groupe?
                                    ' ----------------------
                                    If AdvBandedView_Messages.IsGroupRow(ChildRowHandle) = False Then
                                        Select Case _Selection_Mode
                                            ' Imap
                                            ' ----
                                            Case tModeSelection.Imap, tModeSelection.Mixe
                                                Dim _MyMessageImap As MyMessage_Imap = gridControl_Message.MainView.GetRow(ChildRowHandle)
                                                ' A child handle without a data object is skipped,
                                                ' unlike the direct message rows above, whose Cle is
                                                ' read without a Nothing check.
                                                If _MyMessageImap Is Nothing = False Then
                                                    If _Selection_Messages_Imap.Find(Function(c) c.Cle = _MyMessageImap.Cle) Is Nothing Then
                                                        _Selection_Messages_Imap.Add(_MyMessageImap)
                                                    End If
                                                End If

                                                ' Interne
                                                ' --------
                                            Case tModeSelection.Interne
                                                Dim _MyMessageInterne As MyMessage = gridControl_Message.MainView.GetRow(ChildRowHandle)
                                                If _MyMessageInterne Is Nothing = False Then
                                                    If _Selection_Messages.Find(Function(c) c.Cle = _MyMessageInterne.Cle) Is Nothing Then
                                                        _Selection_Messages.Add(_MyMessageInterne)
                                                    End If
                                                End If

                                                ' Exchange
                                                ' --------
                                            Case tModeSelection.Exchange
                                                Dim _MyMessageExchange As MyMessage_Exchange = gridControl_Message.MainView.GetRow(ChildRowHandle)
                                                If _MyMessageExchange Is Nothing = False Then
                                                    If _Selection_Messages_Exchange Is Nothing = False Then
                                                        If _Selection_Messages_Exchange.Find(Function(c) c.Cle = _MyMessageExchange.Cle) Is Nothing Then
                                                            _Selection_Messages_Exchange.Add(_MyMessageExchange)
                                                        End If
                                                    End If
                                                End If
                                        End Select
                                    End If
                                Next
                            Case GridView_ClassementDossier.Name
                                ' Same expansion for the classic grid: its own GetChildRowCount,
                                ' GetChildRowHandle and IsGroupRow are used, since the handles
                                ' belong to whichever view is active.
                                For i As Integer = 0 To GridView_ClassementDossier.GetChildRowCount(_Ligne) - 1
                                    Dim ChildRowHandle As Integer = GridView_ClassementDossier.GetChildRowHandle(_Ligne, i)
                                    ' Est-ce un sous-groupe?
                                    ' ----------------------
                                    If GridView_ClassementDossier.IsGroupRow(ChildRowHandle) = False Then
                                        Select Case _Selection_Mode
                                            ' Imap
                                            ' ----
                                            Case tModeSelection.Imap, tModeSelection.Mixe
                                                Dim _MyMessageImap As MyMessage_Imap = gridControl_Message.MainView.GetRow(ChildRowHandle)
                                                If _MyMessageImap Is Nothing = False Then
                                                    If _Selection_Messages_Imap.Find(Function(c) c.Cle = _MyMessageImap.Cle) Is Nothing Then
                                                        _Selection_Messages_Imap.Add(_MyMessageImap)
                                                    End If
                                                End If

                                                ' Interne
                                                ' --------
                                            Case tModeSelection.Interne
                                                Dim _MyMessageInterne As MyMessage = gridControl_Message.MainView.GetRow(ChildRowHandle)
                                                If _MyMessageInterne Is Nothing = False Then
                                                    If _Selection_Messages.Find(Function(c) c.Cle = _MyMessageInterne.Cle) Is Nothing Then
                                                        _Selection_Messages.Add(_MyMessageInterne)
                                                    End If
                                                End If

                                                ' Exchange
                                                ' --------
                                            Case tModeSelection.Exchange
                                                Dim _MyMessageExchange As MyMessage_Exchange = gridControl_Message.MainView.GetRow(ChildRowHandle)
                                                If _MyMessageExchange Is Nothing = False Then
                                                    If _Selection_Messages_Exchange Is Nothing = False Then
                                                        If _Selection_Messages_Exchange.Find(Function(c) c.Cle = _MyMessageExchange.Cle) Is Nothing Then
                                                            _Selection_Messages_Exchange.Add(_MyMessageExchange)
                                                        End If
                                                    End If
                                                End If
                                        End Select
                                    End If

                                Next
                        End Select
                    End If
                Next
            Else
                ' With nothing selected, both flags are False and the freshly created empty list
                ' is still sent in the event below.
                _Selection_UniquementGroupe = False
                _Selection_PossedeUnGroupe = False
            End If

            Select Case _Selection_Mode
                Case tModeSelection.Imap, tModeSelection.Mixe
                    ' Listeners receive the list, both flags and the mode; Mixe is sent as Imap,
                    ' matching the list it filled.
                    RaiseEvent SelectionChanged(_Selection_Messages_Imap, _Selection_UniquementGroupe, _Selection_PossedeUnGroupe, tModeSelection.Imap)
                Case tModeSelection.Interne
                    RaiseEvent SelectionChanged(_Selection_Messages, _Selection_UniquementGroupe, _Selection_PossedeUnGroupe, tModeSelection.Interne)
                Case tModeSelection.Exchange
                    RaiseEvent SelectionChanged(_Selection_Messages_Exchange, _Selection_UniquementGroupe, _Selection_PossedeUnGroupe, tModeSelection.Exchange)
            End Select

            ' The preview is reloaded only when a preview layout is chosen. Each selection change
            ' starts a new thread running AfficherApercu, and nothing here waits for it or stops
            ' an earlier one.
            If Disposition <> tModeDispositionApercu.Aucun Then
                Dim thRechargementApercu As New Thread(AddressOf AfficherApercu)
                thRechargementApercu.Start()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "View_SelectionChanged", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region ' ------------------------------------------------------------------------------------------------


End Class
End Namespace
