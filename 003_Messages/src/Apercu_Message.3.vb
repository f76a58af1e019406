' Drives the preview pane of the mail screen, the recipient and sender fields, the attachment list
' and the message body. A single left click on a recipient field selects the one address under the
' caret, between semicolons. Each field's context menu is trimmed and given entries that raise
' NouveauMessage or add the selection to the contacts. Attachments can be opened, each on its own
' thread, or copied to the clipboard as files. The body is loaded from _MessageCourant, and when
' several messages are selected, a summary of tiles replaces it; _MessageCourant,
' _CustomUriService and m_MesMessages carry the state these paths share.
Imports DevExpress.XtraSpellChecker
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker.Native
Imports DevExpress.XtraEditors.ViewInfo
Imports Microsoft.Exchange.WebServices.Data
Imports System.IO
Imports DevExpress.XtraBars
Imports DevComponents.DotNetBar.Controls
Imports System.Text
Imports chilkat
Imports DevExpress.Utils.Drawing
Partial Public Class Apercu_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Calendar panel and label; AfficherMessage hides both whenever a group of messages is shown
    ''' instead of a single one.
    ''' </summary>
    Private WithEvents pan_Calendrier As DevExpress.XtraEditors.PanelControl
    Private WithEvents lbl_Calendrier As DevExpress.XtraEditors.LabelControl

#Region "Picèces jointes"

    Private Sub PJ_SelectionnerTout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_PJ_Selectiontout.ItemClick
        Try
            ' Selecting every item fires the list's usual selection events, so the open and copy
            ' actions below then act on all attachments.
            For Each element As ListViewItem In ListViewExPj.Items
                element.Selected = True
            Next
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "PJ_SelectionnerTout_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Destinataires"

#Region "MemoEdit"

    Private Sub MemoEdit_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MemoEdit_A.MouseDown, MemoEdit_Cc.MouseDown, MemoEdit_Cci.MouseDown
        Try
            Dim _ME As MemoEdit = CType(sender, MemoEdit)
            ' Runs only on a single left click, so double clicks and right clicks keep the
            ' editor's default selection behaviour.
            If e.Clicks = 1 AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
                Dim indexToutDroite As Integer = _ME.Text.IndexOf(";", _ME.SelectionStart)
                Dim indexToutGauche As Integer = _ME.Text.Substring(0, _ME.SelectionStart).LastIndexOf(";")
                ' With no semicolon on either side, the field holds a single address, so the whole
                ' text is selected.
                If indexToutDroite = -1 AndAlso indexToutGauche = -1 Then
                    _ME.SelectionStart = 0
                    _ME.SelectionLength = _ME.Text.Length
                ElseIf indexToutGauche <> -1 AndAlso indexToutDroite = -1 Then
                    _ME.SelectionStart = indexToutGauche + 1
                    _ME.SelectionLength = _ME.Text.Length - indexToutGauche
                ElseIf indexToutGauche = -1 AndAlso indexToutDroite <> -1 Then
                    _ME.SelectionStart = 0
                    _ME.SelectionLength = indexToutDroite
                Else
                    _ME.SelectionStart = indexToutGauche + 1
                    _ME.SelectionLength = (indexToutDroite - indexToutGauche) - 1
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MemoEdit_MouseDown", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MemoEdit_BeforeShowMenu(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs) Handles MemoEdit_A.BeforeShowMenu, MemoEdit_Cc.BeforeShowMenu, MemoEdit_Cci.BeforeShowMenu
        Try
            'Ajout Envoyer message
            e.Menu.Items(0).Visible = False
            e.Menu.Items(1).Visible = False
            e.Menu.Items(2).Image = My.Resources.copy_16
            e.Menu.Items(3).Visible = False
            e.Menu.Items(4).Visible = False
            e.Menu.Items(5).Image = My.Resources.selection_16
            ' The send entry is appended only while the menu holds exactly six items, so a menu
            ' that already carries it does not get a second copy, and it lands at index 6.
            If e.Menu.Items.Count = 6 Then
                Dim dxMenuItem As DXMenuItem = New DXMenuItem("Envoyer un message")
                dxMenuItem.BeginGroup = True
                dxMenuItem.Image = My.Resources.mail_16
                ' The handler is chosen by the sender's name, so each field sends its own
                ' SelectedText.
                Select Case CType(sender, MemoEdit).Name
                    Case MemoEdit_A.Name
                        AddHandler dxMenuItem.Click, AddressOf EnvoyerMessageToSelection_A
                    Case MemoEdit_Cc.Name
                        AddHandler dxMenuItem.Click, AddressOf EnvoyerMessageToSelection_Cc
                    Case MemoEdit_Cci.Name
                        AddHandler dxMenuItem.Click, AddressOf EnvoyerMessageToSelection_Cci
                End Select
                e.Menu.Items.Add(dxMenuItem)
            End If
            'Activer ajout du selection
            Dim chaine As String = CType(sender, MemoEdit).SelectedText
            ' The selection counts as a valid target if it passes the mail check, if it exactly
            ' matches a known user's login, or if it matches a distribution-list label of the
            ' current user.
            Dim EstValideMail As Boolean = Defaut.Verifier_Mail(chaine)
            If Not EstValideMail Then
                For Each _User As cls_Utilisateur In m_MesMessages.Utilisateurs
                    If _User.Login.Equals(chaine) Then
                        EstValideMail = True
                        Exit For
                    End If
                Next
                If Not EstValideMail Then
                    Using Tadp_ListeDiffusion As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSIONTableAdapter
                        Using Dt_ListeDiffusion As New dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable
                            Tadp_ListeDiffusion.Connection = m_MesMessages.Connexion_Valnenia.Connection
                            ' FillByLibelle filters by the current login and the text. Each
                            ' returned row is still compared with Equals, so only an exact label
                            ' match enables sending.
                            Tadp_ListeDiffusion.FillByLibelle(Dt_ListeDiffusion, m_MesMessages.Connexion_Valnenia.Utilisateur.Login, chaine)
                            If Dt_ListeDiffusion.Rows.Count > 0 Then
                                For Each _Row As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow In Dt_ListeDiffusion
                                    If _Row.Libelle.Equals(chaine) Then
                                        EstValideMail = True
                                        Exit For
                                    End If
                                Next
                            End If
                        End Using
                    End Using
                End If
            End If
            ' Only the send entry at index 6 depends on the check; the add-to-contacts entry is
            ' added at index 7 and stays enabled.
            e.Menu.Items(6).Enabled = EstValideMail
            'Ajout Ajouter Aux Contacts
            If e.Menu.Items.Count = 7 Then
                Dim dxMenuItem As DXMenuItem = New DXMenuItem("Ajouter aux contacts")
                dxMenuItem.BeginGroup = True
                dxMenuItem.Image = My.Resources.businessperson_add_16
                Select Case CType(sender, MemoEdit).Name
                    Case MemoEdit_A.Name
                        AddHandler dxMenuItem.Click, AddressOf AjouterSelectionAuxContacts_A
                    Case MemoEdit_Cc.Name
                        AddHandler dxMenuItem.Click, AddressOf AjouterSelectionAuxContacts_Cc
                    Case MemoEdit_Cci.Name
                        AddHandler dxMenuItem.Click, AddressOf AjouterSelectionAuxContacts_Cci
                End Select
                e.Menu.Items.Add(dxMenuItem)
            End If

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MemoEdit_BeforeShowMenu", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    Private Sub AfficherMailsExpediteur(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Be_De.ButtonClick
        Try
            ' Opens a modal list of mails for the current message's sender. The SQL connection is
            ' always passed, and the IMAP or Exchange connection is passed to match the user's
            ' mail type. Other types, such as POP, get neither.
            Using _Frm As New frm_Mails_Expediteur(_MessageCourant)
                _Frm.Connexion_SQL = m_MesMessages.Connexion_Valnenia
                If m_MesMessages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap Then
                    _Frm.Connexion_IMAP = m_MesMessages.ConnexionIMAP
                ElseIf m_MesMessages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Exchange Then
                    _Frm.Connexion_Exchagne = m_MesMessages.ConnexionExchange
                End If
                _Frm.ShowDialog()
            End Using
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AfficherMailsExpediteur", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Expediteur_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Be_De.MouseDown
        Try
            ' A single left click selects the whole sender field, since it holds one address.
            If e.Clicks = 1 AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
                Be_De.SelectionStart = 0
                Be_De.SelectionLength = Be_De.Text.Length
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Expediteur_MouseDown", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the recipients' menu, but sending uses the current message's sender address
    ''' rather than the selected text, and no validity check is made.
    ''' </summary>
    Private Sub Expediteur_BeforeShowMenu(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs) Handles Be_De.BeforeShowMenu
        Try
            'Ajout Envoyer message
            e.Menu.Items(0).Visible = False
            e.Menu.Items(1).Visible = False
            e.Menu.Items(2).Image = My.Resources.copy_16
            e.Menu.Items(3).Visible = False
            e.Menu.Items(4).Visible = False
            e.Menu.Items(5).Image = My.Resources.selection_16
            If e.Menu.Items.Count = 6 Then
                Dim dxMenuItem As DXMenuItem = New DXMenuItem("Envoyer un message")
                dxMenuItem.BeginGroup = True
                dxMenuItem.Image = My.Resources.mail_16
                AddHandler dxMenuItem.Click, AddressOf EnvoyerMessageToSelection_De
                e.Menu.Items.Add(dxMenuItem)
            End If
            'Ajout Ajouter aux Contacts
            If e.Menu.Items.Count = 7 Then
                Dim dxMenuItem As DXMenuItem = New DXMenuItem("Ajouter aux contacts")
                dxMenuItem.BeginGroup = True
                dxMenuItem.Image = My.Resources.businessperson_add_16
                AddHandler dxMenuItem.Click, AddressOf AjouterSelectionAuxContacts_De
                e.Menu.Items.Add(dxMenuItem)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Expediteur_BeforeShowMenu", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Menus contextuels picèces jointes"

    Private Sub OuvrirPJ()
        Try
            ' More than five selected attachments triggers a confirmation, and answering No opens
            ' nothing.
            If ListViewExPj.SelectedItems.Count > 5 Then
                If XtraMessageBox.Show("Ouvrir beaucoup de fichiers peut prendre du temps. Êtes-vous sûr de vouloir ouvrir ces " & ListViewExPj.SelectedItems.Count & " fichiers ?", "Ouvrir pièces jointes", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            For Each _LvIt As ListViewItem In ListViewExPj.SelectedItems
                ' Items without a Tag carry no attachment and are skipped.
                If _LvIt.Tag IsNot Nothing Then
                    ' Each attachment is opened on its own thread, with Ouvrir(True), so slow
                    ' openings do not block the interface.
                    Dim t As New System.Threading.Thread(Sub(_PJ As PiecesJointe) _PJ.Ouvrir(True))
                    t.Start(CType(_LvIt.Tag, PiecesJointe))
                End If
            Next
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "OuvrirPJ", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CopierPJ()
        Try
            Dim _screenshots As List(Of String) = New List(Of String)
            ' The selection is first copied into a separate list, and the paths are then read from
            ' that copy.
            Dim selLvIt As New List(Of ListViewItem)
            For Each _LvIt As ListViewItem In ListViewExPj.SelectedItems
                selLvIt.Add(_LvIt)
            Next
            For Each _LvIt As ListViewItem In selLvIt
                Dim PieceJointe As PiecesJointe = CType(_LvIt.Tag, PiecesJointe)
                ' The full path of each attachment goes into the drop list; every selected item is
                ' expected to carry a PiecesJointe in its Tag.
                _screenshots.Add(PieceJointe.CheminComplet)
            Next
            If _screenshots.Count > 0 Then
                Dim files As System.Windows.Forms.DataObject = New System.Windows.Forms.DataObject()
                ' The FileDrop format lets the clipboard be pasted as files, for example into
                ' Explorer. The second argument of SetDataObject keeps the data after the
                ' application closes. An empty selection leaves the clipboard unchanged.
                files.SetData(System.Windows.Forms.DataFormats.FileDrop, True, _screenshots.ToArray)
                Clipboard.SetDataObject(files, True)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "CopierPJ", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Selection"

    Private Sub SizeMemoEdit(ByVal o As MemoEdit)
        Try
            ' A blank field collapses to 13 pixels, and its parent is always kept 13 pixels taller
            ' than the field.
            If o.Text.Trim = "" Then
                o.Height = 13
                o.Parent.Height = o.Height + 13
            Else
                Using memoEditVi As MemoEditViewInfo = TryCast(o.GetViewInfo, MemoEditViewInfo)
                    Using G As GraphicsCache = New GraphicsCache(o.CreateGraphics)
                        ' Asks the editor's view info for the height the text needs at the current
                        ' text width. A result of 16 is treated as 13, the single-line height used
                        ' for an empty field.
                        Dim ActuelHeight As Integer = CType(memoEditVi, IHeightAdaptable).CalcHeight(G, memoEditVi.MaskBoxRect.Width)
                        If ActuelHeight = 16 Then ActuelHeight = 13
                        Dim args As DevExpress.Utils.Drawing.ObjectInfoArgs = New DevExpress.Utils.Drawing.ObjectInfoArgs()
                        Dim Marge As Integer = 0
                        ' When a scroll bar is showing, 5 pixels are taken off the width before
                        ' the border bounds are worked out.
                        If o.Properties.ScrollBars <> ScrollBars.None Then Marge = 5
                        args.Bounds = New Rectangle(0, 0, memoEditVi.ClientRect.Width - Marge, ActuelHeight)
                        ' Turns the content height into the full control height, borders included.
                        Dim boundsCalc As Rectangle = memoEditVi.BorderPainter.CalcBoundsByClientRectangle(args)
                        Dim realHeight As Integer = boundsCalc.Height
                        If realHeight <> o.Height Then
                            ' The height is capped at 54 pixels, and past that a vertical scroll
                            ' bar is shown. Below the cap the scroll bar is removed and the field
                            ' fits its text exactly.
                            If realHeight >= 54 Then
                                o.Properties.ScrollBars = ScrollBars.Vertical
                                o.Height = 54
                            Else
                                o.Properties.ScrollBars = ScrollBars.None
                                o.Height = realHeight
                            End If
                            ' The parent is resized only when the field's height has changed,
                            ' keeping the 13-pixel margin.
                            o.Parent.Height = o.Height + 13
                        End If
                    End Using
                End Using
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SizeMemoEdit", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub EnvoyerMessageToSelection_A(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Mail As String = MemoEdit_A.SelectedText
            ' A blank or whitespace-only selection raises nothing; otherwise the trimmed text goes
            ' out with NouveauMessage.
            If Mail.Trim().Equals("") Then Exit Sub
            RaiseEvent NouveauMessage(Mail.Trim)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "EnvoyerMessageToSelection", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub EnvoyerMessageToSelection_Cc(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Mail As String = MemoEdit_Cc.SelectedText
            If Mail.Trim().Equals("") Then Exit Sub
            RaiseEvent NouveauMessage(Mail.Trim)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "EnvoyerMessageToSelection", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub EnvoyerMessageToSelection_Cci(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Mail As String = MemoEdit_Cci.SelectedText
            If Mail.Trim().Equals("") Then Exit Sub
            RaiseEvent NouveauMessage(Mail.Trim)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "EnvoyerMessageToSelection", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub EnvoyerMessageToSelection_De(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Unlike the recipient handlers, this uses the stored sender address of the current
            ' message, whatever is selected in the field.
            Dim Mail As String = _MessageCourant.Expediteur_Mail
            If Mail.Trim().Equals("") Then Exit Sub
            RaiseEvent NouveauMessage(Mail.Trim)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "EnvoyerMessageToSelection", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    Private Sub ChargerMessage()
        Try
            ' Messages with related content, such as embedded images, are read through a custom
            ' URI stream provider so the rich editor can resolve their resources.
            If _MessageCourant.RelatedContent Then
                ' The provider is created and registered with the editor's IUriStreamService once;
                ' later messages only swap its MyMessage.
                If _CustomUriService Is Nothing Then
                    _CustomUriService = New CustomUriStreamProvider(_MessageCourant, m_MesMessages.Connexion_Valnenia)
                    CType(RichEditControl_Message.GetService(GetType(DevExpress.Office.Services.IUriStreamService)), DevExpress.Office.Services.IUriStreamService).RegisterProvider(_CustomUriService)
                Else
                    _CustomUriService.MyMessage = _MessageCourant
                End If
                ' The HTML is read from the provider's Fichier using the system default encoding.
                Using _StreamReader As New StreamReader(_CustomUriService.Fichier, Encoding.Default)
                    RichEditControl_Message.HtmlText = _StreamReader.ReadToEnd()
                    _StreamReader.Close()
                End Using
            Else
                RichEditControl_Message.HtmlText = _MessageCourant.Message
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "ChargerMessage", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Shared Function EncoderHtml(ByVal valeur As Object) As String
        ' Convert.ToString turns Nothing into an empty string, and HtmlEncode escapes characters
        ' such as < and & so sender and subject text cannot break the tile markup.
        Return System.Net.WebUtility.HtmlEncode(Convert.ToString(valeur))
    End Function

    Friend Sub AfficherMessage(ByVal _Messages As List(Of Object))
        ' Calls from another thread are sent to the UI thread through the _AfficherMessage_Groupe
        ' delegate before any control is touched.
        If Me.InvokeRequired Then
            Me.Invoke(_AfficherMessage_Groupe, _Messages)
        Else
            Try
                ' No single message stays current while a group is shown, so handlers that read
                ' _MessageCourant do not act on a stale one.
                _MessageCourant = Nothing
                If _Messages.Count > 0 Then
                    lcTitle.Visible = True
                    ' The title shows the count with singular or plural wording: 1 gives "Message"
                    ' and 3 gives "Messages".
                    lcTitle.Text = String.Format("<size=+7> <size=-3><b>{0}</b> <size=-3>{1}", _Messages.Count, IIf(_Messages.Count = 1, "Message", "Messages"))
                    ' The summary HTML is MessageTile, then one MessageTileEx tile per non-null
                    ' message (sender, reception date, subject), then MessageTileEnd.
                    Dim HtmlContent As String = MessageTile
                    For Each _Msg As Object In _Messages
                        If _Msg IsNot Nothing Then
                            ' The cast is chosen by the user's mail type, so every object in the
                            ' list must be of that type's message class.
                            Select Case m_MesMessages.Connexion_Valnenia.Utilisateur.TypeMail
                                Case cls_Utilisateur.TtypeMail.Imap
                                    Dim _MsgImap As MyMessage_Imap = CType(_Msg, MyMessage_Imap)
                                    HtmlContent &= String.Format(MessageTileEx, EncoderHtml(_MsgImap.Expediteur), _MsgImap.DateReception, EncoderHtml(_MsgImap.Objet))
                                Case cls_Utilisateur.TtypeMail.Pop
                                    Dim _MsgPop As MyMessage = CType(_Msg, MyMessage)
                                    HtmlContent &= String.Format(MessageTileEx, EncoderHtml(_MsgPop.Expediteur), _MsgPop.DateReception, EncoderHtml(_MsgPop.Objet))
                                Case cls_Utilisateur.TtypeMail.Exchange
                                    Dim _MsgExchange As MyMessage_Exchange = CType(_Msg, MyMessage_Exchange)
                                    HtmlContent &= String.Format(MessageTileEx, EncoderHtml(_MsgExchange.Expediteur), _MsgExchange.DateReception, EncoderHtml(_MsgExchange.Objet))
                            End Select
                        End If
                    Next
                    HtmlContent &= MessageTileEnd
                    ' The custom URI provider is deactivated before the summary HTML replaces the
                    ' body that used it.
                    If _CustomUriService IsNot Nothing Then _CustomUriService.Desactiver()
                    RichEditControl_Message.HtmlText = HtmlContent
                Else
                    lcTitle.Visible = False
                End If
                'Calendrier
                lbl_Calendrier.Visible = False
                'LayoutControl
                LayoutControl1.Visible = False
                'Picece jointes
                ListViewExPj.Items.Clear()
                ' The single-message parts (calendar, layout, attachments, image button, file
                ' preview) are hidden even when the list is empty, leaving only the rich editor
                ' visible.
                pan_PJs.Visible = False
                'Afficher Image
                btn_AfficherImages.Visible = False
                'Message
                RichEditControl_Message.Visible = True
                'Calendrier
                BarCalendrier.Visible = False
                pan_Calendrier.Visible = False
                'Fichier
                Apercu_Fichier.Visible = False
                ' Called last, after the file preview has been hidden, so it works from the
                ' updated visibility.
                GererAffichageApercuFichier()
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AfficherMessage", MessageBoxIcon.Error)
            End Try
        End If
    End Sub

End Class
