' Backs a form where a stored mail is reviewed before it goes into the journal. The caller passes
' a message to the constructor and sets the user list, reference tables, recent-id lists and
' shared folder through write-only properties, then calls Charger. Charger reloads the message row
' by its Id, binds the contact, contact-person and case lookups, and fills in the subject, date,
' contact and case. Picking a case points the folder crumb bar at that case's folder, or at the
' shared folder when there is no case. The bar loads subfolders as the user drills down or creates
' a folder through a popup, and the Export property reads every control back into a tExport value,
' including the folder path taken from the crumb bar selection.
Imports DevComponents.DotNetBar
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports System.Data.DataTableExtensions
Imports System.Data.SqlClient
Imports Messages.dst_MessagesTableAdapters
Imports Messages.dst_Contact
Imports Messages.dst_Affaire
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Public Class Pre_Journal

#Region "Constantes"
    ''' <summary>
    ''' Title for the error boxes of most handlers here; SelectionSousDossier and
    ''' RecupererCheminSousDossier pass a different title.
    ''' </summary>
    Private Const MSG_TITLE As String = "Avant journal"
#End Region

#Region "Enumérations"
    ''' <summary>
    ''' Export casts icbe_Etat's value straight to this enum, so the editor's item values must match
    ''' these members' integers, A_Faire = 0 through Attention = 3.
    ''' </summary>
    Friend Enum tEtat
        A_Faire
        En_Cours
        Regle
        Attention
    End Enum
    ''' <summary>
    ''' UnExport is 0, so it is also what Export carries when no format is chosen, because a fresh
    ''' tExport leaves s_Format at its default.
    ''' </summary>
    Friend Enum tFormat
        UnExport
        Mailx
        Pdf
        Htm
        Rtf
    End Enum
#End Region

#Region "Structures"
    ''' <summary>
    ''' Snapshot of the form returned by Export. An Id field stays 0 when its lookup holds no usable
    ''' value. The PJ flag and export path stay False and Nothing when no format is set.
    ''' </summary>
    Friend Structure tExport
        Dim _Message As MyMessage
        Dim str_Login As String
        Dim [Date] As Date
        Dim s_etat As tEtat
        Dim str_Objet As String
        Dim int_IdContact As Integer
        Dim int_IdIntercoluteur As Integer
        Dim int_IdAffaire As Integer
        Dim s_Format As tFormat
        Dim bln_Export_PJ As Boolean
        Dim str_Path_Export As String
    End Structure
#End Region

#Region "Variable TypeAttrib => Return value"
    ''' <summary>
    ''' Charger uses only this message's Id to reload the row from the database, and Export hands
    ''' the same object back.
    ''' </summary>
    Private m_Message As MyMessage
    Private m_lst_User As List(Of String)
    Private m_User As String
    Private m_dt_Contact As dst_Contact.CONTACTDataTable
    Private m_dt_Interlocuteur As dst_Contact.CONTACT_INTERLOCUTEURDataTable
    Private m_dt_Affaire As dst_Affaire.AFFAIREDataTable
    ''' <summary>
    ''' Id lists behind the RECENT buttons' IN filters. They must be assigned before those buttons
    ''' are used, otherwise Count throws and the handler shows an error box.
    ''' </summary>
    Private m_lst_IdAffaire_Recent As List(Of Integer)
    Private m_lst_IdContact_Recent As List(Of Integer)
    ''' <summary>
    ''' Root folder used when no case is selected. The crumb bar then uses it as both its start and
    ''' its full path.
    ''' </summary>
    Private m_str_DossierCommun As String
    ''' <summary>
    ''' Shows the invalid-name warning beside txt_NouveauDossier; VerifierDossierValide sets and
    ''' clears it.
    ''' </summary>
    Private Erreur_NouveauDossier As New ErrorProvider
#End Region

#Region "Propriétés"
    ''' <summary>
    ''' These write-only properties must be set before Charger runs, because it binds the tables and
    ''' fills the user list from their fields without checking them for Nothing.
    ''' </summary>
    Friend WriteOnly Property ListUser As List(Of String)
        Set(value As List(Of String))
            m_lst_User = value
        End Set
    End Property

    Friend WriteOnly Property User As String
        Set(value As String)
            m_User = value
        End Set
    End Property

    Friend WriteOnly Property Contact As dst_Contact.CONTACTDataTable
        Set(value As dst_Contact.CONTACTDataTable)
            m_dt_Contact = value
        End Set
    End Property

    Friend WriteOnly Property ListContactRecent As List(Of Integer)
        Set(value As List(Of Integer))
            m_lst_IdContact_Recent = value
        End Set
    End Property

    Friend WriteOnly Property Interlocuteur As dst_Contact.CONTACT_INTERLOCUTEURDataTable
        Set(value As dst_Contact.CONTACT_INTERLOCUTEURDataTable)
            m_dt_Interlocuteur = value
        End Set
    End Property

    Friend WriteOnly Property Affaire As dst_Affaire.AFFAIREDataTable
        Set(value As dst_Affaire.AFFAIREDataTable)
            m_dt_Affaire = value
        End Set
    End Property

    Friend WriteOnly Property ListAffaireRecente As List(Of Integer)
        Set(value As List(Of Integer))
            m_lst_IdAffaire_Recent = value
        End Set
    End Property

    Friend WriteOnly Property DossierCommun As String
        Set(value As String)
            m_str_DossierCommun = value
        End Set
    End Property

    ''' <summary>
    ''' A new value is built on each read, so it reflects the controls at that moment, not at load
    ''' time.
    ''' </summary>
    Friend ReadOnly Property Export As tExport
        Get
            Dim _export As New tExport
            _export._Message = m_Message

            _export.str_Login = cbo_Utilisateurs.SelectedItem
            _export.Date = Date_Mail.EditValue
            _export.s_etat = icbe_Etat.EditValue
            _export.str_Objet = txt_Objet_Mail.Text
            ' The contact id is taken only when the lookup holds a row view or a number. DBNull,
            ' which the DELETE button leaves, and Nothing are skipped, so the field stays 0. The
            ' contact person is read only inside this branch, so without a contact it stays 0
            ' whatever that lookup holds.
            If GridLookUp_Contact.EditValue IsNot Nothing AndAlso GridLookUp_Contact.EditValue IsNot DBNull.Value AndAlso (TypeOf (GridLookUp_Contact.EditValue) Is DataRowView OrElse IsNumeric(GridLookUp_Contact.EditValue)) Then
                _export.int_IdContact = GridLookUp_Contact.EditValue
                If GridLookUp_Interlocuteur.EditValue IsNot Nothing AndAlso GridLookUp_Interlocuteur.EditValue IsNot DBNull.Value AndAlso (TypeOf (GridLookUp_Interlocuteur.EditValue) Is DataRowView OrElse IsNumeric(GridLookUp_Interlocuteur.EditValue)) Then
                    _export.int_IdIntercoluteur = GridLookUp_Interlocuteur.EditValue
                End If
            End If
            If GridLookUp_Affaire.EditValue IsNot Nothing AndAlso GridLookUp_Affaire.EditValue IsNot DBNull.Value AndAlso (TypeOf (GridLookUp_Affaire.EditValue) Is DataRowView OrElse IsNumeric(GridLookUp_Affaire.EditValue)) Then
                If TypeOf GridLookUp_Affaire.EditValue Is DataRowView Then
                    ' When the lookup holds a whole row view, the Id is read from its typed
                    ' AFFAIRE row instead of converting the object.
                    _export.int_IdAffaire = CType(CType(GridLookUp_Affaire.EditValue, DataRowView).Row, AFFAIRERow).IdAffaire
                Else
                    _export.int_IdAffaire = GridLookUp_Affaire.EditValue
                End If
            End If
            ' Format, PJ flag and path are filled together, and only when a format is chosen.
            ' Charger selects one by default, so they are normally set.
            If cbo_Format_Mail.EditValue IsNot Nothing AndAlso cbo_Format_Mail.EditValue IsNot DBNull.Value Then
                _export.s_Format = cbo_Format_Mail.EditValue
                _export.bln_Export_PJ = chk_Export_PJ.Checked
                _export.str_Path_Export = RecupererCheminSousDossier()
            End If

            Export = _export
        End Get
    End Property

    Friend ReadOnly Property Infos_Mail As String
        Get
            Return lbl_Titre_Mail.Text
        End Get
    End Property

    ''' <summary>
    ''' Row reloaded by Charger, or Nothing if Charger has not run or found no row for the message's
    ''' Id.
    ''' </summary>
    Friend ReadOnly Property Mail As dst_Messages.MESSAGERow
        Get
            Return m_Mail
        End Get
    End Property
#End Region

#Region "Variables privées"
    Private m_Mail As dst_Messages.MESSAGERow
#End Region

#Region "Constructeur"
    Public Sub New(_Message As MyMessage)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_Message = _Message
    End Sub
#End Region

    ''' <summary>
    ''' Loads the form and must follow the property setters. It copies subject, reception date,
    ''' contact and case from the row, selects the second format entry and the current user, then
    ''' builds the crumb bar. Any exception is shown in an error box, and loading stops where it was
    ''' thrown.
    ''' </summary>
    Friend Sub Charger()
        Try
            ' Cleared first so that an empty fetch leaves Mail as Nothing instead of a row from an
            ' earlier load.
            m_Mail = Nothing
            Using _ta As New MESSAGETableAdapter
                Using _dt As New dst_Messages.MESSAGEDataTable
                    _ta.FillById(_dt, m_Message.Id)
                    ' Only the first row returned is kept.
                    If _dt IsNot Nothing AndAlso _dt IsNot DBNull.Value AndAlso _dt.Rows.Count <> 0 Then
                        m_Mail = _dt(0)
                    End If
                End Using
            End Using

            ' ValueMember names the column that becomes EditValue, so after a pick the contact
            ' lookup holds an IdContact number, which the contact change handler and Export read.
            With GridLookUp_Contact.Properties
                .DataSource = m_dt_Contact
                .DisplayMember = "Affiche_Comme"
                .ValueMember = "IdContact"
            End With

            With GridLookUp_Interlocuteur.Properties
                .DataSource = m_dt_Interlocuteur
                .DisplayMember = "Libelle"
                .ValueMember = "IdInterlocuteur"
            End With

            With GridLookUp_Affaire.Properties
                .DataSource = m_dt_Affaire
                .DisplayMember = "col_AFFAIRE_Code_Nom"
                .ValueMember = "IdAffaire"
            End With

            If m_Mail IsNot Nothing AndAlso m_Mail IsNot DBNull.Value Then
                ' A missing or blank subject puts the placeholder in both the title label, which
                ' Infos_Mail returns, and the editable subject box. Export then carries the
                ' placeholder as the subject unless the user types one.
                If Not m_Mail.IsObjetNull AndAlso m_Mail.Objet.Trim <> "" Then
                    lbl_Titre_Mail.Text = m_Mail.Objet
                    txt_Objet_Mail.Text = m_Mail.Objet
                Else
                    lbl_Titre_Mail.Text = "[Sans objet]"
                    txt_Objet_Mail.Text = "[Sans objet]"
                End If
                If Not m_Mail.IsDateReceptionNull Then
                    Date_Mail.DateTime = m_Mail.DateReception
                End If
                If Not m_Mail.IsIdContactNull Then
                    ' Setting the contact raises its change handler, which filters the
                    ' contact-person list to this contact and clears the contact person.
                    GridLookUp_Contact.EditValue = m_Mail.IdContact
                End If
                If Not m_Mail.IsIdAffaireNull Then
                    GridLookUp_Affaire.EditValue = m_Mail.IdAffaire
                End If
            End If

            ' Selects the second entry of the format combo, so a format is set by default and
            ' Export also fills the export path.
            cbo_Format_Mail.SelectedIndex = 1
            cbo_Utilisateurs.Properties.Items.AddRange(m_lst_User)
            cbo_Utilisateurs.SelectedItem = m_User
            ' The case was already assigned above, so this assignment may raise no change event.
            ' The handler is called directly so the bar opens on the case folder. Without a case,
            ' the bar starts and ends at the shared folder.
            If m_Mail IsNot Nothing AndAlso Not m_Mail.IsIdAffaireNull Then
                GridLookUp_Affaire.EditValue = m_Mail.IdAffaire
                Call GridLookUp_Affaire_EditValueChanged(GridLookUp_Affaire, EventArgs.Empty)
            Else
                GenererLeCrumbBar(m_str_DossierCommun, m_str_DossierCommun)
            End If
        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "Charger", MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Evènements concernant le correspondant"
    ''' <summary>
    ''' The button captioned "User" restores the current user given through the User property; other
    ''' captions do nothing.
    ''' </summary>
    Private Sub cbo_Utilisateurs_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles cbo_Utilisateurs.ButtonClick
        Select Case e.Button.Caption
            Case "User"
                cbo_Utilisateurs.SelectedItem = m_User
        End Select
    End Sub
#End Region

#Region "Evènements concernant l'Affaire"
    Private Sub GridLookUp_Affaire_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles GridLookUp_Affaire.ButtonPressed
        Try
            ' Captions are compared in upper case, so any casing of "Recent" or "All" on the
            ' buttons matches.
            Select Case e.Button.Caption.ToUpper
                Case "RECENT"
                    ' With ids 3, 7 and 12, the first grid column gets the filter "IdAffaire IN
                    ' (3,7,12)". An empty list clears the filter instead of building "IdAffaire IN
                    ' ()".
                    If m_lst_IdAffaire_Recent.Count > 0 Then
                        GridLookUpEdit_Affaire.Columns(0).FilterInfo = New ColumnFilterInfo("IdAffaire IN (" & String.Join(",", m_lst_IdAffaire_Recent.ToArray) & ")")
                    Else
                        GridLookUpEdit_Affaire.Columns(0).ClearFilter()
                    End If
                Case "ALL"
                    GridLookUpEdit_Affaire.Columns(0).ClearFilter()
            End Select
        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "GridLookUp_Affaire_ButtonPressed", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' ButtonPressed has already set or cleared the filter when the click arrives, so RECENT and
    ''' ALL open the popup on that list. DELETE stores DBNull, which Export and the change handler
    ''' treat as no case.
    ''' </summary>
    Private Sub GridLookUp_Affaire_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles GridLookUp_Affaire.ButtonClick
        Try
            Select Case e.Button.Caption.ToUpper
                Case "RECENT", "ALL"
                    GridLookUp_Affaire.ShowPopup()
                Case "DELETE"
                    GridLookUp_Affaire.EditValue = DBNull.Value
            End Select
        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "GridLookUp_Affaire_ButtonClick", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the case to its AFFAIRE row from either a row view or a numeric id, and rebuilds
    ''' the bar on that case's folder. No value, a non-numeric value, or an id FindByIdAffaire
    ''' cannot find falls back to the shared folder. Start and full path are equal, so the bar shows
    ''' the folder with its direct subfolders.
    ''' </summary>
    Private Sub GridLookUp_Affaire_EditValueChanged(sender As Object, e As EventArgs) Handles GridLookUp_Affaire.EditValueChanged
        Dim _drvAffaire As AFFAIRERow
        If GridLookUp_Affaire.EditValue IsNot Nothing AndAlso GridLookUp_Affaire.EditValue IsNot DBNull.Value Then
            If TypeOf GridLookUp_Affaire.EditValue Is DataRowView OrElse IsNumeric(GridLookUp_Affaire.EditValue) Then
                If TypeOf GridLookUp_Affaire.EditValue Is DataRowView Then
                    _drvAffaire = CType(GridLookUp_Affaire.EditValue, DataRowView).Row
                Else
                    _drvAffaire = m_dt_Affaire.FindByIdAffaire(CInt(GridLookUp_Affaire.EditValue))
                End If
            Else
                _drvAffaire = Nothing
            End If
        Else
            _drvAffaire = Nothing
        End If
        Dim _str_Dossier As String
        If _drvAffaire IsNot Nothing AndAlso _drvAffaire IsNot DBNull.Value Then
            _str_Dossier = _drvAffaire.NomDossierAffaire
        Else
            _str_Dossier = m_str_DossierCommun
        End If
        Call GenererLeCrumbBar(_str_Dossier, _str_Dossier)
    End Sub

#End Region

#Region "Evènements concernant le contact"
    Private Sub GridLookUp_Contact_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles GridLookUp_Contact.ButtonPressed
        Try
            Select Case e.Button.Caption.ToUpper
                Case "RECENT"
                    If m_lst_IdContact_Recent.Count > 0 Then
                        GridLookUpEdit_Contact.Columns(0).FilterInfo = New ColumnFilterInfo("IdContact IN (" & String.Join(",", m_lst_IdContact_Recent.ToArray) & ")")
                    Else
                        GridLookUpEdit_Contact.Columns(0).ClearFilter()
                    End If
                Case "ALL"
                    GridLookUpEdit_Contact.Columns(0).ClearFilter()
            End Select
        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "GridLookUp_Contact_ButtonPressed", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GridLookUp_Contact_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles GridLookUp_Contact.ButtonClick
        Try
            Select Case e.Button.Caption.ToUpper
                Case "RECENT", "ALL"
                    GridLookUp_Contact.ShowPopup()
                Case "DELETE"
                    GridLookUp_Contact.EditValue = DBNull.Value
            End Select
        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "GridLookUp_Contact_ButtonClick", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GridLookUp_Contact_EditValueChanged(sender As Object, e As EventArgs) Handles GridLookUp_Contact.EditValueChanged
        Try
            ' Only a numeric value counts as a contact here, unlike Export, which also takes a row
            ' view. Contact 42 gives the contact-person filter "IdContact = 42".
            If GridLookUp_Contact.EditValue IsNot Nothing AndAlso GridLookUp_Contact.EditValue IsNot DBNull.Value AndAlso IsNumeric(GridLookUp_Contact.EditValue) Then
                col_INTERLOC_IdContact.FilterInfo = New ColumnFilterInfo("IdContact = " & CType(GridLookUp_Contact.EditValue, Integer))
                ' The contact person is cleared on each contact change, so it cannot stay set to a
                ' person of another contact.
                GridLookUp_Interlocuteur.EditValue = DBNull.Value
                ' The contact-person lookup's first button is disabled when the chosen contact has
                ' no rows in the contact-person table.
                If m_dt_Interlocuteur.Where(Function(a) a.IdContact = CType(GridLookUp_Contact.EditValue, Integer)).Count = 0 Then
                    GridLookUp_Interlocuteur.Properties.Buttons(0).Enabled = False
                Else
                    GridLookUp_Interlocuteur.Properties.Buttons(0).Enabled = True
                End If
            Else
                ' The -1 filter empties the contact-person list, as no contact is expected to have
                ' that id. Storing DBNull turns Nothing or a non-numeric value into the same "no
                ' contact" state.
                col_INTERLOC_IdContact.FilterInfo = New ColumnFilterInfo("IdContact = -1")
                GridLookUp_Contact.EditValue = DBNull.Value
                GridLookUp_Interlocuteur.Properties.Buttons(0).Enabled = False
            End If
        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "GridLookUp_Contact_EditValueChanged", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Gestion du classement du mail"

    ''' <summary>
    ''' Privée qui permet de générer dans le CrumbBar l'organisation arborescente en fonction du dossier départ et du dossier complet
    ''' </summary>
    ''' <param name="ChaineDossierDepart"></param>
    ''' <param name="ChaineDossierComplet"></param>
    ''' <remarks></remarks>
    Private Sub GenererLeCrumbBar(ByVal ChaineDossierDepart As String, ByVal ChaineDossierComplet As String)

        'On vérifie que la chaine du dossier de départ n'est pas vide
        If ChaineDossierDepart Is Nothing Then Exit Sub

        ' Rebuilds the bar from scratch. Its first item stands for the start folder. If the full
        ' path equals the start, the bar lists the start's subfolders and selects it. Otherwise it
        ' walks the path below the start one name at a time, loading each level's subfolders and
        ' selecting the matching child. The full path must lie under the start, or the Substring
        ' split yields wrong names or throws into the error box.
        Dim dirDepart As DirectoryInfo
        Dim dirComplet As DirectoryInfo
        Dim crumbItem_Dep As CrumbBarItem
        Dim crumbItem_Cur As CrumbBarItem

        Try

            'Récupération de la structure d'organisations arborescente
            dirDepart = New DirectoryInfo(ChaineDossierDepart)
            dirComplet = New DirectoryInfo(ChaineDossierComplet)

            'On vide le crumbar
            crumbar_ExplorateurDossier.Items.Clear()

            'Création de l'élément repère
            crumbItem_Dep = New CrumbBarItem()
            ' Each item's Tag holds a full path. SelectionSousDossier, folder creation and
            ' RecupererCheminSousDossier all read paths back from Tag.
            crumbItem_Dep.Tag = dirDepart.FullName
            ' The label follows the case lookup, not the path arguments. Nothing, DBNull, or a
            ' number of 0 or less gives "Dossier Commun".
            If GridLookUp_Affaire.EditValue Is Nothing OrElse GridLookUp_Affaire.EditValue Is DBNull.Value OrElse (IsNumeric(GridLookUp_Affaire.EditValue) AndAlso GridLookUp_Affaire.EditValue <= 0) Then
                crumbItem_Dep.Text = "Dossier Commun"
            Else
                crumbItem_Dep.Text = "Racine Dossier"
            End If
            crumbItem_Dep.ImageIndex = 0

            'On ajoute l'élément repère dans le crumbar
            crumbar_ExplorateurDossier.Items.Add(crumbItem_Dep)
            crumbItem_Cur = crumbItem_Dep

            'Cas ou nous sommes dans le dossier de départ ou par default
            If dirDepart.FullName.ToLower = dirComplet.FullName.ToLower Then
                'Dans ce cas de figure, on ajoute simplement les éventuels sous-dossiers présents
                For Each DirectorySubItem As DirectoryInfo In dirDepart.GetDirectories
                    'Si le dossier courant n'est pas caché
                    If (DirectorySubItem.Attributes And System.IO.FileAttributes.Hidden) <> FileAttributes.Hidden Then
                        Dim crumbSubItem As New CrumbBarItem()
                        crumbSubItem.Tag = DirectorySubItem.FullName
                        crumbSubItem.Text = DirectorySubItem.Name
                        crumbSubItem.ImageIndex = 0
                        'Ajout du sous item dans le crumb
                        crumbItem_Cur.SubItems.Add(crumbSubItem)
                    End If
                Next
                crumbar_ExplorateurDossier.SelectedItem = crumbItem_Cur
            Else
                'Supprimer le dossier départ de la chaine complet car ne doit pas être affiche
                Dim arrListeDossier() As String = dirComplet.FullName.Substring(dirDepart.FullName.Length + 1).Split("\")

                'Pour chaque élément de la liste de dossier on vérifie
                'si chaque dossier a déjà des sous-dossiers
                For i As Integer = 0 To arrListeDossier.Length - 1
                    'On récupère le dossier correspondant
                    Dim dir As New DirectoryInfo(crumbItem_Cur.Tag.ToString)
                    For Each DirectorySubItem As DirectoryInfo In dir.GetDirectories
                        Dim crumbSubItem As New CrumbBarItem()
                        crumbSubItem.Tag = DirectorySubItem.FullName
                        crumbSubItem.Text = DirectorySubItem.Name
                        crumbSubItem.ImageIndex = 0
                        'Ajout du sous item dans le crumb
                        crumbItem_Cur.SubItems.Add(crumbSubItem)
                    Next
                    'On récupère l'élément recherché
                    For Each crumbI As CrumbBarItem In crumbItem_Cur.SubItems
                        ' Names match case-sensitively. If no child matches, the current item does
                        ' not move, so the next name is searched under the same item and the
                        ' selection stops at the last level found.
                        If crumbI.Text = arrListeDossier(i) Then
                            crumbItem_Cur = crumbI
                            crumbar_ExplorateurDossier.SelectedItem = crumbItem_Cur
                            Exit For
                        End If
                    Next
                Next

            End If

        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "GenererleCrumbBar", MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Evènement avant que l'item selectionne soit changé dans le crumbar
    ''' </summary>
    Private Sub SelectionSousDossier(ByVal sender As Object, ByVal e As CrumbBarSelectionEventArgs) Handles crumbar_ExplorateurDossier.SelectedItemChanging

        Try
            ' Runs before an item becomes selected and loads one level of subfolders under it.
            ' Items that already have children are skipped so they are not added twice. A folder
            ' with no subfolders is scanned again each time it is chosen.
            Dim ItemSelect As CrumbBarItem = e.NewSelectedItem
            If ItemSelect Is Nothing OrElse ItemSelect.SubItems.Count > 0 Then Exit Sub

            Dim Dir As New DirectoryInfo(ItemSelect.Tag.ToString)
            For Each DirectorySubItem As DirectoryInfo In Dir.GetDirectories
                Dim crumbSubItem As New CrumbBarItem()
                crumbSubItem.Tag = DirectorySubItem.FullName
                crumbSubItem.Text = DirectorySubItem.Name
                crumbSubItem.ImageIndex = 0
                'Ajout du sous item dans le crumb
                ItemSelect.SubItems.Add(crumbSubItem)
            Next
        Catch ex As Exception
            Call MessageErreur(ex.Message, "Fenêtre Activités", "SelectionSousDossier", MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the new-folder popup with an empty name and the validate button disabled;
    ''' VerifierDossierValide enables the button once the name is acceptable.
    ''' </summary>
    Private Sub Afficher_CreerDossier(sender As Object, e As EventArgs) Handles btn_CreerDossier.Click
        Try
            txt_NouveauDossier.Text = ""
            btn_Valider_CreerDossier.Enabled = False
            popup_NouveauDossier.ShowPopup(CalculerCentreFenetre(popup_NouveauDossier))
        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "Afficher_CreerDossier", MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Example: a parent at (100, 50) sized 800 by 600 has its centre at (500, 350), so a 200 by
    ''' 100 popup gets its top-left at (400, 300). The divisions give Doubles that are converted
    ''' back to Integer for the Point. The form must sit inside a parent control, since Me.Parent is
    ''' read.
    ''' </summary>
    Private Function CalculerCentreFenetre(ByVal monPopup As DevExpress.XtraBars.PopupControlContainer) As Point
        'Calcul la position idéal de la petite fenêtre pour quelle soit centree
        'par rapport à la fenêtre de l'application juste avant quelle ne soit affiche

        'Récupération des dimensions de la fenêtre de l'application
        Dim r As Rectangle
        Dim pMin, pMax As System.Drawing.Point
        Dim recFenetre As Rectangle
        'Définition des dimensions dans le context de la zone de travail écran
        r = System.Windows.Forms.Screen.GetWorkingArea(New Rectangle(Me.Location.X, Me.Location.Y, Me.Width, Me.Height))
        'Définition des dimensions dans le context global
        recFenetre = New Rectangle(Me.Parent.Location.X, Me.Parent.Location.Y, Me.Parent.Width, Me.Parent.Height)

        'Calcul de la position idéal de la popup pour quelle soit centree à la fenêtre du journal
        pMin = New System.Drawing.Point(recFenetre.X + (recFenetre.Width / 2), recFenetre.Y + (recFenetre.Height / 2))
        pMax = New System.Drawing.Point(pMin.X - (monPopup.Width / 2), pMin.Y - (monPopup.Height / 2))

        'Position idéal au centre de la fenêtre Inbox
        Return pMax

    End Function

    ''' <summary>
    ''' Handles the same Click event as Afficher_CreerDossier and repeats its steps, without an
    ''' error box.
    ''' </summary>
    Private Sub btn_CreerDossier_Click(sender As Object, e As EventArgs) Handles btn_CreerDossier.Click
        txt_NouveauDossier.Text = ""
        btn_Valider_CreerDossier.Enabled = False
        popup_NouveauDossier.ShowPopup(CalculerCentreFenetre(popup_NouveauDossier))
    End Sub


    ''' <summary>
    ''' Creates the named folder under the selected crumb item's folder. An existing name brings up
    ''' a warning, brings the form to the front, reopens the popup and returns focus to the name box
    ''' without creating anything.
    ''' </summary>
    Private Sub btn_Valider_CreerDossier_Click(sender As Object, e As EventArgs) Handles btn_Valider_CreerDossier.Click
        Try
            If crumbar_ExplorateurDossier.SelectedItem Is Nothing Then Exit Sub
            Dim Dir As New DirectoryInfo(crumbar_ExplorateurDossier.SelectedItem.Tag.ToString)
            Dim NewDir As New DirectoryInfo(Path.Combine(Dir.FullName, txt_NouveauDossier.Text))

            'On vérifie que le dossier n'existe pas avant de faire quoique ce soit
            If NewDir.Exists Then
                XtraMessageBox.Show("Le dossier [" & txt_NouveauDossier.Text & "] existe déjà.", "Créer dossier", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.BringToFront()
                popup_NouveauDossier.ShowPopup(CalculerCentreFenetre(popup_NouveauDossier))
                txt_NouveauDossier.Focus()
                Exit Sub
            End If

            'Création du dossier
            NewDir.Create()

            ' Items(0) is the start item, so the rebuild keeps the same root and walks down to the
            ' new folder, which lies beneath it and becomes the selection.
            GenererLeCrumbBar(crumbar_ExplorateurDossier.Items(0).Tag.ToString, NewDir.FullName)
            popup_NouveauDossier.HidePopup()

        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "CreerDossier", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Privée qui vérifie que le label de création de dossier respecte les articles référencés par la structure de dossier MICROSOFT
    ''' </summary>
    Private Sub VerifierDossierValide(sender As Object, e As EventArgs) Handles txt_NouveauDossier.EditValueChanged
        Try
            ' Names made only of whitespace count as empty: the button is disabled and any error
            ' is cleared.
            If txt_NouveauDossier.Text.Trim = "" Then
                btn_Valider_CreerDossier.Enabled = False
                Erreur_NouveauDossier.SetError(txt_NouveauDossier, "")
            Else
                ' Any character shared with Path.GetInvalidFileNameChars blocks the name. That set
                ' also holds the double quote and control characters, which the message does not
                ' list.
                Dim _str_caractereInvalide As List(Of Char) = New List(Of Char)(Path.GetInvalidFileNameChars())
                If txt_NouveauDossier.Text.ToCharArray().ToList().Intersect(_str_caractereInvalide).Count > 0 Then
                    Erreur_NouveauDossier.SetError(txt_NouveauDossier, "Un nom de dossier ne peut pas contenir les caractères suivants :" & vbCrLf &
                                           " \ / : * ? < > |")
                    btn_Valider_CreerDossier.Enabled = False
                    txt_NouveauDossier.ForeColor = Color.Red
                Else
                    Erreur_NouveauDossier.SetError(txt_NouveauDossier, "")
                    txt_NouveauDossier.ForeColor = Color.Black
                    btn_Valider_CreerDossier.Enabled = True
                End If
            End If
        Catch ex As Exception
            Call MessageErreur(ex.Message, MSG_TITLE, "VerifierDossierValide", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the folder path of the crumb bar selection for Export. It gathers the Tags of the
    ''' selected item and its ancestors up to the first item, then combines them from the root down
    ''' onto the first item's Tag. Each Tag is already a full path, and Path.Combine returns its
    ''' second argument when that argument is rooted, so the result equals the selected item's Tag.
    ''' With no selection or no items, the exception is caught and "" is returned.
    ''' </summary>
    Private Function RecupererCheminSousDossier() As String
        Try
            Dim BaseItem As CrumbBarItem, SelectItem As CrumbBarItem
            BaseItem = crumbar_ExplorateurDossier.Items(0)
            SelectItem = crumbar_ExplorateurDossier.SelectedItem

            Dim TableauSelectionDossier() As String = Nothing
            Dim ChaineDossier As String = ""
            Dim index As Integer = 0

            'Si le dossier sélectionné est le dossier courant
            If SelectItem Is BaseItem Then
                ReDim Preserve TableauSelectionDossier(index)
                TableauSelectionDossier(index) = SelectItem.Tag.ToString()
                index += 1
            Else
                While Not SelectItem Is BaseItem
                    ReDim Preserve TableauSelectionDossier(index)
                    ' Using += on a slot that ReDim just created as Nothing leaves only the Tag
                    ' string.
                    TableauSelectionDossier(index) += SelectItem.Tag.ToString()
                    index += 1
                    If Not SelectItem.Parent Is DBNull.Value Then
                        SelectItem = SelectItem.Parent
                    End If
                End While
            End If

            ChaineDossier = BaseItem.Tag.ToString()
            ' Walks the array backwards, because the selected item was stored first and its
            ' outermost ancestor last.
            For i As Integer = (TableauSelectionDossier.Length - 1) To 0 Step -1
                ChaineDossier = Path.Combine(ChaineDossier, TableauSelectionDossier(i))
            Next
            Return ChaineDossier

        Catch ex As Exception
            Call MessageErreur(ex.Message, "Fenêtre Activités", "RecupererCheminSousDossier", MessageBoxIcon.Error)
            Return ""
        End Try
    End Function

#End Region
End Class
