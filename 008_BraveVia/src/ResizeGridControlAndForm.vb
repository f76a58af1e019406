Imports DevExpress.XtraGrid

Module FonctionsGrille

    ''' <summary>
    ''' Fits a grid's height to its rows (header and rows, none hidden behind a scroll bar) and grows or
    ''' shrinks its form by the same amount, so that the rest of the window keeps its size.
    ''' </summary>
    Public Sub ResizeGridControlAndForm(ByVal grid As GridControl)
        Dim affichage As DataGridView = grid.DataGridView
        Dim fenetre As Form = grid.FindForm
        If affichage Is Nothing OrElse fenetre Is Nothing Then Exit Sub
        Dim hauteur As Integer = If(affichage.ColumnHeadersVisible, affichage.ColumnHeadersHeight, 0) +
                                 affichage.Rows.GetRowsHeight(DataGridViewElementStates.Visible) + (grid.Height - affichage.ClientSize.Height) + 2
        Dim ecart As Integer = hauteur - grid.Height
        If ecart = 0 Then Exit Sub
        fenetre.Height = Math.Max(fenetre.MinimumSize.Height, fenetre.Height + ecart)
    End Sub

End Module
