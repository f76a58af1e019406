' Lets the user create, rename, delete and fill mail distribution lists. The lists and their
' members are held in two in-memory DataTables and are written to the database only when saved.
' The constructor loads the lists visible to the current login and every member row. The left grid
' shows the lists, and the right grid shows the members of the focused list, filtered by IdListe.
' Each edit changes the DataTables and sets Modified, which enables the save button. Enregistrer
' saves the lists first, then the members, and closing with pending changes asks whether to save.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars

Public Class frm_ListeDistribution

    ''' <summary>
    ''' Caption passed to every error message raised by this form.
    ''' </summary>
    Private MSG_TITLE As String = "Liste de distribution"

#Region " Attributs "
    ''' <summary>
    ''' Supplies the database connection, current user, options, users and contacts used throughout
    ''' the form; it is set once in the constructor.
    ''' </summary>
    Private m_MesMessages As MesMessages

    Private m_Modified As Boolean
    ''' <summary>
    ''' Holds the unsaved-changes flag, and setting it also enables or disables the save button, so
    ''' the two never disagree. FormClosing reads it to decide whether to prompt, and Enregistrer
    ''' clears it only after a complete save.
    ''' </summary>
    Private Property Modified As Boolean
        Get
            Return m_Modified
        End Get
        Set(ByVal value As Boolean)
            m_Modified = value
            btn_Enregistrer.Enabled = m_Modified
        End Set
    End Property

    ''' <summary>
    ''' Enables or disables the buttons that need a selected list as one group. Deleting members
    ''' also needs at least one selected member row, so value True with no member selected still
    ''' leaves that button disabled.
    ''' </summary>
    Private WriteOnly Property SelectionEnCours As Boolean
        Set(ByVal value As Boolean)
            btn_Modifier_Liste.Enabled = value
            btn_Supprimer_Liste.Enabled = value
            btn_SelectionnerMembres.Enabled = value
            btn_AjouterNouveau.Enabled = value
            If value = True AndAlso GridView_Membres.SelectedRowsCount > 0 Then
                btn_SupprimerMembres.Enabled = True
            Else
                btn_SupprimerMembres.Enabled = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' True while the form is being built; Chargement sets it to False once Load has run.
    ''' </summary>
    Private m_ChargementEnCours As Boolean = True

    ''' <summary>
    ''' Lists for the current login as returned by FillByLogin; bound to the left grid and holding
    ''' every pending list insert, rename and delete.
    ''' </summary>
    Private m_LISTE_DIFFUSION_DataTable As New dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable
    ''' <summary>
    ''' Member rows of all lists, loaded without a filter; each row points to its list through
    ''' IdListe, and the right grid shows one list at a time through a column filter.
    ''' </summary>
    Private m_LISTE_DIFFUSION_CONTACT_DataTable As New dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSDataTable

#End Region

#Region " Form - Constructeur "
    ''' <summary>
    ''' Loads both tables and restores the members panel setting; any exception is shown in a
    ''' message and the form is still constructed.
    ''' </summary>
    Public Sub New(ByVal _Messages As MesMessages)
        InitializeComponent()
        Try

            Me.m_MesMessages = _Messages

            'Remplissage des listes de diffusion
            Using adp As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSIONTableAdapter
                ' Both adapters are given the shared connection from m_MesMessages instead of
                ' building their own.
                adp.Connection = m_MesMessages.Connexion_Valnenia.Connection
                adp.FillByLogin(Me.m_LISTE_DIFFUSION_DataTable, m_MesMessages.Connexion_Valnenia.Utilisateur.Login)
                ' Binding happens after the fill, so the grid starts with the loaded rows.
                Me.GridControl_Liste.DataSource = Me.m_LISTE_DIFFUSION_DataTable
            End Using

            'Remplissage de la table des membres
            Using adp As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSION_CONTACTSTableAdapter
                adp.Connection = m_MesMessages.Connexion_Valnenia.Connection
                adp.Fill(Me.m_LISTE_DIFFUSION_CONTACT_DataTable)
            End Using
            ' The whole member table is bound here; GridView_Liste_FocusedRowChanged narrows it to
            ' the focused list.
            Me.GridControl_Membres.DataSource = Me.m_LISTE_DIFFUSION_CONTACT_DataTable

            ' Sets the initial button state from the list selection; with nothing selected, all
            ' list-dependent buttons start disabled.
            Me.SelectionEnCours = Me.GridView_Liste.SelectedRowsCount > 0

            'Récupération de l'état du check afficher membres.
            chk_MasquerAfficher_Membres.Down = CBool(g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "FeuilleDiffusion_Afficher_Membres", CStr(True), Nothing))

        Catch ex As Exception
            ' Errors during loading are reported under the "New" label.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "New", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Form - Chargement / Fermeture "
    Private Sub Chargement(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears the flag once the form is loaded, so it opens with the save button disabled and
        ' closing without edits does not prompt.
        Me.Modified = False
        m_ChargementEnCours = False
    End Sub

    Private Sub _FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Yes saves and keeps the form open if the save fails; Cancel keeps it open; No closes
            ' and drops the in-memory changes.
            If Me.Modified Then
                Select Case XtraMessageBox.Show("Enregistrer les modifications ?", "Liste de diffusion", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case DialogResult.Yes
                        If Enregistrer() = False Then e.Cancel = True
                    Case DialogResult.Cancel
                        e.Cancel = True
                    Case DialogResult.No
                        'Rien à faire
                End Select
            End If
            'Enregistrement du paramétrage.
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "FeuilleDiffusion_Afficher_Membres", chk_MasquerAfficher_Membres.Down.ToString, Nothing)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "FormClosing", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " Ribbon - Actions... "

    Private Sub Enregistrer_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Enregistrer.ItemClick
        ' The result is not needed here: on failure Enregistrer has already shown the error and
        ' Modified stays True.
        Enregistrer()
    End Sub

    Private Sub Fermer_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Fermer.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Fermer_Click", MessageBoxIcon.Error)
        End Try
    End Sub

#Region " Display Name "

    ''' <summary>
    ''' Creates a list row in memory only; it reaches the database when Enregistrer runs.
    ''' </summary>
    Private Sub Creer_Nouveau(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Creer_Liste.ItemClick
        Try
            Using frm As New frm_CreerListe(Nothing)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'vérifier le nom n'existe pas déjà
                    If Me.m_LISTE_DIFFUSION_DataTable.Select.ToList.Find(Function(_Ligne As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow) _Ligne.Libelle.Equals(frm.Libelle)) IsNot Nothing Then
                        XtraMessageBox.Show("Il existé déjà une liste de distribution nommée '" & frm.Libelle & "'.", "Création impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        Dim _Ligne As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow = Me.m_LISTE_DIFFUSION_DataTable.NewCONTACT_LISTE_DIFFUSIONRow
                        _Ligne.Libelle = frm.Libelle
                        ' A private list is tied to the creator's login; for a public list, Login
                        ' is not assigned here.
                        If frm.Prive Then
                            _Ligne.estPrive = True
                            _Ligne.Login = Me.m_MesMessages.Connexion_Valnenia.Utilisateur.Login
                        Else
                            _Ligne.estPrive = False
                        End If
                        Me.m_LISTE_DIFFUSION_DataTable.AddCONTACT_LISTE_DIFFUSIONRow(_Ligne)
                        ' The table index is converted to a grid handle to focus the new row. This
                        ' raises FocusedRowChanged, which filters the members grid to the new,
                        ' still empty list.
                        Me.GridView_Liste.FocusedRowHandle = Me.GridView_Liste.GetRowHandle(Me.m_LISTE_DIFFUSION_DataTable.Rows.IndexOf(_Ligne))
                        Me.Modified = True
                    End If
                End If
            End Using
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Creer_Nouveau", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Modifier_Liste_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Modifier_Liste.ItemClick
        Try
            ' GetDataRow returns Nothing when no data row is focused, and then the click does
            ' nothing.
            Dim _Ligne As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow = CType(Me.GridView_Liste.GetDataRow(Me.GridView_Liste.FocusedRowHandle), dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow)
            If _Ligne IsNot Nothing Then
                Using frm As New frm_CreerListe(_Ligne)
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        'vérifier le nom n'existe pas déjà
                        If Me.m_LISTE_DIFFUSION_DataTable.Select.ToList.Find(Function(_Ligne2 As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow) _Ligne2 IsNot _Ligne AndAlso _Ligne2.Libelle.Equals(frm.Libelle)) IsNot Nothing Then
                            XtraMessageBox.Show("Il existé déjà une liste de distribution nommée '" & frm.Libelle & "'.", "Modification impossible", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            'Il peux y avoir d'autres listes avec le même nom
                            Dim lignes As List(Of dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow) = Me.m_LISTE_DIFFUSION_CONTACT_DataTable.Select("Libelle = '" & _Ligne.Libelle.Replace("'", "''") & "' AND Type=" & enu_TypeContactListe.Liste).ToList
                            _Ligne.Libelle = frm.Libelle
                            If frm.Prive Then
                                _Ligne.estPrive = True
                                _Ligne.Login = Me.m_MesMessages.Connexion_Valnenia.Utilisateur.Login
                            Else
                                _Ligne.estPrive = False
                                ' Making a list public also clears the owner login.
                                _Ligne.Login = ""
                            End If
                            For Each dr As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow In lignes
                                dr.Libelle = _Ligne.Libelle
                            Next
                            Me.Modified = True
                        End If
                    End If
                End Using
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Modifier_Liste_Click", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Supprimer_Liste_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Supprimer_Liste.ItemClick
        SupprimerListe()
    End Sub
#End Region

#Region " Users "
    Private Sub Selectionner_Membres_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_SelectionnerMembres.ItemClick
        Try
            ' The focused list receives every selected recipient.
            Dim _LignePapa As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow = CType(Me.GridView_Liste.GetDataRow(Me.GridView_Liste.FocusedRowHandle), dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow)
            If _LignePapa Is Nothing Then Exit Sub

            ' Only the To field is used: Cc and Cci are hidden, and only frm.A is read after the
            ' dialog closes.
            Using frm As New frm_Selection_Mail(frm_Selection_Mail.tDestinataireDefaut.Membres, False)
                frm.Options = m_MesMessages.Options
                frm.Connexion_SQL = m_MesMessages.Connexion_Valnenia
                frm.Users = m_MesMessages.Utilisateurs
                frm.Contacts_Valnenia = m_MesMessages.Contacts_Valnenia
                frm.AfficherCc = False
                frm.AfficherCci = False
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frm.A IsNot Nothing Then
                        For Each _Ligne As DataRow In frm.A.Rows
                            Dim _AjouterNouveau As Boolean = True
                            ' Each selected recipient becomes one member row chosen by its
                            ' TypeDestinataire. A user keeps the Adresse value as Libelle with an
                            ' empty address; database and other contacts keep both name and
                            ' address; a list is stored by its name.
                            Dim dr As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow = Me.m_LISTE_DIFFUSION_CONTACT_DataTable.NewCONTACT_LISTE_DIFFUSION_CONTACTSRow
                            dr.IdListe = _LignePapa.Id
                            Select Case CType(_Ligne.Item("TypeDestinataire"), ChampAdresseDestinataire.tTypeContact)
                                Case ChampAdresseDestinataire.tTypeContact.Utilisateur
                                    dr.Type = enu_TypeContactListe.Utilisateur
                                    dr.Adresse = ""
                                    dr.Libelle = CStr(_Ligne.Item("Adresse"))
                                Case ChampAdresseDestinataire.tTypeContact.Base, ChampAdresseDestinataire.tTypeContact.Autre
                                    dr.Type = enu_TypeContactListe.Contact
                                    dr.Adresse = CStr(_Ligne.Item("Adresse"))
                                    dr.Libelle = CStr(_Ligne.Item("Nom"))
                                Case ChampAdresseDestinataire.tTypeContact.Liste
                                    'éviter de se mettre dans la liste
                                    If _LignePapa.Libelle.Equals(_Ligne.Item("Adresse")) Then
                                        _AjouterNouveau = False
                                    Else
                                        dr.Type = enu_TypeContactListe.Liste
                                        dr.Adresse = ""
                                        dr.Libelle = CStr(_Ligne.Item("Adresse"))
                                    End If
                            End Select
                            ' A row that is skipped is never added to the table and is simply
                            ' dropped.
                            If _AjouterNouveau Then
                                Me.m_LISTE_DIFFUSION_CONTACT_DataTable.AddCONTACT_LISTE_DIFFUSION_CONTACTSRow(dr)
                            End If
                        Next
                    End If
                    ' Refreshing the focused list row redraws its member count cell.
                    Me.btn_SupprimerMembres.Enabled = Me.GridView_Membres.SelectedRowsCount > 0
                    Me.GridView_Liste.RefreshRow(Me.GridView_Liste.FocusedRowHandle)
                    Me.Modified = True
                End If
            End Using
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Selectionner_Membres_Click", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Supprimer_Membres_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_SupprimerMembres.ItemClick
        Try
            SupprimerMembre()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Supprimer_Membres_Click", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Ajouter_Nouveau_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_AjouterNouveau.ItemClick
        Try
            Dim _LignePapa As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow = CType(Me.GridView_Liste.GetDataRow(Me.GridView_Liste.FocusedRowHandle), dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow)
            If _LignePapa Is Nothing Then Exit Sub
            ' Adds one contact typed in by hand, as a name and an address, to the focused list.
            Using frm As New frm_AjouterMembre
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim dr As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow = Me.m_LISTE_DIFFUSION_CONTACT_DataTable.NewCONTACT_LISTE_DIFFUSION_CONTACTSRow
                    dr.IdListe = _LignePapa.Id
                    dr.Type = enu_TypeContactListe.Contact
                    dr.Libelle = frm.Nom
                    dr.Adresse = frm.Adresse
                    Me.m_LISTE_DIFFUSION_CONTACT_DataTable.AddCONTACT_LISTE_DIFFUSION_CONTACTSRow(dr)
                    Me.btn_SupprimerMembres.Enabled = Me.GridView_Membres.SelectedRowsCount > 0
                    Me.GridView_Liste.RefreshRow(Me.GridView_Liste.FocusedRowHandle)
                    Me.Modified = True

                    ' When requested, the person is also inserted into the contacts table right
                    ' away by its own adapter, apart from the list save. That insert stays even if
                    ' the list changes are later discarded on close.
                    If frm.CreerContact Then
                        'Créer le contact dans la base des contacts
                        Using m_ContactTableAdapter As dst_ContactTableAdapters.CONTACTTableAdapter = New dst_ContactTableAdapters.CONTACTTableAdapter
                            Using m_Contact As dst_Contact.CONTACTDataTable = New dst_Contact.CONTACTDataTable
                                Dim Ligne As dst_Contact.CONTACTRow = m_Contact.NewCONTACTRow
                                Ligne.Affiche_Comme = frm.Nom
                                Ligne.Nom = frm.Nom
                                Ligne.TypeMail = dst_Contact.ENU_TypeContact.ENU_Standard
                                Ligne.Mail_1 = frm.Adresse
                                Ligne.TypeTel_1 = dst_Contact.ENU_TypeContact.ENU_Service
                                Ligne.Archive = False
                                ' The contact is stamped with the current time and the creator's
                                ' login.
                                Ligne.DateModif = Now()
                                Ligne.LoginCreateur = Me.m_MesMessages.Connexion_Valnenia.Utilisateur.Login
                                m_Contact.Rows.Add(Ligne)
                                m_ContactTableAdapter.Update(m_Contact)
                            End Using
                        End Using
                    End If

                End If
            End Using
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Ajouter_Nouveau_Click", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Both shows both panes of the splitter; Panel1 alone hides the members pane.
    ''' </summary>
    Private Sub Afficher_Masquer_Membres(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles chk_MasquerAfficher_Membres.DownChanged
        Try
            If chk_MasquerAfficher_Membres.Down Then
                SplitContainerControl.PanelVisibility = SplitPanelVisibility.Both
            Else
                SplitContainerControl.PanelVisibility = SplitPanelVisibility.Panel1
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Afficher_Masquer_Membres", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " Membres "

    ''' <summary>
    ''' Computes the member count column on the fly from the member rows whose IdListe matches the
    ''' list's Id: 0 rows shows 'Aucun contact', 1 shows '1 contact', and 3 shows '3 contacts'.
    ''' </summary>
    Private Sub GridView_Liste_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridView_Liste.CustomDrawCell
        Try
            If e.Column Is col_Contacts Then
                Dim _LignePapa As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow = CType(Me.GridView_Liste.GetDataRow(e.RowHandle), dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow)
                If _LignePapa IsNot Nothing Then
                    ' Select skips rows marked as deleted, so a pending member removal lowers the
                    ' count at once.
                    Select Case Me.m_LISTE_DIFFUSION_CONTACT_DataTable.Select("IdListe=" & _LignePapa.Id).ToList.Count
                        Case 0
                            e.CellValue = 0
                            e.DisplayText = "Aucun contact"
                        Case 1
                            e.CellValue = 1
                            e.DisplayText = "1 contact"
                        Case Else
                            e.CellValue = Me.m_LISTE_DIFFUSION_CONTACT_DataTable.Select("IdListe=" & _LignePapa.Id).ToList.Count
                            e.DisplayText = Me.m_LISTE_DIFFUSION_CONTACT_DataTable.Select("IdListe=" & _LignePapa.Id).ToList.Count & " contacts"
                    End Select
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "CustomDrawCell", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GridView_Liste_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles GridView_Liste.FocusedRowChanged
        Try
            ' Narrows the members grid to the focused list, e.g. list Id 5 gives the filter
            ' 'IdListe=5'. When no data row is focused, the previous filter stays in place.
            Dim _LignePapa As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow = CType(Me.GridView_Liste.GetDataRow(e.FocusedRowHandle), dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow)
            If _LignePapa IsNot Nothing Then
                'Affichage du filtre
                col_NomContact.FilterInfo = New ColumnFilterInfo("IdListe=" & _LignePapa.Id)
                Me.GridView_Membres.ApplyColumnsFilter()
            End If
            'selectionner la liste => autoriser les add et modif
            If e.FocusedRowHandle <> Integer.MinValue AndAlso e.FocusedRowHandle <> -2147483646 Then
                Me.SelectionEnCours = Me.GridView_Liste.SelectedRowsCount > 0
            Else
                Me.SelectionEnCours = False
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "FocusedRowChanged", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GridView_Liste_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GridView_Liste.KeyDown
        ' The Delete key runs the same confirmed removal as the ribbon button.
        If e.KeyData = Keys.Delete Then SupprimerListe()
    End Sub

    Private Sub GridView_Membres_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView_Membres.FocusedRowChanged
        ' Member removal is enabled only when the focused handle is neither of the two excluded
        ' values.
        If Me.GridView_Membres.FocusedRowHandle <> Integer.MinValue AndAlso Me.GridView_Membres.FocusedRowHandle <> -2147483646 Then
            Me.btn_SupprimerMembres.Enabled = True
        Else
            Me.btn_SupprimerMembres.Enabled = False
        End If
    End Sub

    Private Sub GridView_Membres_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GridView_Membres.KeyDown
        If e.KeyData = Keys.Delete Then SupprimerMembre()
    End Sub

#End Region

#Region " Méthodes "

    ''' <summary>
    ''' Returns True after both tables are saved and False after an error has been shown. On failure
    ''' Modified stays True, so closing still prompts.
    ''' </summary>
    Private Function Enregistrer() As Boolean
        Try
            Using adp As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSIONTableAdapter
                adp.Connection = m_MesMessages.Connexion_Valnenia.Connection
                'Récupérer ancien ID
                For Each ligne As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow In Me.m_LISTE_DIFFUSION_DataTable.Rows
                    ' New lists are saved one at a time, so the Id each row holds after Update is
                    ' known before members are written. The Id before Update is kept, and the
                    ' members that pointed to it are moved to the row's current Id.
                    If ligne.RowState = Data.DataRowState.Added Then
                        Dim OldId As Integer = ligne.Id
                        adp.Update(ligne)
                        Dim aSelect As List(Of dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow) = Me.m_LISTE_DIFFUSION_CONTACT_DataTable.Select("IdListe=" & OldId).ToList
                        For Each _Ligne As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow In aSelect
                            _Ligne.IdListe = ligne.Id
                        Next
                    End If
                Next
                ' Then writes the other list changes, including renames and deletions; rows
                ' already saved above are no longer pending.
                adp.Update(Me.m_LISTE_DIFFUSION_DataTable)
            End Using

            Using adp As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSION_CONTACTSTableAdapter
                adp.Connection = m_MesMessages.Connexion_Valnenia.Connection
                ' Members are written last, so they carry the list Ids updated above.
                adp.Update(Me.m_LISTE_DIFFUSION_CONTACT_DataTable)
            End Using

            ' Clearing the flag after both updates also disables the save button.
            Me.Modified = False
            Return True
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Enregistrer", MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub SupprimerMembre()
        Try
            ' Removes the selected member rows through the grid. Rows that came from the database
            ' are only marked as deleted and are removed from it on save.
            Me.GridView_Membres.DeleteSelectedRows()
            ' Redraws the focused list's member count.
            Me.GridView_Liste.RefreshRow(Me.GridView_Liste.FocusedRowHandle)
            Me.Modified = True
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SupprimerMembre", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SupprimerListe()
        Try
            Dim drListePapa As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow = CType(Me.GridView_Liste.GetDataRow(Me.GridView_Liste.FocusedRowHandle), dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow)
            If drListePapa IsNot Nothing Then
                ' Nothing is removed unless the user confirms with Yes.
                If XtraMessageBox.Show("Êtes vous sûr de vouloir supprimer la liste de diffusion '" & drListePapa.Libelle & "' ?", "Supprimer liste", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    ' The list's members are marked as deleted first, then the list itself. None
                    ' of this touches the database until Enregistrer runs.
                    Dim membres As List(Of dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow) = Me.m_LISTE_DIFFUSION_CONTACT_DataTable.Select("IdListe=" & drListePapa.Id).ToList
                    For Each dr As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow In membres
                        dr.Delete()
                    Next
                    drListePapa.Delete()
                    Me.Modified = True
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SupprimerListe", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
