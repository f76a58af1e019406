' Lets the current user list, add, edit, rename, delete, enable and reorder their message rules,
' keeping all changes in an in-memory MESSAGE_REGLE table until it is written back to the
' database. The caller must set Messages and Arbre before the form loads, because Load reads the
' connection and user from Messages and the rule editor receives both objects. Adding and editing
' open a modal frm_Regles whose AjouterRegle or ModifierRegle event copies the dialog's editor
' values into a row here. The grid's focused row drives the preview in Editeur_Regle and which
' buttons are enabled. Each edit sets Modified, so that OK, or Cancel after a prompt, can push the
' table to the database through Appliquer.
Imports Messages.dst_Messages
Imports Messages.dst_MessagesTableAdapters

Public Class frm_FiltreMessage
    ''' <summary>
    ''' Caption for every error box this form shows through MessageErreur.
    ''' </summary>
    Private Const MSG_TITLE As String = "Règles des messages"


#Region "Chargement"
    ''' <summary>
    ''' Rules of the current login and mail account, filled on Load and edited in place; rows are
    ''' only added, changed or deleted here, and reach the database only in Appliquer.
    ''' </summary>
    Private dt_Regles As MESSAGE_REGLEDataTable
    Private _Messages As MesMessages
    Private _Arbre As Arbre_Dossier

    ''' <summary>
    ''' True once any edit has been made since loading or the last successful save; Annuler only
    ''' asks whether to save when it is set.
    ''' </summary>
    Private m_bln_Modified As Boolean = False

#End Region

#Region "Interface"
    ''' <summary>
    ''' Also hands the object to the embedded rule editor; Chargement dereferences _Messages, so
    ''' this must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property Messages As MesMessages
        Set(_Messages As MesMessages)
            Me._Messages = _Messages
            Me.Editeur_Regle.MesMessages = _Messages
        End Set
    End Property

    ''' <summary>
    ''' Kept for the rule dialogs opened by add and edit, and passed to the embedded editor.
    ''' </summary>
    Public WriteOnly Property Arbre As Arbre_Dossier
        Set(_Arbre As Arbre_Dossier)
            Me._Arbre = _Arbre
            Me.Editeur_Regle.Arbre_Dossiers = _Arbre
        End Set
    End Property

    Private Property Modified As Boolean
        Get
            Return m_bln_Modified
        End Get
        Set(value As Boolean)
            m_bln_Modified = value
        End Set
    End Property

    Public Sub New()
        Try


            ' Cet appel est requis par le concepteur.
            InitializeComponent()

        Catch ex As Exception
            ' Designer failures are reported rather than thrown, so the form can still be
            ' constructed.
            MessageErreur(ex.Message, MSG_TITLE, "NEW", MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub Chargement(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' A fresh table on each load, so rows left from an earlier load are never mixed in.
            dt_Regles = New MESSAGE_REGLEDataTable

            Using ta_Regles As New Global.Messages.dst_MessagesTableAdapters.MESSAGE_REGLETableAdapter
                ta_Regles.Connection = Me._Messages.Connexion_Valnenia.Messages_Connection
                ' Filters on both the user's login and mail account; AjouterRegle writes the same
                ' two values into new rows, so they appear here on the next load.
                ta_Regles.RecupererReglesByLogin(dt_Regles, Me._Messages.Connexion_Valnenia.Utilisateur.Login, Me._Messages.Connexion_Valnenia.Utilisateur.Mail, False)
            End Using

            Me.Grid_Regles.DataSource = dt_Regles
            Me.Grid_Regles.RefreshDataSource()

            ' With no rules nothing is focused, so the preview is cleared and every button that
            ' needs a selected row is disabled.
            If Me.GridView_Regles.RowCount = 0 Then
                Me.Editeur_Regle.Filtre = ""
                Me.Editeur_Regle.ActionVisible = False
                btn_Renommer.Enabled = False
                btn_Supprimer.Enabled = False
                btn_Modifier.Enabled = False
                btn_Down.Enabled = False
                btn_Up.Enabled = False

            End If

            ' Filling the table is not a user change, so the flag is reset after it.
            Me.Modified = False
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Chargement", MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frm_FiltreMessage_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Me.Finalize()
        Me.dt_Regles.Dispose()
        GC.SuppressFinalize(Me.dt_Regles)
    End Sub


#End Region

#Region "Actions"

#Region "Gestion des règles"
    Private Sub Ajouter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Ajouter.ItemClick
        Try

            ' AjouterRegle runs through the dialog's event while the dialog is open; the handler
            ' is removed after ShowDialog so the disposed dialog keeps no reference to this form.
            Using Regle As New frm_Regles
                Regle.Arbre = Me._Arbre
                Regle.Messages = Me._Messages
                AddHandler Regle.AjouterRegle, AddressOf AjouterRegle
                Regle.ShowDialog()
                RemoveHandler Regle.AjouterRegle, AddressOf AjouterRegle
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ajouter_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Modifier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Modifier.ItemClick
        Try
            Dim _Ligne_Generic As DataRow = Me.GridView_Regles.GetFocusedDataRow()

            If _Ligne_Generic Is Nothing Then Return

            ' The grid is bound to dt_Regles, so the focused DataRow is a typed rule row.
            Dim _Ligne As MESSAGE_REGLERow = CType(_Ligne_Generic, MESSAGE_REGLERow)

            If _Ligne Is Nothing Then Return

            ' The dialog is built from the focused row, and ModifierRegle later finds that row
            ' again by its Id.
            Using Regle As New frm_Regles(_Ligne)
                Regle.Arbre = Me._Arbre
                Regle.Messages = Me._Messages
                AddHandler Regle.ModifierRegle, AddressOf ModifierRegle
                Regle.ShowDialog()
                RemoveHandler Regle.ModifierRegle, AddressOf ModifierRegle
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Modifier_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Renommer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Renommer.ItemClick
        Try
            Dim _Ligne_Generic As DataRow = Me.GridView_Regles.GetFocusedDataRow()

            If _Ligne_Generic Is Nothing Then Return

            Dim _Ligne As MESSAGE_REGLERow = CType(_Ligne_Generic, MESSAGE_REGLERow)

            Using Renommer As New frm_Renommer(_Ligne.Libelle)
                If Renommer.ShowDialog() = DialogResult.OK Then
                    ' Only the label changes; the grid is refreshed to show it and the change
                    ' waits for Appliquer like the others.
                    _Ligne.Libelle = Renommer.Libelle
                    Me.Grid_Regles.RefreshDataSource()
                    Me.Modified = True
                End If

            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Renommer_ItemClick", MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Supprimer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Supprimer.ItemClick
        Try
            Dim _Ligne_Generic As DataRow = Me.GridView_Regles.GetFocusedDataRow()

            If _Ligne_Generic Is Nothing Then Return

            Dim _Ligne As MESSAGE_REGLERow = CType(_Ligne_Generic, MESSAGE_REGLERow)

            If DevExpress.XtraEditors.XtraMessageBox.Show("Êtes-vous sûr de vouloir supprimer la règle [" & _Ligne.Libelle & "] ?", "Supprimer règle", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then

                ' Delete only marks the row as deleted, so Appliquer can send the DELETE later.
                _Ligne.Delete()
                Dim _Index As Integer = 1


                ' Réordonne la regle
                For Each _Correction As MESSAGE_REGLERow In Me.dt_Regles.Select("", "Ordre")
                    If _Correction.RowState <> DataRowState.Deleted Then
                        _Correction.Ordre = _Index
                        _Index += 1
                    End If
                Next

                Me.Grid_Regles.RefreshDataSource()

                ' effectue l'actualisation
                Dim _Select_Ligne As DataRow = Me.GridView_Regles.GetFocusedDataRow()

                If _Select_Ligne IsNot Nothing Then ActualiserApercu(CType(_Select_Ligne, dst_Messages.MESSAGE_REGLERow))

                Me.Modified = True
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Supprimer_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Up_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Up.ItemClick
        Try
            Dim _Select As MESSAGE_REGLERow = CType(Me.GridView_Regles.GetFocusedDataRow(), MESSAGE_REGLERow)

            ' Finds the rule directly above by Ordre, which relies on Ordre running 1..n without
            ' gaps.
            Dim _Cible As MESSAGE_REGLERow = CType(dt_Regles.Select(), MESSAGE_REGLERow()).ToList().Find(Function(_Ligne As MESSAGE_REGLERow) _Ligne.Ordre = _Select.Ordre - 1)

            Dim _Sauvegarde As Integer = _Cible.Ordre

            ' Effectue l'inversion
            _Cible.Ordre = _Select.Ordre
            _Select.Ordre = _Sauvegarde

            Me.Grid_Regles.RefreshDataSource()

            ' The selected rule has a new position, so the Up and Down buttons are re-evaluated
            ' for it.
            Rafraichir_Boutons_Ordre(_Select.Ordre)
            Me.Modified = True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Up_ItemClick", MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Down_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Down.ItemClick
        Try
            Dim _Select As MESSAGE_REGLERow = CType(Me.GridView_Regles.GetFocusedDataRow(), MESSAGE_REGLERow)

            ' Mirror of Up_ItemClick: finds the rule whose Ordre is one higher and swaps with it.
            Dim _Cible As MESSAGE_REGLERow = CType(dt_Regles.Select(), MESSAGE_REGLERow()).ToList().Find(Function(_Ligne As MESSAGE_REGLERow) _Ligne.Ordre = _Select.Ordre + 1)

            Dim _Sauvegarde As Integer = _Cible.Ordre

            ' Effectue l'inversion
            _Cible.Ordre = _Select.Ordre
            _Select.Ordre = _Sauvegarde

            Me.Grid_Regles.RefreshDataSource()

            Rafraichir_Boutons_Ordre(_Select.Ordre)
            Me.Modified = True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Down_ItemClick", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


    Private Sub Valider(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' Appliquer reports its own errors, so the form closes even when the save fails.
        Appliquer()
        Me.Close()
    End Sub

    Private Sub Annuler(sender As Object, e As EventArgs) Handles btn_Annuler.Click
        ' Asks only when something changed; answering No closes without saving and leaves the
        ' database untouched.
        If Me.Modified Then
            If DevExpress.XtraEditors.XtraMessageBox.Show("Enregistrer les modifications ?", "Règles", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Appliquer()
            End If
        End If

        Me.Close()
    End Sub

#Region "Grille des règles"

    Private Sub GridView_Regles_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView_Regles.CellValueChanging
        ' Only toggling the Active checkbox in the grid counts as an edit here; other columns are
        ' changed through the buttons.
        If e.Column Is Me.col_Active Then
            Me.Modified = True
        End If

    End Sub
    Private Sub GridView_Regles_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView_Regles.FocusedRowChanged
        Try
            Dim _Ligne_Generic As DataRow = Me.GridView_Regles.GetFocusedDataRow()

            If _Ligne_Generic IsNot Nothing Then
                Dim _Ligne As MESSAGE_REGLERow = CType(_Ligne_Generic, MESSAGE_REGLERow)
                ActualiserApercu(_Ligne)
            Else
                ' No focused row, e.g. after deleting the last rule, clears the preview and
                ' disables the row buttons.
                ActualiserApercu(Nothing)

            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "FocusedRowChanged", MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub GridView_Regles_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView_Regles.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The event arguments are not used by these handlers, so Nothing is passed.
            Supprimer_ItemClick(Nothing, Nothing)
        End If

        If e.KeyCode = Keys.Enter Then
            Modifier_ItemClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub GridView_Regles_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView_Regles.RowCellClick
        ' A double-click on any cell opens the same edit dialog as the Modify button.
        If e.Clicks = 2 Then Modifier_ItemClick(Nothing, Nothing)
    End Sub

#End Region

#End Region

#Region "Traitements"

    ''' <summary>
    ''' Called by the add dialog's event; builds a new row from the dialog's label and editor.
    ''' </summary>
    Private Sub AjouterRegle(_Fiche As frm_Regles)
        Try
            Dim _Ligne As MESSAGE_REGLERow = Me.dt_Regles.NewMESSAGE_REGLERow

            _Ligne.Login = Me._Messages.Connexion_Valnenia.Utilisateur.Login
            _Ligne.Compte = Me._Messages.Connexion_Valnenia.Utilisateur.Mail
            _Ligne.Libelle = _Fiche.Libelle
            ' New rules start enabled.
            _Ligne.Active = True
            _Ligne.Condition = _Fiche.Editeur.Filtre
            _Ligne.Condition_SQL = _Fiche.Editeur.Filtre_SQL
            _Ligne.Action = _Fiche.Editeur.Action

            Select Case _Fiche.Editeur.Action
                ' Only the folder, forward and importance actions keep Action_Valeur. Every other
                ' action stores DBNull. This list must match the one in ModifierRegle.
                Case Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier, _
                     Editeur_Regle.tTypeAction.Deplacer_Copie_Dans_Dossier, _
                     Editeur_Regle.tTypeAction.Sauver_Dans_Dossier, _
                     Editeur_Regle.tTypeAction.Sauver_Sous_Dans_Dossier, Editeur_Regle.tTypeAction.Transferer, Editeur_Regle.tTypeAction.Mettre_Importance
                    _Ligne.Action_Valeur = _Fiche.Editeur.Action_Valeur


                Case Else
                    _Ligne.SetAction_ValeurNull()
            End Select

            ' Select() returns only current rows, so with three live rules the new one gets Ordre
            ' 4 and goes to the end of the list.
            _Ligne.Ordre = Me.dt_Regles.Select().Length + 1

            Me.dt_Regles.AddMESSAGE_REGLERow(_Ligne)
            Me.Grid_Regles.RefreshDataSource()
            Me.Modified = True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AjouterRegle", MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ModifierRegle(_Fiche As frm_Regles)
        Try
            ' Matches by primary key; if the row is not found, nothing is changed and Modified
            ' stays as it was.
            Dim _Ligne As MESSAGE_REGLERow = Me.dt_Regles.FindById(_Fiche.Regle.Id)

            If _Ligne IsNot Nothing Then
                _Ligne.Libelle = _Fiche.Libelle
                _Ligne.Condition = _Fiche.Editeur.Filtre
                _Ligne.Condition_SQL = _Fiche.Editeur.Filtre_SQL
                _Ligne.Action = _Fiche.Editeur.Action

                Select Case _Fiche.Editeur.Action
                    Case Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier, _
                         Editeur_Regle.tTypeAction.Deplacer_Copie_Dans_Dossier, _
                          Editeur_Regle.tTypeAction.Sauver_Dans_Dossier, _
                     Editeur_Regle.tTypeAction.Sauver_Sous_Dans_Dossier, Editeur_Regle.tTypeAction.Transferer, Editeur_Regle.tTypeAction.Mettre_Importance
                        _Ligne.Action_Valeur = _Fiche.Editeur.Action_Valeur
                    Case Else
                        _Ligne.SetAction_ValeurNull()
                End Select

                ' The edited rule is normally the focused one, so the preview is refreshed to show
                ' its new condition and action.
                ActualiserApercu(_Ligne)

                Me.Grid_Regles.RefreshDataSource()
                Me.Modified = True
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "ModifierRegle", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Decides Up and Down from a rule's position; with 4 rows, Ordre 1 allows only Down, Ordre 4
    ''' only Up, and 2 or 3 both.
    ''' </summary>
    Private Sub Rafraichir_Boutons_Ordre(_Ordre As Integer)
        Try
            ' A single rule, or none, cannot move, so both buttons are off.
            If Me.GridView_Regles.RowCount <= 1 Then
                Me.btn_Down.Enabled = False
                Me.btn_Up.Enabled = False
            Else
                Select Case _Ordre
                    Case 1
                        Me.btn_Down.Enabled = True
                        Me.btn_Up.Enabled = False
                    ' Compared with the grid's row count, which matches the last Ordre only while
                    ' Ordre runs 1..n.
                    Case Me.GridView_Regles.RowCount
                        Me.btn_Down.Enabled = False
                        Me.btn_Up.Enabled = True
                    Case Else
                        Me.btn_Down.Enabled = True
                        Me.btn_Up.Enabled = True
                End Select
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Rafraichir_Boutons_Ordre", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the given rule in the embedded editor and sets the buttons for it, or clears both when
    ''' the rule is Nothing.
    ''' </summary>
    Private Sub ActualiserApercu(_Ligne As dst_Messages.MESSAGE_REGLERow)
        Try
            If _Ligne IsNot Nothing Then
                Me.btn_Renommer.Enabled = True
                Me.btn_Supprimer.Enabled = True
                Me.btn_Modifier.Enabled = True

                Rafraichir_Boutons_Ordre(_Ligne.Ordre)

                Me.Editeur_Regle.Filtre = _Ligne.Condition
                Me.Editeur_Regle.Action = CType(_Ligne.Action, Editeur_Regle.tTypeAction)


                ' When the rule has no action value, the editor keeps whatever Action_Valeur it
                ' already held.
                If Not _Ligne.IsAction_ValeurNull Then
                    Me.Editeur_Regle.Action_Valeur = _Ligne.Action_Valeur
                End If

                Me.Editeur_Regle.ActionVisible = True

            Else
                Me.Editeur_Regle.Filtre = ""
                Me.Editeur_Regle.ActionVisible = False

                btn_Renommer.Enabled = False
                btn_Supprimer.Enabled = False
                btn_Modifier.Enabled = False
                btn_Down.Enabled = False
                btn_Up.Enabled = False

            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "ActualiserApercu", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sends every added, modified and deleted row of dt_Regles to the database through the
    ''' adapter's Update.
    ''' </summary>
    Private Sub Appliquer()

        Try
            Using Ta_Regle As New Global.Messages.dst_MessagesTableAdapters.MESSAGE_REGLETableAdapter
                Ta_Regle.Connection = Me._Messages.Connexion_Valnenia.Messages_Connection
                Ta_Regle.Update(Me.dt_Regles)
            End Using

            ' Reached only if Update did not throw; on failure the error is shown and Modified
            ' stays set.
            Me.Modified = False
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Appliquer", MessageBoxIcon.Error)
        End Try

    End Sub

#End Region
End Class
