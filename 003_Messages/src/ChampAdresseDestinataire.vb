' Turns free text typed into a rich text box into recipient tokens: each accepted entry becomes an
' icon plus an underlined, protected address followed by an unprotected "; ", and
' m_ListeDestinataire holds one row (address, type, name) for each token. While the user types,
' the text after the last separator is matched against distribution lists, contacts, contact
' interlocutors (through table adapters on the injected connection) and the injected user list,
' filling m_ListeMail, which backs a suggestion popup grid. Typing the separator key, picking a
' grid row or leaving the field commits text through Ajouter or AjouterAdresse. Every insertion or
' removal ends in ModificationDuTexte, which resizes the control and raises the size and change
' events. Users and Connexion_SQL are read by the lookups, so the host sets them before the user
' types.
Imports System.Data.SqlClient
Imports DevExpress.Data
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports Messages.dst_ListeDiffusionTableAdapters
Imports Messages.dst_ContactTableAdapters
Imports DevExpress.XtraEditors
Public Class ChampAdresseDestinataire

#Region "Constantes"
    Private Const MSG_TITLE As String = "Champ Adresse"
    ''' <summary>
    ''' Upper bound in pixels for the control height computed by ModificationDuTexte once the text
    ''' wraps.
    ''' </summary>
    Private Const HAUTEUR_MAX As Integer = 82
#End Region

#Region "Déclaration des variables"
    ''' <summary>
    ''' Raised at the end of every ModificationDuTexte run, so it fires after each add, delete and
    ''' resize, even when the recipient table did not change.
    ''' </summary>
    Public Event DestinatairesModified()
    ''' <summary>
    ''' Carries the height just applied to the control so the host can re-layout around it.
    ''' </summary>
    Public Event TailleChangee(sender As ChampAdresseDestinataire, _NouvelleHauteur As Integer)
    ''' <summary>
    ''' Set by KeyUp while a lookup runs. Valider skips one call when this is True and
    ''' blnKeyPressTermine is False, so a focus change during a search does not commit the
    ''' half-typed text.
    ''' </summary>
    Dim blnDansLeChamp As Boolean
    Dim blnKeyPressTermine As Boolean
    ''' <summary>
    ''' True while the suggestion popup is shown. Valider returns at once while it is set, so
    ''' LostFocus does not commit the fragment the user is still completing. Leave clears it first.
    ''' </summary>
    Dim blnPopupEnCours As Boolean = False
    Dim m_bln_NePasSelectionner As Boolean
    ''' <summary>
    ''' Suggestion rows shown in the popup grid, rebuilt on each searching key release.
    ''' </summary>
    Dim m_ListeMail As DataTable
    ''' <summary>
    ''' Committed recipients, one row per token in TxtDest, in insertion order.
    ''' </summary>
    Dim m_ListeDestinataire As DataTable
    Dim m_HauteurActuelle As Integer
    ''' <summary>
    ''' When True, KeyUp skips the list, contact and interlocutor queries and suggests only matching
    ''' user logins.
    ''' </summary>
    Dim m_UniquementInterne As Boolean = False
    Dim m_Users As List(Of cls_Utilisateur)
    Dim m_Connexion_SQL As tConnexion
    Dim lastShiftKey As Boolean = False
#End Region

#Region "CycleDeVie"
    ''' <summary>
    ''' Builds both table schemas. The grid is bound to m_ListeMail once here, so later code only
    ''' clears and adds rows and never replaces the table.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        m_ListeMail = New DataTable
        m_ListeMail.Columns.Add("Mail", GetType(String))
        m_ListeMail.Columns.Add("NomComplet", GetType(String))
        m_ListeMail.Columns.Add("AdresseMailComplet", GetType(String))
        m_ListeMail.Columns.Add("TypeImage", GetType(Integer))
        m_ListeMail.Columns.Add("TypeContact", GetType(Integer))
        GridControl_ChoixMail.DataSource = m_ListeMail
        m_ListeDestinataire = New DataTable
        m_ListeDestinataire.Columns.Add("Adresse", GetType(String))
        m_ListeDestinataire.Columns.Add("TypeDestinataire", GetType(Integer))
        m_ListeDestinataire.Columns.Add("Nom", GetType(String))
    End Sub
#End Region

#Region "Properties"
    WriteOnly Property Users As List(Of cls_Utilisateur)
        Set(_NewValue As List(Of cls_Utilisateur))
            m_Users = _NewValue
        End Set
    End Property
    WriteOnly Property Connexion_SQL As tConnexion
        Set(_NewValue As tConnexion)
            m_Connexion_SQL = _NewValue
        End Set
    End Property
    ''' <summary>
    ''' Based on the table, not the text, so free text that was never committed does not count.
    ''' </summary>
    Friend ReadOnly Property PossedeDestinataire As Boolean
        Get
            Return (m_ListeDestinataire.Rows.Count > 0)
        End Get
    End Property
    ''' <summary>
    ''' The getter returns the live internal table, so edits made by a caller change this control's
    ''' recipient list directly.
    ''' </summary>
    Friend Property Destinataires As DataTable
        Get
            Return m_ListeDestinataire
        End Get
        Set(_NewValue As DataTable)
            ' The setter empties both table and text, then re-adds each incoming row through
            ' AjouterAdresse so tokens and icons are redrawn. The source needs Adresse,
            ' TypeDestinataire and Nom columns, and Nothing just leaves the field empty.
            m_ListeDestinataire.Rows.Clear()
            TxtDest.Text = ""
            If _NewValue IsNot Nothing Then
                For Each laLigne As DataRow In _NewValue.Rows
                    Call AjouterAdresse(laLigne("Adresse").ToString(), CType(laLigne("TypeDestinataire"), tTypeContact), laLigne("Nom").ToString())
                Next
            End If
        End Set
    End Property
    ''' <summary>
    ''' Writes raw text only; m_ListeDestinataire is not updated, so the text becomes tokens only
    ''' once it is validated.
    ''' </summary>
    Friend WriteOnly Property Texte As String
        Set(_NewValue As String)
            TxtDest.Text = _NewValue
        End Set
    End Property
    Friend ReadOnly Property PossedeFocus As Boolean
        Get
            Return TxtDest.Focused
        End Get
    End Property
    Friend WriteOnly Property UniquementInterne() As Boolean
        Set(_NewValue As Boolean)
            m_UniquementInterne = _NewValue
        End Set
    End Property
#End Region

#Region "Control Events"
    ''' <summary>
    ''' Clears the popup flag before calling Valider, because Valider does nothing while the flag is
    ''' set and leaving the control must commit pending text.
    ''' </summary>
    Private Sub ChampAdresseDestinataire_Leave(sender As Object, e As EventArgs) Handles MyBase.Leave
        If blnPopupEnCours Then blnPopupEnCours = False
        Valider()
    End Sub
    ''' <summary>
    ''' Two paths: the separator key commits the fragment just typed, and any other key re-runs the
    ''' suggestion search on the text after the last separator.
    ''' </summary>
    Private Sub TxtDest_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDest.KeyUp
        If e.KeyCode = Keys.ShiftKey Then lastShiftKey = True
        Try
            ' Arrow keys move the grid selection in KeyDown and must not restart the search, which
            ' would clear the rows being navigated.
            If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then Exit Sub
            ' The period key counts as a separator only when unshifted with Caps Lock off, or
            ' shifted with Caps Lock on.
            If e.KeyCode = Keys.OemPeriod AndAlso ((Not e.Shift And Not lastShiftKey And Not Control.IsKeyLocked(Keys.CapsLock)) Or (e.Shift And Not lastShiftKey And Control.IsKeyLocked(Keys.CapsLock))) Then
                ' A caret inside a protected token means the key landed in an existing recipient,
                ' which is left as is.
                If TxtDest.SelectionProtected Then Exit Sub
                ' SelectionStart - 1 is the index of the period just typed. The loop scans
                ' backwards from the character before it to the nearest ";" or null char, and
                ' posSeparDebut stays 0 when none is found.
                Dim indexCurseur = TxtDest.SelectionStart - 1
                Dim posSeparDebut As Integer = 0
                Dim textSourceAdresses As String = TxtDest.Text
                For i As Integer = (indexCurseur - 1) To 0 Step -1
                    If textSourceAdresses.Chars(i) = ";" Or textSourceAdresses.Chars(i) = vbNullChar Then
                        posSeparDebut = i
                        Exit For
                    End If
                Next
                ' Moves the caret just past the separator so SelectionProtected reports whether
                ' the fragment starts inside an existing token.
                TxtDest.SelectionStart = posSeparDebut + 1
                If Not TxtDest.SelectionProtected Then
                    Dim adresseTapee As String = ""
                    ' Example without a separator: "ab." gives indexCurseur 2 and Substring(0, 2)
                    ' = "ab". With one: "x@y; ab." gives posSeparDebut 3 and Substring(4, 3) = "
                    ' ab", which Ajouter trims. The period is excluded in both cases.
                    If posSeparDebut = 0 Then
                        adresseTapee = textSourceAdresses.Substring(posSeparDebut, indexCurseur).Trim.Replace(";", "")
                    Else
                        adresseTapee = textSourceAdresses.Substring(posSeparDebut + 1, indexCurseur - posSeparDebut - 1)
                    End If
                    ' Deletes from the separator to the end of the text, including the ";" itself.
                    ' If Ajouter accepts the fragment, InsererAdresseDansTexte sees a text that no
                    ' longer ends in ";" and writes a fresh "; " in front of the new token. A
                    ' rejected fragment is still removed from the text.
                    TxtDest.SelectionStart = posSeparDebut
                    TxtDest.SelectionLength = textSourceAdresses.Length
                    TxtDest.SelectedText = ""
                    If adresseTapee <> "" Then Call Ajouter(adresseTapee)
                End If

                blnPopupEnCours = False
                Popup_ChoixMail.HidePopup()
                ' The caret goes back to the end so typing continues after the last token.
                TxtDest.SelectionStart = TxtDest.TextLength

                Exit Sub
            End If
            ' Marks a search as running until the flag is set back to True at the end of the
            ' block, which Valider checks.
            blnDansLeChamp = True
            blnKeyPressTermine = False
            If TxtDest.SelectionProtected Then Exit Sub
            Try
                Dim textSourceAdresses As String = TxtDest.Text
                Dim posSeparDebut As Integer = 0
                Dim indexCurseur = TxtDest.SelectionStart
                ' Unlike the separator path, this scan starts at the end of the text, so the
                ' search term is always the text after the last ";", wherever the caret is.
                ' Example: "x@y; du" gives posSeparDebut 3, and "; du" is trimmed to "du".
                For i As Integer = (textSourceAdresses.Length - 1) To 0 Step -1
                    If textSourceAdresses.Chars(i) = ";" Or textSourceAdresses.Chars(i) = vbNullChar Then
                        posSeparDebut = i
                        Exit For
                    End If
                Next
                Dim adresseTapee As String = textSourceAdresses.Substring(posSeparDebut, textSourceAdresses.Length - posSeparDebut).Trim.Replace(";", "").Trim
                ' A term that already matches an existing recipient's Adresse ends the search
                ' before the suggestion table is cleared, so the previous suggestions stay.
                If (From LigneUneAdresse As DataRow In m_ListeDestinataire.Select("Adresse LIKE '" & Fonctions.DoubleQuote(adresseTapee) & "'") Select LigneUneAdresse).ToList.Count > 0 Then Exit Sub
                ' Suggestions are rebuilt from scratch for each search, in this order: lists,
                ' contacts, interlocutors, then users.
                m_ListeMail.Rows.Clear()
                If adresseTapee.Trim <> "" Then
                    If m_UniquementInterne = False Then
                        Using Liste As New dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable
                            Using AdapterListe As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSIONTableAdapter
                                AdapterListe.Connection = m_Connexion_SQL.Connection
                                AdapterListe.RechercherParNom(Liste, adresseTapee)
                                If Liste.Rows.Count > 0 Then
                                    Call (From uneligne As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow In Liste.Select).ToList.ForEach(AddressOf AjouterListe)
                                End If
                            End Using
                        End Using
                        Dim Contact As New dst_Contact.CONTACTDataTable
                        Using Adapter As New CONTACTTableAdapter
                            Adapter.Connection = m_Connexion_SQL.Connection
                            ' The same term is passed as both the mail and the name criterion, so
                            ' a contact matching either one is returned.
                            Adapter.RechercherParMailEtNom(Contact, adresseTapee, adresseTapee)
                            If Contact.Rows.Count > 0 Then
                                Call (From uneligne As dst_Contact.CONTACTRow In Contact.Select).ToList.ForEach(Function(_Ligne As dst_Contact.CONTACTRow) AjouterContact(_Ligne, adresseTapee))
                            End If
                        End Using
                        Contact.Dispose()

                        Dim ContactInterlocuteur As New dst_Contact.CONTACT_INTERLOCUTEURDataTable
                        Using Adapter As New dst_ContactTableAdapters.CONTACT_INTERLOCUTEURTableAdapter
                            Adapter.Connection = m_Connexion_SQL.Connection
                            Adapter.RechercherParMailEtNom(ContactInterlocuteur, adresseTapee, adresseTapee)
                            If ContactInterlocuteur.Rows.Count > 0 Then
                                Call (From uneligne As dst_Contact.CONTACT_INTERLOCUTEURRow In ContactInterlocuteur.Select).ToList.ForEach(Sub(_Ligne As dst_Contact.CONTACT_INTERLOCUTEURRow) AjouterInterlocuteur(_Ligne))
                            End If
                        End Using
                        ContactInterlocuteur.Dispose()
                    End If
                    ' User logins are always searched, even in internal-only mode, by a
                    ' case-insensitive substring match, and are added with TypeImage 0 and
                    ' TypeContact 1 (Utilisateur).
                    Dim result As List(Of cls_Utilisateur) = m_Users.Where(Function(_Ligne) _Ligne.Login.ToLower.Contains(adresseTapee.ToLower)).ToList
                    For Each User As cls_Utilisateur In result
                        Dim newRow As DataRow = m_ListeMail.NewRow
                        newRow("Mail") = User.Login
                        newRow("NomComplet") = User.Login
                        newRow("AdresseMailComplet") = User.Login
                        newRow("TypeImage") = 0
                        newRow("TypeContact") = 1
                        m_ListeMail.Rows.Add(newRow)
                    Next
                    If m_ListeMail.Rows.Count > 0 Then
                        ' The popup is placed just under the text box and shifted right to the
                        ' caret's horizontal position, so it opens under the word being typed.
                        Dim Pt As New Point()
                        Pt = TxtDest.PointToScreen(TxtDest.Location)
                        Pt.Y += TxtDest.Height
                        Pt.X += TxtDest.GetPositionFromCharIndex(TxtDest.SelectionStart).X
                        ' 20 pixels per row plus 4, capped at 200: 3 suggestions give 64, and 12
                        ' would give 244, so the height becomes 200 and the grid scrolls.
                        Dim Hauteur As Integer = m_ListeMail.Rows.Count * 20 + 4
                        If Hauteur > 200 Then Hauteur = 200
                        Popup_ChoixMail.Height = Hauteur
                        If Hauteur > 0 Then
                            blnPopupEnCours = True
                            Popup_ChoixMail.ShowPopup(Pt)
                        Else
                            blnPopupEnCours = False
                            Popup_ChoixMail.HidePopup()
                        End If
                    Else
                        blnPopupEnCours = False
                        Popup_ChoixMail.HidePopup()
                    End If
                Else
                    blnPopupEnCours = False
                    Popup_ChoixMail.HidePopup()
                End If

                blnDansLeChamp = True
                ' Focus returns to the text box after the popup opens so typing continues there,
                ' and blnKeyPressTermine re-enables Valider.
                TxtDest.Focus()
                blnKeyPressTermine = True
            Catch ex As Exception
                Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "TxtDest_KeyUp", MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "TxtDest_KeyUp", MessageBoxIcon.Error)
        Finally
            lastShiftKey = False
        End Try
    End Sub
    ''' <summary>
    ''' Commits pending text when the box loses focus, unless a search is in progress or the popup
    ''' is open.
    ''' </summary>
    Private Sub TxtDest_LostFocus(sender As Object, e As EventArgs) Handles TxtDest.LostFocus
        Try
            Valider()
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "TxtDest_LostFocus", MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TxtDest_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDest.KeyDown
        ' Delete removes the selected tokens, or asks to clear all recipients when nothing is
        ' selected, and skips the rest of the key handling.
        If e.KeyCode = Keys.Delete Then
            Call Supprimer_Contact()
            Exit Sub
        End If
        ' Up and Down move through the suggestion grid while focus stays in the text box.
        ' e.Handled keeps the caret from moving.
        If e.KeyCode = Keys.Down Then
            Call AvancerSelection(False)
            e.Handled = True
        End If
        If e.KeyCode = Keys.Up Then
            Call AvancerSelection(True)
            e.Handled = True
        End If
        ' Substring(SelectionStart - 1) equals ";" only when the caret is at the very end and the
        ' last character is ";", so an unshifted period typed right after a bare separator is
        ' swallowed.
        If e.KeyCode = Keys.OemPeriod AndAlso Not e.Shift Then
            If Not TxtDest.Text = "" AndAlso TxtDest.SelectionStart > 0 Then
                If TxtDest.Text.Substring(TxtDest.SelectionStart - 1).Equals(";") Then
                    e.Handled = True
                End If
            End If
        End If
        If e.Control AndAlso e.KeyCode = Keys.A Then
            TxtDest.SelectionStart = 0
            TxtDest.SelectionLength = TxtDest.Text.Length
        End If
    End Sub
    ''' <summary>
    ''' Wrapping changes with width, so the line count and control height are recomputed.
    ''' </summary>
    Private Sub TxtDest_Resize(sender As Object, e As System.EventArgs) Handles TxtDest.Resize
        Call ModificationDuTexte()
    End Sub
    ''' <summary>
    ''' A right-click on an existing selection keeps it for the context menu. Any other click
    ''' selects the whole token under the caret, bounded by "; " on each side.
    ''' </summary>
    Private Sub RichTxt_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtDest.MouseDown
        If Not TxtDest.SelectedText = "" AndAlso e.Button = MouseButtons.Right Then
            Call PopupMenu_Actions.ShowPopup(Control.MousePosition)
            Exit Sub
        End If
        Dim RichTextBox As MyRichTextBox = DirectCast(sender, MyRichTextBox)
        RichTextBox.SelectionLength = 0
        If RichTextBox.Text <> "" Then
            Dim IndexCurseur = RichTextBox.SelectionStart
            ' A click at the very end of the text is in the free-typing area, so no token is
            ' selected.
            If IndexCurseur = RichTextBox.Text.Length Then
                If e.Button = MouseButtons.Right Then Call PopupMenu_Actions.ShowPopup(Control.MousePosition)
                Exit Sub
            End If
            Dim debutSelect As Integer = 0
            Dim finSelect As Integer = RichTextBox.Text.Length
            ' Example with "a@b; c@d; " and a click at index 6: InStrRev on "a@b; c" returns 4,
            ' which becomes start 5. InStr on "@d; " returns 3, so finSelect is 9, and Select(5,
            ' 3) picks "c@d".
            debutSelect = InStrRev(Strings.Left(RichTextBox.Text, IndexCurseur), "; ")
            finSelect = InStr(Strings.Right(RichTextBox.Text, RichTextBox.Text.Length - IndexCurseur), "; ") + IndexCurseur
            If debutSelect <> 0 Then
                debutSelect += 1
            End If
            ' With no "; " after the caret InStr returns 0, so finSelect equals the caret index
            ' and is moved past the end so that the selection runs to the last character.
            If finSelect = IndexCurseur Then
                finSelect = RichTextBox.Text.Length + 1
            End If
            m_bln_NePasSelectionner = True
            RichTextBox.Select(debutSelect, finSelect - debutSelect - 1)
            m_bln_NePasSelectionner = False
            ' A selection that still contains ";" spans more than one token or a separator, so it
            ' is dropped rather than offered as one address.
            If Not RichTextBox.SelectedText.Replace(";", "").Length = RichTextBox.SelectedText.Length Then
                RichTextBox.SelectionLength = 0
                If e.Button = MouseButtons.Right Then Call PopupMenu_Actions.ShowPopup(Control.MousePosition)
                Exit Sub
            End If
        End If
        If e.Button = MouseButtons.Right Then Call PopupMenu_Actions.ShowPopup(Control.MousePosition)
    End Sub
    ''' <summary>
    ''' A click on a suggestion row commits it in place of the typed fragment.
    ''' </summary>
    Private Sub SelectionContactDansListe(sender As Object, e As MouseEventArgs) Handles GridControl_ChoixMail.MouseClick
        Try
            Call SelectionnerContact()
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, Name, "SelectionContactDansListe", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Popup Events"
    ''' <summary>
    ''' Sets up the context menu from the current selection. Send and Erase appear only when the
    ''' selection is a valid mail or exactly matches a user login (trimmed, case-insensitive). Copy
    ''' and Cut need a non-blank selection, and Paste needs text on the clipboard.
    ''' </summary>
    Private Sub Popup_ChoixMail_Popup(sender As Object, e As EventArgs) Handles PopupMenu_Actions.Popup
        Try
            Dim SelectedTexte As String = TxtDest.SelectedText.Trim
            Dim IsValidMail As Boolean = Verifier_Mail(SelectedTexte)
            If Not IsValidMail Then
                For Each User As cls_Utilisateur In m_Users
                    If User.Login.ToUpper.Trim.Equals(SelectedTexte.ToUpper.Trim) Then
                        IsValidMail = True
                        Exit For
                    End If
                Next
            End If
            If SelectedTexte.Trim <> "" Then
                btn_Popup_Copier.Enabled = True
                btn_Popup_Couper.Enabled = True
            Else
                btn_Popup_Copier.Enabled = False
                btn_Popup_Couper.Enabled = False
            End If
            If IsValidMail Then
                btn_Popup_Envoyer.Visibility = BarItemVisibility.Always
                btn_Popup_Effacer.Visibility = BarItemVisibility.Always
            Else
                btn_Popup_Envoyer.Visibility = BarItemVisibility.Never
                btn_Popup_Effacer.Visibility = BarItemVisibility.Never
            End If
            btn_Popup_Coller.Enabled = Clipboard.ContainsText
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Popup_ChoixMail_Popup", MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Coller_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btn_Popup_Coller.ItemClick
        Call CollerAdresse()
    End Sub
    Private Sub Copier_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btn_Popup_Copier.ItemClick
        Call CopierAdresse(False)
    End Sub
    Private Sub Couper_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btn_Popup_Couper.ItemClick
        Call CopierAdresse(True)
    End Sub
    Private Sub Effacer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btn_Popup_Effacer.ItemClick
        Call Supprimer_Contact()
    End Sub
    ''' <summary>
    ''' Carries the trimmed selected address so the host can start a new message to it.
    ''' </summary>
    Public Event NouveauMessage(_Adresse As String)
    Private Sub Envoyer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btn_Popup_Envoyer.ItemClick
        Try
            Dim adresse As String = TxtDest.SelectedText
            If adresse.Trim.Equals("") Then Exit Sub
            RaiseEvent NouveauMessage(adresse.Trim)
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Envoyer_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub SelectionnerTout_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btn_Popup_SelectionnerTout.ItemClick
        Try
            TxtDest.SelectionStart = 0
            TxtDest.SelectionLength = TxtDest.Text.Length
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SelectionnerTout_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Private Functions"
    ''' <summary>
    ''' Adds up to three suggestion rows for one contact, one per non-null Mail_1, Mail_2 and
    ''' Mail_3, each shown as "Affiche_Comme &lt;mail&gt;" with image 1 and type Autre. Returns
    ''' False only when an exception occurs.
    ''' </summary>
    Private Function AjouterContact(_Ligne As dst_Contact.CONTACTRow, _Recherche As String) As Boolean
        Try
            If Not _Ligne.IsMail_1Null Then
                Dim newRow As DataRow = m_ListeMail.NewRow
                newRow("Mail") = _Ligne.Mail_1
                newRow("NomComplet") = _Ligne.Affiche_Comme
                newRow("AdresseMailComplet") = _Ligne.Affiche_Comme & " <" & _Ligne.Mail_1 & ">"
                newRow("TypeImage") = 1
                newRow("TypeContact") = tTypeContact.Autre
                m_ListeMail.Rows.Add(newRow)
            End If
            If Not _Ligne.IsMail_2Null Then
                Dim newRow As DataRow = m_ListeMail.NewRow
                newRow("Mail") = _Ligne.Mail_2
                newRow("NomComplet") = _Ligne.Affiche_Comme
                newRow("AdresseMailComplet") = _Ligne.Affiche_Comme & " <" & _Ligne.Mail_2 & ">"
                newRow("TypeImage") = 1
                newRow("TypeContact") = tTypeContact.Autre
                m_ListeMail.Rows.Add(newRow)
            End If
            If Not _Ligne.IsMail_3Null Then
                Dim newRow As DataRow = m_ListeMail.NewRow
                newRow("Mail") = _Ligne.Mail_3
                newRow("NomComplet") = _Ligne.Affiche_Comme
                newRow("AdresseMailComplet") = _Ligne.Affiche_Comme & " <" & _Ligne.Mail_3 & ">"
                newRow("TypeImage") = 1
                newRow("TypeContact") = tTypeContact.Autre
                m_ListeMail.Rows.Add(newRow)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' A distribution list has no mail, so its Libelle fills all three text columns. Choosing it
    ''' commits the list name as the address with type Liste.
    ''' </summary>
    Private Function AjouterListe(_Liste As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow) As Boolean
        Try
            If Not _Liste.IsLibelleNull Then
                Dim newRow As DataRow = m_ListeMail.NewRow
                newRow("Mail") = _Liste.Libelle
                newRow("TypeImage") = tTypeContact.Liste
                newRow("NomComplet") = _Liste.Libelle
                newRow("AdresseMailComplet") = _Liste.Libelle
                newRow("TypeContact") = 3
                m_ListeMail.Rows.Add(newRow)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' NomComplet falls back to the mail when Libelle is null, so the displayed text is "Libelle
    ''' &lt;mail&gt;" or "mail &lt;mail&gt;". Rows without a mail add nothing but still return True.
    ''' </summary>
    Private Function AjouterInterlocuteur(_Ligne As dst_Contact.CONTACT_INTERLOCUTEURRow) As Boolean
        Try
            If Not _Ligne.IsMailNull Then
                Dim newRow As DataRow = m_ListeMail.NewRow
                newRow("Mail") = _Ligne.Mail
                newRow("TypeImage") = 2
                If Not _Ligne.IsLibelleNull Then
                    newRow("NomComplet") = _Ligne.Libelle
                Else
                    newRow("NomComplet") = _Ligne.Mail
                End If
                newRow("AdresseMailComplet") = newRow("NomComplet") & " <" & _Ligne.Mail & ">"
                newRow("TypeContact") = tTypeContact.Autre
                m_ListeMail.Rows.Add(newRow)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sizes the control to the number of text lines: the line of the last character plus one. One
    ''' line gives a fixed 24 pixels. Otherwise the height is (height of " " + 12) * lines + border
    ''' + 3, capped at HAUTEUR_MAX. With a 15-pixel measure and a 2-pixel border, 2 lines give 59
    ''' and 3 lines give 86, which is capped to 82.
    ''' </summary>
    Friend Sub ModificationDuTexte()
        Try
            Dim CurtTextFont As Font = TxtDest.Font
            Dim CurrentPossition As Integer = TxtDest.Text.Length
            Dim lineNumber As Integer = TxtDest.GetLineFromCharIndex(CurrentPossition) + 1
            Dim EspaceBordure As Integer = TxtDest.Bounds.Height - TxtDest.ClientSize.Height
            If lineNumber = 1 Then
                Height = 24
                m_HauteurActuelle = 24
                RaiseEvent TailleChangee(Me, m_HauteurActuelle)
            Else
                Dim sizeOfText = TextRenderer.MeasureText(" ", CurtTextFont)
                Dim Hauteur As Integer = (sizeOfText.Height + 12) * lineNumber + EspaceBordure + 3
                If Hauteur > HAUTEUR_MAX Then
                    Height = HAUTEUR_MAX
                Else
                    Height = Hauteur
                End If
                m_HauteurActuelle = Height
                RaiseEvent TailleChangee(Me, m_HauteurActuelle)

            End If
            ' Both events are raised on every run, even when the height is unchanged.
            RaiseEvent DestinatairesModified()
            TxtDest.Refresh()
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "ModificationDuTexte", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' With no selection, asks (defaulting to No) whether to clear every recipient, then clears
    ''' both table and text. With a selection, removes the matching table rows and then the selected
    ''' text.
    ''' </summary>
    Private Sub Supprimer_Contact()
        Try
            If TxtDest.Text = "" Then Exit Sub
            If TxtDest.SelectedText = "" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Supprimer TOUS les destinataires ?", "Suppression des destinataires ?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    m_ListeDestinataire.Rows.Clear()
                    TxtDest.ResetText()
                    ModificationDuTexte()
                Else
                    Exit Sub
                End If
            Else
                Dim Supression As Boolean = False
                ' The selected text is split on ";" and each trimmed piece is compared with
                ' Adresse by exact, case-sensitive equality. Pieces with no matching row are
                ' ignored.
                Dim ListeAbeSupprimer As List(Of String) = TxtDest.SelectedText.Split(";").ToList() 'String Mail
                Dim lstTableDataRow As List(Of DataRow) = m_ListeDestinataire.AsEnumerable.ToList 'Mail
                For Each uneAdresse As String In ListeAbeSupprimer
                    Dim adresseNettoyee As String = uneAdresse.Trim
                    If lstTableDataRow.Count > 0 Then
                        ' Rows removed earlier in the loop become Detached and are skipped, so an
                        ' address repeated in the selection removes a different row each time.
                        Dim LaLigneASupprimer As DataRow = lstTableDataRow.Find(Function(_Ligne As DataRow) (_Ligne.RowState <> DataRowState.Detached) AndAlso (_Ligne("Adresse").Equals(adresseNettoyee)))
                        If Not LaLigneASupprimer Is Nothing Then
                            m_ListeDestinataire.Rows.Remove(LaLigneASupprimer)
                            Supression = True
                        End If
                    End If
                Next
                If Supression Then

                    '1. On cherche le jeton avant pour effacer uniquemment le point virgule et le nom du contact et laisser le premier point virgule
                    Dim IndexCurseur = TxtDest.SelectionStart + TxtDest.SelectionLength
                    ' Example: "a@b; c@d; " with "c@d" selected (start 5, length 3): IndexCurseur
                    ' is 8, the next ";" is at 8, and the length grows to 4, so the separator
                    ' after the token is deleted along with it.
                    Dim DernierPointVirgule = TxtDest.Text.IndexOf(";"c, IndexCurseur)
                    If DernierPointVirgule > 0 Then
                        'Changer la selection pour effacer une zone comprise entre 2 separateurs
                        TxtDest.SelectionLength = TxtDest.SelectionLength + DernierPointVirgule - IndexCurseur + 1
                    End If

                    ' The selection is unprotected first because protected token text cannot be
                    ' replaced in the rich text box.
                    TxtDest.SelectionProtected = False
                    TxtDest.SelectedText = ""
                    TxtDest.SelectedRtf = ""
                End If
                ' Runs even when no row matched, so the size and change events still fire.
                Call ModificationDuTexte()
            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Supprimer_Contact", MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the fragment being typed with the first selected grid row. It uses the same
    ''' backward separator scan as the separator key in KeyUp, deletes from the separator to the
    ''' end, and adds the row's Mail, TypeContact and NomComplet as a recipient. Returns True
    ''' whenever the row has AdresseMailComplet, even when a protected caret position blocked the
    ''' insertion.
    ''' </summary>
    Private Function SelectionnerContact() As Boolean
        Try
            Dim resultat = False
            If GridView_ChoixMail.GetSelectedRows.Length > 0 Then
                Dim row As DataRow = GridView_ChoixMail.GetDataRow(GridView_ChoixMail.GetSelectedRows()(0))
                If Not row Is Nothing Then
                    If Not row.IsNull("AdresseMailComplet") Then
                        Dim IndexCurseur = TxtDest.SelectionStart - 1
                        Dim posSeparDebut As Integer = 0
                        Dim textSourceAdresses As String = TxtDest.Text
                        For i As Integer = (IndexCurseur - 1) To 0 Step -1
                            If textSourceAdresses.Chars(i) = ";" Or textSourceAdresses.Chars(i) = vbNullChar Then
                                posSeparDebut = i
                                Exit For
                            End If
                        Next
                        TxtDest.SelectionStart = posSeparDebut
                        If Not TxtDest.SelectionProtected Then
                            Dim jetonAEffacer As String = ""
                            If posSeparDebut = 0 Then
                                jetonAEffacer = textSourceAdresses.Substring(posSeparDebut, IndexCurseur).Trim.Replace(";", "")
                            Else
                                jetonAEffacer = textSourceAdresses.Substring(posSeparDebut + 1, IndexCurseur - posSeparDebut - 1)
                            End If
                            TxtDest.SelectionStart = posSeparDebut
                            TxtDest.SelectionLength = textSourceAdresses.Length
                            TxtDest.SelectedText = ""
                            AjouterAdresse(row("Mail").ToString, CType(row("TypeContact"), tTypeContact), row("NomComplet"))
                            ModificationDuTexte()
                        End If
                        resultat = True
                    Else
                        resultat = False
                    End If
                Else
                    resultat = False
                End If
                ' The popup is hidden whenever a grid row was selected, whether or not anything
                ' was inserted.
                Popup_ChoixMail.HidePopup()
            Else
                resultat = False
            End If
            Return resultat
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Public Function"
    ''' <summary>
    ''' Commits the text after the last separator. A search still running skips this call once, and
    ''' an open popup blocks it entirely.
    ''' </summary>
    Friend Sub Valider()
        Try
            If blnDansLeChamp AndAlso Not blnKeyPressTermine Then
                blnDansLeChamp = False
                Exit Sub
            End If
            If blnPopupEnCours Then Exit Sub
            Dim adresse As String = ""
            Dim lastPtnVirguleIndex As Integer = TxtDest.Text.LastIndexOf(";")
            ' With no ";" the whole text is the candidate and is cleared before Ajouter re-inserts
            ' it as a token.
            If lastPtnVirguleIndex = -1 Then
                adresse = TxtDest.Text
                TxtDest.SelectionStart = 0
                TxtDest.SelectionLength = TxtDest.Text.Length
                TxtDest.SelectedText = ""
            ElseIf lastPtnVirguleIndex < TxtDest.Text.Length - 1 Then
                adresse = TxtDest.Text.Substring(lastPtnVirguleIndex + 2)
                TxtDest.SelectionStart = lastPtnVirguleIndex + 2
                TxtDest.SelectionLength = adresse.Length
                ' A protected range means the text belongs to an existing token, so nothing is
                ' committed.
                If Not TxtDest.SelectionProtected Then
                    TxtDest.SelectedText = ""
                Else
                    adresse = "" 'Il existe un autre contact plus tôt
                End If
            End If
            ' A candidate rejected by Ajouter has already been removed from the text and is not
            ' restored.
            If adresse <> "" Then
                If Ajouter(adresse) Then
                    Call ModificationDuTexte()
                End If
            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Valider", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the host commit the highlighted suggestion, returning SelectionnerContact's result and
    ''' False on any error.
    ''' </summary>
    Friend Function ValiderSelection() As Boolean
        Try
            Return SelectionnerContact()
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Moves the single selected grid row one step down, or up when _Inverse is True, clamped to
    ''' the first and last rows, and focuses it. Nothing happens when no row is selected.
    ''' </summary>
    Friend Sub AvancerSelection(Optional _Inverse As Boolean = False)
        Try
            If GridView_ChoixMail.SelectedRowsCount > 0 Then
                Dim rowSelect As Integer = GridView_ChoixMail.GetSelectedRows(0)
                GridView_ChoixMail.UnselectRow(rowSelect)
                If _Inverse Then
                    If rowSelect > 0 Then rowSelect -= 1
                Else
                    If rowSelect < GridView_ChoixMail.RowCount - 1 Then rowSelect += 1
                End If
                GridView_ChoixMail.SelectRow(rowSelect)
                GridView_ChoixMail.FocusedRowHandle = rowSelect
            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AvancerSelection", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Each non-blank string goes through Ajouter, so any string it does not recognise is dropped
    ''' without a message. The final ModificationDuTexte covers an empty list too.
    ''' </summary>
    Friend Sub AjouterDestinataires(_Destinataires As List(Of String))
        Try
            For Each Destinataire In _Destinataires
                If Not Destinataire.Trim = "" Then Call Ajouter(Destinataire)
            Next
            Call ModificationDuTexte()
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AjouterDestinataires", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Pasted text is never inserted raw: the clipboard text is split on ";" and each trimmed piece
    ''' is added through Ajouter, so only pieces it accepts become tokens.
    ''' </summary>
    Private Sub CollerAdresse() Handles TxtDest.Coller
        Try

            If Clipboard.ContainsText Then
                Dim ListeAbeColler As List(Of String) = Clipboard.GetText.Split(";").ToList
                For Each Destinataire In ListeAbeColler
                    If Destinataire.Trim <> "" Then
                        Ajouter(Destinataire.Trim)
                    End If
                Next
            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "CollerAdresse", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The selected text is captured before Supprimer_Contact runs for a cut, because deleting the
    ''' tokens clears the selection. Passing True to SetDataObject keeps the data on the clipboard
    ''' after the application exits.
    ''' </summary>
    Private Sub CopierAdresse(_Couper As Boolean) Handles TxtDest.Copier
        Try
            Dim ListeAbeCopier As String = TxtDest.SelectedText.Trim
            If _Couper Then Supprimer_Contact()
            Dim dataObj As DataObject = New DataObject()
            dataObj.SetText(ListeAbeCopier)
            Clipboard.SetDataObject(dataObj, True)
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "CopierAdresse", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves text to one recipient, trying in order: an address accepted by Verifier_Mail
    ''' (Autre), an exact case-insensitive user login (Utilisateur, stored with the login's own
    ''' casing), then a distribution list found by FillByLibelle for the connection user's login and
    ''' the lower-cased text (Liste). Returns False when none match. With InsererDansLeTexte False
    ''' only the table row is added.
    ''' </summary>
    Private Function Ajouter(_Adresse As String, Optional InsererDansLeTexte As Boolean = True) As Boolean
        Dim _adresseTraitee As String = _Adresse
        Try
            _adresseTraitee = _adresseTraitee.Trim
            Dim adresseAjouter As Boolean = False
            If Verifier_Mail(_adresseTraitee) Then
                If InsererDansLeTexte Then
                    AjouterAdresse(_adresseTraitee, tTypeContact.Autre)
                Else
                    AjouterAdresseDansTable(_adresseTraitee, tTypeContact.Autre)
                End If
                adresseAjouter = True
            Else
                Dim result As List(Of cls_Utilisateur) = m_Users.Where(Function(_Ligne) _Ligne.Login.ToLower.Equals(_adresseTraitee.ToLower)).ToList
                If result.Count > 0 Then
                    If InsererDansLeTexte Then
                        AjouterAdresse(result.First.Login, tTypeContact.Utilisateur)
                    Else
                        AjouterAdresseDansTable(result.First.Login, tTypeContact.Utilisateur)
                    End If
                    adresseAjouter = True
                End If
                If Not adresseAjouter Then
                    Using Liste As New dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable
                        Using AdapterListe As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSIONTableAdapter
                            AdapterListe.Connection = m_Connexion_SQL.Connection
                            AdapterListe.FillByLibelle(Liste, m_Connexion_SQL.Utilisateur.Login, _adresseTraitee.ToLower)
                            If Liste.Rows.Count > 0 Then
                                If InsererDansLeTexte Then
                                    AjouterAdresse(_adresseTraitee, tTypeContact.Liste)
                                Else
                                    AjouterAdresseDansTable(_adresseTraitee, tTypeContact.Liste)
                                End If
                                adresseAjouter = True
                            End If
                        End Using
                    End Using
                End If

            End If
            Return adresseAjouter
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Ajouter", MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Appends one recipient row and returns it, or Nothing if the insert throws. A repeated
    ''' address gets a second row.
    ''' </summary>
    Private Function AjouterAdresseDansTable(_Adresse As String, _TypeContact As tTypeContact, Optional _Nom As String = "") As DataRow
        Try
            Dim rowInsert As DataRow = m_ListeDestinataire.NewRow
            rowInsert("Adresse") = _Adresse
            rowInsert("TypeDestinataire") = _TypeContact
            rowInsert("Nom") = _Nom
            m_ListeDestinataire.Rows.Add(rowInsert)
            Return rowInsert
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Writes one token at the end of the text: an optional "; " prefix, the type icon, the
    ''' underlined address, then an unprotected "; ". The range from the old end of the text through
    ''' the address is protected so it can only be removed as a whole.
    ''' </summary>
    Private Sub InsererAdresseDansTexte(_Ligne As DataRow, _ScrollToEnd As Boolean)
        Try

            Dim _TypeContact As tTypeContact = CType(_Ligne("TypeDestinataire"), tTypeContact)
            Dim _Adresse As String = _Ligne("Adresse").ToString
            Dim _Nom As String = _Ligne("Nom").ToString
            ' Clears any previous selection so the insertions below append at the end instead of
            ' replacing selected text.
            TxtDest.SelectionLength = 0 'pour désactiver Selection de la zone précédentes

            Dim finIndex As Integer = TxtDest.Text.Length

            TxtDest.SelectionStart = TxtDest.Text.Length
            ' Tokens end with "; ", so the trimmed text normally ends in ";". A prefix is added
            ' only after the separator was deleted or when free text precedes the token.
            If TxtDest.Text.Trim <> "" Then
                If TxtDest.Text.Trim.Substring(TxtDest.Text.Trim.Length - 1, 1) <> ";" Then
                    TxtDest.InsertTextAsRtf("; ", New Font(TxtDest.Font, TxtDest.Font.Style Or FontStyle.Regular))
                End If
            End If
            ' Icon by type: index 0 for Utilisateur, 1 for Autre, 4 for Liste. Base and any other
            ' value keep the default index 0.
            Dim ImageDest As Image = ImageCollection_Type.Images.Item(0)
            Select Case _TypeContact
                Case tTypeContact.Utilisateur
                    ImageDest = ImageCollection_Type.Images.Item(0)
                Case tTypeContact.Autre
                    ImageDest = ImageCollection_Type.Images.Item(1)
                Case tTypeContact.Liste
                    ImageDest = ImageCollection_Type.Images.Item(4)
            End Select
            TxtDest.InsertImage(ImageDest)

            TxtDest.InsertTextAsRtf(_Adresse & "", New Font(TxtDest.Font, TxtDest.Font.Style Or FontStyle.Underline))
            ' After the address is inserted the caret is at its end. The range from finIndex to
            ' here covers the prefix, the icon and the address, and that range is protected.
            Dim Position As Integer = TxtDest.SelectionStart
            TxtDest.SelectionStart = finIndex
            TxtDest.SelectionLength = Position - finIndex ' selectionner le texte à protéger
            TxtDest.SelectionProtected = True

            'Empecher un '*' visible après l'adresse lors de l'insertion
            TxtDest.SelectionFont = New Font(TxtDest.Font, TxtDest.Font.Style)

            ' Protection is switched off at the end of the text so the trailing separator and
            ' whatever is typed next stay editable.
            TxtDest.SelectionStart = TxtDest.Text.Length
            TxtDest.SelectionLength = 0
            TxtDest.SelectionProtected = False

            TxtDest.InsertTextAsRtf("; ", New Font(TxtDest.Font, TxtDest.Font.Style Or FontStyle.Regular))
            If _ScrollToEnd Then Call ScrollToEnd(TxtDest)
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "InsererAdresseDansTexte", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the table row first and writes the token only if the row was created. The Finally block
    ''' resizes the control even when either step fails.
    ''' </summary>
    Friend Sub AjouterAdresse(_Adresse As String, _TypeContact As tTypeContact, Optional _Nom As String = "", Optional ScrollToEnd As Boolean = False)
        Try
            Dim Ligne As DataRow = AjouterAdresseDansTable(_Adresse, _TypeContact, _Nom)
            If Ligne IsNot Nothing Then InsererAdresseDansTexte(Ligne, ScrollToEnd)
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AjouterAdresse", MessageBoxIcon.Error)
        Finally
            ModificationDuTexte()
        End Try
    End Sub


    ''' <summary>
    ''' Stored in TypeDestinataire. It picks the token icon, and Ajouter assigns Utilisateur, Autre
    ''' or Liste according to how the text was resolved.
    ''' </summary>
    Friend Enum tTypeContact
        Base = 0
        Utilisateur = 1
        Autre = 2
        Liste = 3
    End Enum
#End Region

#Region "Scroll To End"
    ''' <summary>
    ''' WM_VSCROLL with SB_BOTTOM is the standard Win32 request to scroll a window's vertical bar to
    ''' its end.
    ''' </summary>
    Private Const WM_VSCROLL = 277
    Private Const SB_BOTTOM = 7
    <System.Runtime.InteropServices.DllImportAttribute("User32.dll", EntryPoint:="SendMessage", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Private Shared Function SendMessage(hWnd As System.IntPtr, Msg As UInt32, wParam As System.IntPtr, lParam As System.IntPtr) As System.IntPtr
    End Function

    ''' <summary>
    ''' Once the control reaches its maximum height the text scrolls, so this brings the newly added
    ''' token into view.
    ''' </summary>
    Private Sub ScrollToEnd(ByVal rtb As MyRichTextBox)
        Dim wpar As New System.IntPtr(SB_BOTTOM)
        Dim lpar As New System.IntPtr(0)
        SendMessage(rtb.Handle, WM_VSCROLL, wpar, lpar)
    End Sub
#End Region

End Class
