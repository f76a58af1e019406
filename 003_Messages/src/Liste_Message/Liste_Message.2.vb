Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance moves any Handles-clause
    ''' handlers to it, and setting one to Nothing detaches them.
    ''' </summary>
    Private WithEvents SplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    ''' <summary>
    ''' The BCol_ fields are columns of a banded grid view, and the col_ fields below are columns of
    ''' a plain grid view; most names appear in both sets, so adding or renaming a column in one set
    ''' usually needs the same change to its twin in the other.
    ''' </summary>
    Private WithEvents BCol_Icone As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' An image combo box repository item draws a picture chosen by the cell's value instead of
    ''' showing the raw value, so the values its items list must match what the bound field stores.
    ''' </summary>
    Private WithEvents Repository_Lu As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents BCol_De As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Private WithEvents BCol_PJ As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Private WithEvents Repository_PiecesJointes As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents Repository_Flag As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents Repository_LuNonLu As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents BCol_Priorite As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Private WithEvents Repository_Priorite As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents BCol_Objet As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Private WithEvents BCol_Date As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Private WithEvents Repository_Date As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private WithEvents BCol_IdContact As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' A lookup edit keeps the stored key in the row but shows text taken from its own data source
    ''' in place of that key.
    ''' </summary>
    Private WithEvents Repository_IdContact As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private WithEvents BCol_IdAffaire As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Private WithEvents Repository_IdAffaire As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private WithEvents col_Priorite As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Icone As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_PJ As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Objet As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_De As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' col_A is the only col_ column declared here without a BCol_ counterpart.
    ''' </summary>
    Private WithEvents col_A As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Date As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_IdAffaire As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_IdContact As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' An ImageList picks images by index, so reordering or removing one changes which picture
    ''' every later index refers to.
    ''' </summary>
    Private WithEvents imageList2 As System.Windows.Forms.ImageList
    Private WithEvents imageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' This server-mode source loads rows on demand, so the data store runs the sorting, filtering
    ''' and grouping.
    ''' </summary>
    Private WithEvents XpServerCollectionSource_Messages As DevExpress.Xpo.XPServerCollectionSource
    ''' <summary>
    ''' Being WithEvents, this preview control's events can be handled in this class through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents Apercu_Message As Apercu_Message
    ''' <summary>
    ''' Changes made through this unit of work are not saved until it commits them.
    ''' </summary>
    Private WithEvents UnitOfWork_Message As DevExpress.Xpo.UnitOfWork
    ''' <summary>
    ''' Id also has one column in each set, like the other twin columns above.
    ''' </summary>
    Private WithEvents BCol_Id As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Private WithEvents col_Id As DevExpress.XtraGrid.Columns.GridColumn

End Class
End Namespace
