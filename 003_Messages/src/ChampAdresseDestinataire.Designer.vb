Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChampAdresseDestinataire
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChampAdresseDestinataire))
        Me.TxtDest = New Messages.MyRichTextBox()
        Me.BarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btn_Popup_Copier = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Popup_Couper = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Popup_Coller = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Popup_SelectionnerTout = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Popup_Envoyer = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Popup_Effacer = New DevExpress.XtraBars.BarButtonItem()
        Me.Popup_ChoixMail = New DevExpress.XtraBars.PopupControlContainer()
        Me.GridControl_ChoixMail = New DevExpress.XtraGrid.GridControl()
        Me.GridView_ChoixMail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_AdresseComplete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_TypeMail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ItemComboBox_TypeMail = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollection_Type = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PopupMenu_Actions = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Popup_ChoixMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Popup_ChoixMail.SuspendLayout()
        CType(Me.GridControl_ChoixMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_ChoixMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemComboBox_TypeMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu_Actions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtDest
        '
        Me.TxtDest.AutoSize = True
        Me.TxtDest.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtDest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDest.HiglightColor = Khendys.Controls.RtfColor.White
        Me.TxtDest.Location = New System.Drawing.Point(0, 0)
        Me.TxtDest.Name = "TxtDest"
        Me.TxtDest.Size = New System.Drawing.Size(430, 20)
        Me.TxtDest.TabIndex = 1
        Me.TxtDest.Text = ""
        Me.TxtDest.TextColor = Khendys.Controls.RtfColor.Black
        '
        'BarManager
        '
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btn_Popup_Copier, Me.btn_Popup_Couper, Me.btn_Popup_Coller, Me.btn_Popup_SelectionnerTout, Me.btn_Popup_Envoyer, Me.btn_Popup_Effacer})
        Me.BarManager.MaxItemId = 6
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(430, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlBottom.Size = New System.Drawing.Size(430, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 20)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(430, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 20)
        '
        'btn_Popup_Copier
        '
        Me.btn_Popup_Copier.Caption = "Copier"
        Me.btn_Popup_Copier.Glyph = My.Resources.Resources.copy_16
        Me.btn_Popup_Copier.Id = 0
        Me.btn_Popup_Copier.Name = "btn_Popup_Copier"
        '
        'btn_Popup_Couper
        '
        Me.btn_Popup_Couper.Caption = "Couper"
        Me.btn_Popup_Couper.Glyph = My.Resources.Resources.cut_16
        Me.btn_Popup_Couper.Id = 1
        Me.btn_Popup_Couper.Name = "btn_Popup_Couper"
        '
        'btn_Popup_Coller
        '
        Me.btn_Popup_Coller.Caption = "Coller"
        Me.btn_Popup_Coller.Glyph = My.Resources.Resources.clipboard_paste_16
        Me.btn_Popup_Coller.Id = 2
        Me.btn_Popup_Coller.Name = "btn_Popup_Coller"
        '
        'btn_Popup_SelectionnerTout
        '
        Me.btn_Popup_SelectionnerTout.Caption = "Selectionner tout"
        Me.btn_Popup_SelectionnerTout.Glyph = My.Resources.Resources.selection_16
        Me.btn_Popup_SelectionnerTout.Id = 3
        Me.btn_Popup_SelectionnerTout.Name = "btn_Popup_SelectionnerTout"
        '
        'btn_Popup_Envoyer
        '
        Me.btn_Popup_Envoyer.Caption = "Envoyer message"
        Me.btn_Popup_Envoyer.Glyph = My.Resources.Resources.mail_16
        Me.btn_Popup_Envoyer.Id = 4
        Me.btn_Popup_Envoyer.Name = "btn_Popup_Envoyer"
        '
        'btn_Popup_Effacer
        '
        Me.btn_Popup_Effacer.Caption = "Effacer"
        Me.btn_Popup_Effacer.Glyph = My.Resources.Resources.vider_16
        Me.btn_Popup_Effacer.Id = 5
        Me.btn_Popup_Effacer.Name = "btn_Popup_Effacer"
        '
        'Popup_ChoixMail
        '
        Me.Popup_ChoixMail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Popup_ChoixMail.Controls.Add(Me.GridControl_ChoixMail)
        Me.Popup_ChoixMail.FormMinimumSize = New System.Drawing.Size(0, 0)
        Me.Popup_ChoixMail.Location = New System.Drawing.Point(3, 3)
        Me.Popup_ChoixMail.Manager = Me.BarManager
        Me.Popup_ChoixMail.Name = "Popup_ChoixMail"
        Me.Popup_ChoixMail.Size = New System.Drawing.Size(235, 103)
        Me.Popup_ChoixMail.TabIndex = 6
        Me.Popup_ChoixMail.Visible = False
        '
        'GridControl_ChoixMail
        '
        Me.GridControl_ChoixMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_ChoixMail.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_ChoixMail.MainView = Me.GridView_ChoixMail
        Me.GridControl_ChoixMail.MenuManager = Me.BarManager
        Me.GridControl_ChoixMail.Name = "GridControl_ChoixMail"
        Me.GridControl_ChoixMail.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ItemComboBox_TypeMail})
        Me.GridControl_ChoixMail.Size = New System.Drawing.Size(235, 103)
        Me.GridControl_ChoixMail.TabIndex = 0
        Me.GridControl_ChoixMail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_ChoixMail})
        '
        'GridView_ChoixMail
        '
        Me.GridView_ChoixMail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_AdresseComplete, Me.col_TypeMail})
        Me.GridView_ChoixMail.GridControl = Me.GridControl_ChoixMail
        Me.GridView_ChoixMail.Name = "GridView_ChoixMail"
        Me.GridView_ChoixMail.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView_ChoixMail.OptionsView.ShowColumnHeaders = False
        Me.GridView_ChoixMail.OptionsView.ShowDetailButtons = False
        Me.GridView_ChoixMail.OptionsView.ShowGroupPanel = False
        Me.GridView_ChoixMail.OptionsView.ShowIndicator = False
        Me.GridView_ChoixMail.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView_ChoixMail.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.col_AdresseComplete, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'col_AdresseComplete
        '
        Me.col_AdresseComplete.FieldName = "AdresseMailComplet"
        Me.col_AdresseComplete.Name = "col_AdresseComplete"
        Me.col_AdresseComplete.OptionsColumn.AllowEdit = False
        Me.col_AdresseComplete.OptionsColumn.ReadOnly = True
        Me.col_AdresseComplete.Visible = True
        Me.col_AdresseComplete.VisibleIndex = 1
        Me.col_AdresseComplete.Width = 1474
        '
        'col_TypeMail
        '
        Me.col_TypeMail.ColumnEdit = Me.ItemComboBox_TypeMail
        Me.col_TypeMail.FieldName = "TypeImage"
        Me.col_TypeMail.Name = "col_TypeMail"
        Me.col_TypeMail.OptionsColumn.AllowEdit = False
        Me.col_TypeMail.OptionsColumn.AllowFocus = False
        Me.col_TypeMail.OptionsColumn.ReadOnly = True
        Me.col_TypeMail.Visible = True
        Me.col_TypeMail.VisibleIndex = 0
        Me.col_TypeMail.Width = 33
        '
        'ItemComboBox_TypeMail
        '
        Me.ItemComboBox_TypeMail.AutoHeight = False
        Me.ItemComboBox_TypeMail.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ItemComboBox_TypeMail.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(0, Object), 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(1, Object), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(2, Object), 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(3, Object), 4)})
        Me.ItemComboBox_TypeMail.LargeImages = Me.ImageCollection_Type
        Me.ItemComboBox_TypeMail.Name = "ItemComboBox_TypeMail"
        '
        'ImageCollection_Type
        '
        Me.ImageCollection_Type.ImageStream = CType(resources.GetObject("ImageCollection_Type.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection_Type.Images.SetKeyName(0, "user_16.png")
        Me.ImageCollection_Type.Images.SetKeyName(1, "businessperson_16.png")
        Me.ImageCollection_Type.Images.SetKeyName(2, "businesspeople2_16.png")
        Me.ImageCollection_Type.Images.SetKeyName(3, "mail_16.png")
        Me.ImageCollection_Type.Images.SetKeyName(4, "groupe_diffusion_16.png")
        '
        'PopupMenu_Actions
        '
        Me.PopupMenu_Actions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Popup_Envoyer), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Popup_Couper, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Popup_Copier), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Popup_Coller), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Popup_Effacer), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Popup_SelectionnerTout, True)})
        Me.PopupMenu_Actions.Manager = Me.BarManager
        Me.PopupMenu_Actions.Name = "PopupMenu_Actions"
        '
        'ChampAdresseDestinataire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Popup_ChoixMail)
        Me.Controls.Add(Me.TxtDest)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ChampAdresseDestinataire"
        Me.Size = New System.Drawing.Size(430, 20)
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Popup_ChoixMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Popup_ChoixMail.ResumeLayout(False)
        CType(Me.GridControl_ChoixMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_ChoixMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemComboBox_TypeMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu_Actions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtDest As Messages.MyRichTextBox
    Private WithEvents BarManager As BarManager
    Friend WithEvents barDockControlTop As BarDockControl
    Friend WithEvents barDockControlBottom As BarDockControl
    Friend WithEvents barDockControlLeft As BarDockControl
    Friend WithEvents barDockControlRight As BarDockControl
    Private WithEvents Popup_ChoixMail As PopupControlContainer
    Private WithEvents GridControl_ChoixMail As GridControl
    Private WithEvents GridView_ChoixMail As GridView
    Private WithEvents col_AdresseComplete As GridColumn
    Private WithEvents col_TypeMail As GridColumn
    Private WithEvents ItemComboBox_TypeMail As RepositoryItemImageComboBox
    Private WithEvents PopupMenu_Actions As PopupMenu
    Private WithEvents btn_Popup_Envoyer As BarButtonItem
    Private WithEvents btn_Popup_Couper As BarButtonItem
    Private WithEvents btn_Popup_Copier As BarButtonItem
    Private WithEvents btn_Popup_Coller As BarButtonItem
    Private WithEvents btn_Popup_Effacer As BarButtonItem
    Private WithEvents btn_Popup_SelectionnerTout As BarButtonItem
    Private WithEvents ImageCollection_Type As ImageCollection
End Class
