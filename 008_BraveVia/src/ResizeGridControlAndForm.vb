Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Module FonctionsGrille

    ''' <summary>
    ''' Fits a grid's height to its rows (header and rows, none hidden behind a scroll bar) and grows or
    ''' shrinks its form by the same amount, so that the rest of the window keeps its size.
    ''' </summary>
    Public Sub ResizeGridControlAndForm(ByVal grid As GridControl)
        Dim vue As GridView = TryCast(grid.MainView, GridView)
        Dim fenetre As Form = grid.FindForm
        If vue Is Nothing OrElse fenetre Is Nothing Then Exit Sub
        Dim hauteur As Integer = If(vue.OptionsView.ShowColumnHeaders, vue.ColumnPanelRowHeight, 0) +
                                 vue.RowCount * vue.RowHeight + (grid.Height - grid.ClientSize.Height) + 2
        Dim ecart As Integer = hauteur - grid.Height
        If ecart = 0 Then Exit Sub
        fenetre.Height = Math.Max(fenetre.MinimumSize.Height, fenetre.Height + ecart)
    End Sub

End Module
