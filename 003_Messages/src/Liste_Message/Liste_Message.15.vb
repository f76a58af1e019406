' Refreshes the message grid while keeping the user's place in it, saves and restores the layout
' of its two grid views in the registry, and routes calendar actions from an open message form.
' Rafraichir_Donnees works on whichever of the two views is the grid's main view. It records the
' selected message ids and any focused group row, reloads the server-mode collection source, then
' finds those rows again by id. The bln_RafraichirDonnees flag is shared state that is raised
' while that refresh runs. EnregistrerMiseEnForme and ChargerMiseEnForme must use the same
' registry keys for a saved layout to come back.
Imports System.Windows.Forms.ToolTip
Imports PRIVILIX.WinForms.Controls
Imports PRIVILIX.Framework.Utilities
Imports PRIVILIX.Framework.Print
Imports PRIVILIX.Template.Tools
Imports PRIVILIX.Template.Types
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports PRIVILIX.Framework.DataManager
Imports PRIVILIX.Report.Types
Imports PRIVILIX.Template
Imports Chilkat
Imports Aspose.Email
Imports DDay.iCal
Imports TallComponents.PDF.Layout.Templates
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid
Imports Microsoft.exchange.WebServices.Data
Imports PRIVILIX.ApplicationBase.Tools
Imports Messages.Declaration
Imports Extension
Imports Constantes
Imports PRIVILIX.ApplicationBase
Imports PRIVILIX.BaseData
Imports PRIVILIX.BaseData.Enums
Imports PRIVILIX.BaseData.Managers
Imports PRIVILIX.Data
Imports PRIVILIX.Presentation
Imports PRIVILIX.Template.Dialog
Imports PRIVILIX.Template.DataForm
Imports PRIVILIX.Template.Renderer.RendererControl

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Declaration"

#End Region


    Public Sub Rafraichir_Donnees(Optional ByVal _RafraichirApercu As Boolean = True)
        If Me.InvokeRequired Then
            ' Off the control's thread, the call goes through the _RafraichirDonnees delegate with
            ' the same flag, so the grid is only touched on its own thread.
            Me.Invoke(_RafraichirDonnees, _RafraichirApercu)
        Else
            Try
                ' The flag is raised before anything is read from the views. When
                ' _RafraichirApercu is True, it is lowered right after the reload, before rows are
                ' reselected. Otherwise it stays up through reselection and is lowered at the end.
                bln_RafraichirDonnees = True
                Dim _List_Rows_Selected As New List(Of Integer)

                ' Keeps -1 if the focused row has no id. It is used only when no row was selected.
                Dim _currentFocusedId As Integer = -1
                Dim _Rows_Selected As List(Of Integer) = Nothing
                ' Stays 0 unless the focused row is a group row. Group row handles are negative,
                ' which is what the later "< 0" test relies on.
                Dim _currentFocusedRowHandleGroup As Integer = 0

                Select Case gridControl_Message.MainView.Name
                    Case AdvBandedView_Messages.Name
                        ' Selected row handles are turned into data source indices and then back
                        ' into handles to read each row's Id. For example, selected handles 3 and
                        ' 5 might give ids 42 and 57. Ids are kept because they still identify the
                        ' messages after the reload.
                        _Rows_Selected = AdvBandedView_Messages.GetSelectedRows.ToList.ConvertAll(Function(_RowHandle As Integer) AdvBandedView_Messages.GetDataSourceRowIndex(_RowHandle))
                        Dim _currentRowIndex As Integer = AdvBandedView_Messages.GetDataSourceRowIndex(AdvBandedView_Messages.FocusedRowHandle)
                        If AdvBandedView_Messages.IsGroupRow(AdvBandedView_Messages.FocusedRowHandle) Then _currentFocusedRowHandleGroup = AdvBandedView_Messages.FocusedRowHandle
                        _currentFocusedId = AdvBandedView_Messages.GetRowCellValue(AdvBandedView_Messages.FocusedRowHandle, BCol_Id)

                        For Each _Row_Selected In _Rows_Selected
                            _List_Rows_Selected.Add(AdvBandedView_Messages.GetRowCellValue(AdvBandedView_Messages.GetRowHandle(_Row_Selected), BCol_Id))
                        Next
                    Case GridView_ClassementDossier.Name
                        _Rows_Selected = GridView_ClassementDossier.GetSelectedRows.ToList.ConvertAll(Function(_RowHandle As Integer) GridView_ClassementDossier.GetDataSourceRowIndex(_RowHandle))
                        Dim _currentRowIndex As Integer = GridView_ClassementDossier.GetDataSourceRowIndex(GridView_ClassementDossier.FocusedRowHandle)
                        If GridView_ClassementDossier.IsGroupRow(GridView_ClassementDossier.FocusedRowHandle) Then _currentFocusedRowHandleGroup = GridView_ClassementDossier.FocusedRowHandle
                        _currentFocusedId = GridView_ClassementDossier.GetRowCellValue(GridView_ClassementDossier.FocusedRowHandle, col_Id)
                        For Each _Row_Selected In _Rows_Selected
                            _List_Rows_Selected.Add(GridView_ClassementDossier.GetRowCellValue(GridView_ClassementDossier.GetRowHandle(_Row_Selected), col_Id))
                        Next

                End Select

                ' The server-mode source queries again, so the old row handles no longer point to
                ' the same messages. That is why ids were collected first.
                XpServerCollectionSource_Messages.Reload()

                gridControl_Message.RefreshDataSource()
                gridControl_Message.Refresh()

                If _RafraichirApercu Then bln_RafraichirDonnees = False
                Select Case gridControl_Message.MainView.Name
                    Case AdvBandedView_Messages.Name
                        ' A focused group row is put back by its stored handle. The flag is
                        ' lowered first and View_SelectionChanged is then called directly with
                        ' Nothing arguments, so selection handling runs once for the group.
                        If _currentFocusedRowHandleGroup < 0 Then
                            bln_RafraichirDonnees = False
                            AdvBandedView_Messages.SelectRow(_currentFocusedRowHandleGroup)
                            AdvBandedView_Messages.FocusedRowHandle = _currentFocusedRowHandleGroup
                            View_SelectionChanged(Nothing, Nothing)
                        Else
                            ' When no row was selected, only the previously focused id is searched
                            ' for. If the grid is empty, nothing is done.
                            If _List_Rows_Selected.Count = 0 Then
                                If AdvBandedView_Messages.RowCount > 0 Then
                                    ' LocateByDisplayText searches from row handle 0 for a row
                                    ' whose Id column shows the given text. It returns
                                    ' Integer.MinValue, the grid's invalid row handle, when no row
                                    ' matches.
                                    Dim _FocusedRowHandle As Integer = AdvBandedView_Messages.LocateByDisplayText(0, BCol_Id, _currentFocusedId)
                                    If _FocusedRowHandle <> Integer.MinValue Then
                                        AdvBandedView_Messages.SelectRow(_FocusedRowHandle)
                                        AdvBandedView_Messages.FocusedRowHandle = _FocusedRowHandle
                                    Else
                                        AdvBandedView_Messages.SelectRow(-1)
                                    End If
                                End If
                            Else
                                ' Each id that is still present is selected and focused in turn,
                                ' so focus ends on the last id found in list order. With ids 42
                                ' and 57, both rows are selected and 57 keeps the focus. Ids that
                                ' have disappeared are skipped.
                                For Each Id As Integer In _List_Rows_Selected
                                    Dim RowHandle As Integer = AdvBandedView_Messages.LocateByDisplayText(0, BCol_Id, Id)
                                    If RowHandle <> Integer.MinValue Then
                                        AdvBandedView_Messages.SelectRow(RowHandle)
                                        AdvBandedView_Messages.FocusedRowHandle = RowHandle
                                    End If
                                Next
                            End If
                        End If

                    ' Same restore logic for the folder-filing view, which uses col_Id instead of
                    ' BCol_Id.
                    Case GridView_ClassementDossier.Name
                        If _currentFocusedRowHandleGroup < 0 Then
                            bln_RafraichirDonnees = False
                            GridView_ClassementDossier.SelectRow(_currentFocusedRowHandleGroup)
                            GridView_ClassementDossier.FocusedRowHandle = _currentFocusedRowHandleGroup
                            View_SelectionChanged(Nothing, Nothing)
                        Else
                            If _List_Rows_Selected.Count = 0 Then
                                If GridView_ClassementDossier.RowCount > 0 Then
                                    Dim _FocusedRowHandle As Integer = GridView_ClassementDossier.LocateByDisplayText(0, col_Id, _currentFocusedId)
                                    If _FocusedRowHandle <> Integer.MinValue Then
                                        GridView_ClassementDossier.SelectRow(_FocusedRowHandle)
                                        GridView_ClassementDossier.FocusedRowHandle = _FocusedRowHandle
                                    Else
                                        GridView_ClassementDossier.SelectRow(-1)
                                    End If
                                End If
                            Else
                                For Each Id As Integer In _List_Rows_Selected
                                    Dim RowHandle As Integer = GridView_ClassementDossier.LocateByDisplayText(0, col_Id, Id)
                                    If RowHandle <> Integer.MinValue Then
                                        GridView_ClassementDossier.SelectRow(RowHandle)
                                        GridView_ClassementDossier.FocusedRowHandle = RowHandle
                                    End If
                                Next
                            End If
                        End If

                End Select

                If _RafraichirApercu = False Then bln_RafraichirDonnees = False
            Catch ex As Exception
                ' Any failure lowers the flag so it is not left raised. The exception itself is
                ' not reported.
                bln_RafraichirDonnees = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Each view's layout is written under its own key beneath the registry root named by
    ''' g_o_Registre.REGISTRE.Name. These paths must match the ones read in ChargerMiseEnForme.
    ''' </summary>
    Public Sub EnregistrerMiseEnForme()
        Try
            GridView_ClassementDossier.SaveLayoutToRegistry(g_o_Registre.REGISTRE.Name & "\SOFTWARE\PRIVILIX-BAT\ValneNia5\Options\Message\Tableau")
            AdvBandedView_Messages.SaveLayoutToRegistry(g_o_Registre.REGISTRE.Name & "\SOFTWARE\PRIVILIX-BAT\ValneNia5\Options\Message\Bandeau")

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "EnregistrerMiseEnForme", MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub ChargerMiseEnForme()
        Try
            ' Grouping and sorting are cleared before restoring, so whatever grouping and sorting
            ' remain come from the stored layout rather than the current view state.
            GridView_ClassementDossier.ClearGrouping()
            AdvBandedView_Messages.ClearGrouping()

            GridView_ClassementDossier.ClearSorting()
            AdvBandedView_Messages.ClearSorting()

            GridView_ClassementDossier.RestoreLayoutFromRegistry(g_o_Registre.REGISTRE.Name & "\SOFTWARE\PRIVILIX-BAT\ValneNia5\Options\Message\Tableau")
            AdvBandedView_Messages.RestoreLayoutFromRegistry(g_o_Registre.REGISTRE.Name & "\SOFTWARE\PRIVILIX-BAT\ValneNia5\Options\Message\Bandeau")

            ' Display options from m_Messages.Options.Message are applied after the restored
            ' layouts, so they are applied on top of them.
            AppliquerAffichage(m_Messages.Options.Message)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "ChargerMiseEnForme", MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Message"

    Private Sub Message_Calendrier(_Fiche As frm_Message, _Action As tAction_Calendrier, _ModeReponse As frm_CalendrierRepondre.tReponse)
        Try

            ' The message is taken from the form before the form may be closed, so the calendar
            ' action still gets it afterwards.
            Dim msg As MyMessage = _Fiche.Message

            ' The form stays open only for the Calendrier action. Every other action closes it
            ' before the action runs.
            If Not _Action = tAction_Calendrier.Calendrier Then _Fiche.Close()

            Message_Action_Calendrier(msg, _Action, _ModeReponse)

        Catch ex As Exception
            ' Errors from closing the form or from the calendar action are shown to the user under
            ' this method's name.
            MessageErreur(ex.Message, MSG_TITLE, "Message_Calendrier", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
