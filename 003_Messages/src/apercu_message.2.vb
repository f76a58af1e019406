' Partial class of a message preview control that wires the header, the "message" checkbox and the
' attachment list to user actions. Load builds the attachment manager; the Messages property
' supplies the database connection used when saving. The check state lives in _EstCoche rather
' than in the box: clicking the box sets it, selecting an attachment clears it, and either path
' reruns GererAffichageApercuFichier. m_bln_DoubleClick_OnPJ is set on mouse down and read on
' mouse move so that a double-click opens an attachment without also starting a drag.
Imports System.IO
Imports System.Collections.Specialized

Partial Public Class Apercu_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents btn_Calendrier_Calendrier As DevExpress.XtraBars.BarButtonItem
    Private WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Private WithEvents lbl_Calendrier_Emplacement_Titre As DevExpress.XtraEditors.LabelControl
    Private WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Private WithEvents lbl_Calendrier_Date_Titre As DevExpress.XtraEditors.LabelControl
    Private WithEvents pan_Contenu As DevExpress.XtraEditors.PanelControl

    ''' <summary>
    ''' Setting the collection also hands it to Apercu_Fichier, so both controls work on the same
    ''' MesMessages instance; save-as later reads its connection through m_MesMessages.
    ''' </summary>
    Public Property Messages() As MesMessages
        Get
            Return m_MesMessages
        End Get
        Set(ByVal value As MesMessages)
            m_MesMessages = value
            Me.Apercu_Fichier.Messages = m_MesMessages
        End Set
    End Property

    ''' <summary>
    ''' Hides the optional header panels and the image button until a message needs them, then
    ''' builds the attachment manager over ListViewExPj and ImageList. _GestionPJ stays Nothing
    ''' until this runs, which is why the Resize handler tests it.
    ''' </summary>
    Private Sub Chargement(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            btn_AfficherImages.Visible = False
            lcTitle.Visible = False
            pan_AffaireContact.Visible = False
            pan_Destinataires.Visible = False
            _GestionPJ = New GestionPiecesJointes(ListViewExPj, ImageList)
            _GestionPJ.Vider()
            pan_PJs.Visible = False
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Chargement", MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub New()
        ' Both flags get known values before InitializeComponent, so any handler fired while the
        ' designer code runs reads defined state.
        _EstCoche = False
        m_bln_DoubleClick_OnPJ = False

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Both delegates target AfficherMessage; AddressOf picks the overload whose signature
        ' matches each delegate type.
        _AfficherMessage_Groupe = New Apercu_Message.AfficherMessage_Groupe(AddressOf AfficherMessage)
        _AfficherMessage_Simple = New Apercu_Message.AfficherMessage_Simple(AddressOf AfficherMessage)
    End Sub

    ''' <summary>
    ''' The box always shows _EstCoche. A direct uncheck is pushed back to the stored value. Setting
    ''' Checked here re-enters this handler once, and the second pass finds no change. When checked,
    ''' every attachment is deselected and the preview logic reruns.
    ''' </summary>
    Private Sub chk_Message_CheckedChanged(sender As Object, e As System.EventArgs) Handles chk_Message.CheckedChanged
        Try
            chk_Message.Checked = _EstCoche
            If _EstCoche Then
                For Each l_Item As ListViewItem In Me.ListViewExPj.Items
                    l_Item.Selected = False
                Next
                GererAffichageApercuFichier()
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "chk_Message_CheckedChanged", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Click can only turn the flag on; only selecting an attachment turns it off again.
    ''' </summary>
    Private Sub chk_Message_Click(sender As Object, e As System.EventArgs) Handles chk_Message.Click
        Try
            If Not _EstCoche Then
                _EstCoche = True
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "chk_Message_Click", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub OuvrirContact_Click(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles bte_Contact.ButtonClick
        Try
            ' An id of -1 means no contact is linked, so the button does nothing.
            If _MessageCourant.IdContact <> -1 Then
                g_Liste_Message.OuvrirContact(_MessageCourant.IdContact)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, Me.Name, "OuvrirContact", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub OuvrirAffaire_Click(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles bte_Affaire.ButtonClick
        Try
            ' Same rule as for contacts: -1 means no linked affaire.
            If _MessageCourant.IdAffaire <> -1 Then
                g_Liste_Message.OuvrirAffaire(_MessageCourant.IdAffaire)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "OuvrirAffaire", MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub AfficherImage(sender As System.Object, e As System.EventArgs) Handles btn_AfficherImages.Click
        Try
            ' The content is marked as loaded with images before ChargerMessage reloads it. The
            ' button is then hidden and MessageCharge reports the message id to listeners.
            _MessageCourant.SetContenuCharge(True, True)
            ChargerMessage()

            btn_AfficherImages.Visible = False
            Me.RichEditControl_Message.Focus()

            RaiseEvent MessageCharge(_MessageCourant.MessageId)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AfficherImage", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The attachment list is resized only once Load has created its manager.
    ''' </summary>
    Private Sub Apercu_message_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If _GestionPJ IsNot Nothing Then
            _GestionPJ.RedimensionnerListePJ()
        End If
        ' Be_De takes its best width, capped at MemoEdit_A's width. For example, a best width of
        ' 400 against a memo of 300 gives 300, while a best width of 200 stays 200.
        If Be_De.CalcBestSize.Width >= MemoEdit_A.Width Then
            Be_De.Width = MemoEdit_A.Width
        Else
            Be_De.Width = Be_De.CalcBestSize.Width
        End If
    End Sub

    Private Sub ApercuMessage_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' The memo editors are sized first; the panel heights are summed after that.
            SizeMemoEdit(Me.MemoEdit_A)
            SizeMemoEdit(Me.MemoEdit_Cci)
            SizeMemoEdit(Me.MemoEdit_Cc)

            ' The header height is Date + De + A, plus Cc and Cci only when they are visible. With
            ' panels of 20, 20 and 30 and a visible Cc of 30, the height is 100.
            Dim NewHeight As Integer = 0
            NewHeight += pan_OUVERTURE_A.Height

            If pan_OUVERTURE_Cc.Visible Then
                NewHeight += pan_OUVERTURE_Cc.Height
            End If

            If pan_OUVERTURE_Cci.Visible Then
                NewHeight += pan_OUVERTURE_Cci.Height
            End If

            LayoutControl1.Height = pan_OUVERTURE_Date.Height + pan_OUVERTURE_De.Height + NewHeight
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SizeChanged", MessageBoxIcon.Error)
        End Try
    End Sub

#Region "ActionsSurPJ"
    Private Sub ListViewExPj_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ListViewExPj.KeyDown

        ' Enter opens the selected attachments, the same as a double-click or the Open menu item.
        If e.KeyCode = Keys.Enter Then
            OuvrirPJ()
        End If

        If e.Control Then
            If e.KeyCode = Keys.C Then
                ' Ctrl+C copies only when the menu's Copy item is enabled, so the keyboard follows
                ' the same availability as the menu.
                If btn_PJ_Copier.Enabled Then
                    CopierPJ()
                End If
            End If
        End If

        If e.Control Then
            If e.KeyCode = Keys.A Then
                For Each l_Item As ListViewItem In Me.ListViewExPj.Items
                    l_Item.Selected = True
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click pops the attachment menu at the screen cursor position.
    ''' </summary>
    Private Sub ListViewExPj_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListViewExPj.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.PopupMenuPj.ShowPopup(MousePosition)
        End If
    End Sub

    Private Sub ListViewExPj_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListViewExPj.MouseMove
        Try
            ' Any move with the left button held starts a drag, but not right after a
            ' double-click. Otherwise opening an attachment would also start dragging it.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If m_bln_DoubleClick_OnPJ Then
                    Exit Sub
                End If

                ' Full paths of the selected attachments form a file drop list that only allows
                ' copying; with nothing selected no drag starts.
                Dim ListeDesPJ As New StringCollection
                For Each l_Item As ListViewItem In ListViewExPj.Items
                    If l_Item.Selected Then
                        Dim l_PJ As PiecesJointe = CType(l_Item.Tag, PiecesJointe)
                        ListeDesPJ.Add(l_PJ.CheminComplet)
                    End If
                Next

                If ListeDesPJ.Count > 0 Then
                    Dim data As New DataObject
                    data.SetFileDropList(ListeDesPJ)
                    ListViewExPj.DoDragDrop(data, DragDropEffects.Copy)
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "ListViewExPj_MouseMove", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click returns early, so the double-click flag keeps its value while the context menu
    ''' is used.
    ''' </summary>
    Private Sub ListViewExPj_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListViewExPj.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Exit Sub
            End If

            ' With two or more clicks the attachment is opened and the flag suppresses dragging
            ' until the next single press.
            If e.Clicks >= 2 Then
                m_bln_DoubleClick_OnPJ = True
                OuvrirPJ()
            Else
                m_bln_DoubleClick_OnPJ = False
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "ListViewExPj_MouseDown", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting an attachment unchecks the message box. When the selection becomes empty nothing
    ''' happens, so the preview that was shown stays.
    ''' </summary>
    Private Sub ListViewExPj_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListViewExPj.SelectedIndexChanged
        Try
            If ListViewExPj.SelectedItems.Count > 0 Then

                _EstCoche = False
                chk_Message.Checked = _EstCoche

                GererAffichageApercuFichier()
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "ListViewExPj_SelectedIndexChanged", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Without a selection there is nothing to save.
    ''' </summary>
    Private Sub PJ_EnregistrerSous_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_PJ_EnregistrerSous.ItemClick
        Try
            If ListViewExPj.SelectedItems.Count <= 0 Then
                Exit Sub
            End If

            ' The default folder starts as the desktop. A linked affaire's folder takes precedence
            ' over the contact's folder, and either one is used only if the column is non-blank
            ' and the directory exists.
            Dim DossierParDefaut As String = My.Computer.FileSystem.SpecialDirectories.Desktop

            If _MessageCourant.IdAffaire <> -1 Then
                ' The connection is opened only if needed but is closed after the query in every
                ' case.
                If m_MesMessages.Connexion_Valnenia.Connection.State <> ConnectionState.Open Then
                    m_MesMessages.Connexion_Valnenia.Connection.Open()
                End If
                Using SqlCmd_ As New SqlClient.SqlCommand("SELECT NomDossierAffaire FROM AFFAIRE WHERE IdAffaire = @IdAffaire", m_MesMessages.Connexion_Valnenia.Connection)
                    SqlCmd_.Parameters.AddWithValue("@IdAffaire", _MessageCourant.IdAffaire)
                    ' A DBNull result turns into an empty string with ToString, so it fails the
                    ' blank test and the desktop is kept.
                    Dim Result = SqlCmd_.ExecuteScalar
                    If Result IsNot Nothing Then
                        If Result.ToString().Trim() <> "" Then
                            If System.IO.Directory.Exists(Result.ToString()) Then
                                DossierParDefaut = Result.ToString()
                            End If
                        End If
                    End If
                End Using
                m_MesMessages.Connexion_Valnenia.Connection.Close()
            Else
                If _MessageCourant.IdContact <> -1 Then
                    If m_MesMessages.Connexion_Valnenia.Connection.State <> ConnectionState.Open Then
                        m_MesMessages.Connexion_Valnenia.Connection.Open()
                    End If
                    Using SqlCmd_ As New SqlClient.SqlCommand("SELECT NomDossierContact FROM CONTACT WHERE IdContact = @IdContact", m_MesMessages.Connexion_Valnenia.Connection)
                        SqlCmd_.Parameters.AddWithValue("@IdContact", _MessageCourant.IdContact)
                        ' Convert.ToString turns Nothing or DBNull into an empty string, so the
                        ' checks below keep the desktop.
                        Dim Result As String = Convert.ToString(SqlCmd_.ExecuteScalar())
                        If Result IsNot Nothing Then
                            If Result.ToString().Trim() <> "" Then
                                If System.IO.Directory.Exists(Result.ToString()) Then
                                    DossierParDefaut = Result.ToString()
                                End If
                            End If
                        End If
                    End Using
                    m_MesMessages.Connexion_Valnenia.Connection.Close()
                End If
            End If

            ' One attachment gets a save dialog limited to its extension; for ".pdf" the filter is
            ' "Fichier PDF|*.pdf". The chosen path is split into folder and file name for
            ' Enregistrer.
            If ListViewExPj.SelectedItems.Count = 1 Then

                Dim PJ As PiecesJointe = CType(ListViewExPj.SelectedItems(0).Tag, PiecesJointe)

                Using l_FSaveFile As New SaveFileDialog
                    l_FSaveFile.Filter = "Fichier " & PJ.Extension.Trim("."c).ToUpper & "|*" & PJ.Extension
                    l_FSaveFile.InitialDirectory = DossierParDefaut
                    l_FSaveFile.Title = "Enregistrer une pièce jointe"
                    l_FSaveFile.FileName = PJ.NomComplet
                    l_FSaveFile.CheckFileExists = False
                    l_FSaveFile.CheckPathExists = True
                    If l_FSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        PJ.Enregistrer(Path.GetDirectoryName(l_FSaveFile.FileName), Path.GetFileName(l_FSaveFile.FileName))
                    End If
                End Using
            Else
                ' With several attachments only a folder is asked for. Each attachment is saved
                ' there with an empty name argument, and only if the folder exists.
                Using l_FBrowse As New System.Windows.Forms.FolderBrowserDialog
                    l_FBrowse.SelectedPath = DossierParDefaut
                    l_FBrowse.ShowNewFolderButton = True
                    l_FBrowse.Description = "Sélection du dossier d'enregistrement de vos pièces jointes"
                    If l_FBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim DossierChoisi As String = l_FBrowse.SelectedPath
                        If Directory.Exists(DossierChoisi) Then
                            For Each l_Item As ListViewItem In ListViewExPj.SelectedItems
                                CType(l_Item.Tag, PiecesJointe).Enregistrer(DossierChoisi, "")
                            Next
                        End If
                    End If
                End Using
            End If

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "PJ_EnregistrerSous_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The Open and Copy menu items use the same helpers as the keyboard and double-click paths.
    ''' </summary>
    Private Sub PJ_Ouvrir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_PJ_Ouvrir.ItemClick
        Try
            OuvrirPJ()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "PJ_Ouvrir_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub PJ_Copier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_PJ_Copier.ItemClick
        Try
            CopierPJ()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "PJ_Copier_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
