<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FiltreMessage
    Inherits DevExpress.XtraEditors.XtraForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FiltreMessage))
        Me.imageList_Importance = New System.Windows.Forms.ImageList(Me.components)
        Me.Grid_Regles = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Regles = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Active = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryCheck_Active = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.col_Nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Ordre = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar_Actions = New DevExpress.XtraBars.Bar()
        Me.btn_Ajouter = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Modifier = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Renommer = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Supprimer = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Up = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Down = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_OK = New DevExpress.XtraEditors.SimpleButton()
        Me.Editeur_Regle = New Global.Messages.Editeur_Regle()
        Me.SplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.Grid_Regles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_Regles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryCheck_Active, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imageList_Importance
        '
        Me.imageList_Importance.ImageStream = CType(resources.GetObject("imageList_Importance.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList_Importance.TransparentColor = System.Drawing.Color.Magenta
        Me.imageList_Importance.Images.SetKeyName(0, "arrow_down_16.png")
        Me.imageList_Importance.Images.SetKeyName(1, "high_16.png")
        '
        'Grid_Regles
        '
        Me.Grid_Regles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_Regles.Location = New System.Drawing.Point(0, 28)
        Me.Grid_Regles.MainView = Me.GridView_Regles
        Me.Grid_Regles.Name = "Grid_Regles"
        Me.Grid_Regles.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryCheck_Active, Me.RepositoryItemDateEdit1})
        Me.Grid_Regles.Size = New System.Drawing.Size(430, 447)
        Me.Grid_Regles.TabIndex = 1
        Me.Grid_Regles.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Regles})
        '
        'GridView_Regles
        '
        Me.GridView_Regles.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Active, Me.col_Nom, Me.col_Ordre})
        Me.GridView_Regles.GridControl = Me.Grid_Regles
        Me.GridView_Regles.Name = "GridView_Regles"
        Me.GridView_Regles.OptionsCustomization.AllowColumnMoving = False
        Me.GridView_Regles.OptionsCustomization.AllowColumnResizing = False
        Me.GridView_Regles.OptionsCustomization.AllowFilter = False
        Me.GridView_Regles.OptionsCustomization.AllowGroup = False
        Me.GridView_Regles.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView_Regles.OptionsMenu.EnableColumnMenu = False
        Me.GridView_Regles.OptionsMenu.EnableFooterMenu = False
        Me.GridView_Regles.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView_Regles.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridView_Regles.OptionsMenu.ShowDateTimeGroupIntervalItems = False
        Me.GridView_Regles.OptionsMenu.ShowGroupSortSummaryItems = False
        Me.GridView_Regles.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView_Regles.OptionsView.ShowGroupPanel = False
        Me.GridView_Regles.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView_Regles.OptionsView.ShowIndicator = False
        Me.GridView_Regles.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView_Regles.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.col_Ordre, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'col_Active
        '
        Me.col_Active.Caption = " "
        Me.col_Active.ColumnEdit = Me.RepositoryCheck_Active
        Me.col_Active.FieldName = "Active"
        Me.col_Active.Name = "col_Active"
        Me.col_Active.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_Active.OptionsColumn.AllowMove = False
        Me.col_Active.OptionsColumn.AllowShowHide = False
        Me.col_Active.OptionsColumn.ShowInCustomizationForm = False
        Me.col_Active.OptionsFilter.AllowFilter = False
        Me.col_Active.Visible = True
        Me.col_Active.VisibleIndex = 0
        Me.col_Active.Width = 22
        '
        'RepositoryCheck_Active
        '
        Me.RepositoryCheck_Active.AutoHeight = False
        Me.RepositoryCheck_Active.Name = "RepositoryCheck_Active"
        Me.RepositoryCheck_Active.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'col_Nom
        '
        Me.col_Nom.Caption = "Règle (appliquée dans l'ordre indiqué) "
        Me.col_Nom.FieldName = "Libelle"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.OptionsColumn.AllowEdit = False
        Me.col_Nom.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_Nom.OptionsColumn.AllowMove = False
        Me.col_Nom.OptionsColumn.AllowShowHide = False
        Me.col_Nom.OptionsColumn.AllowSize = False
        Me.col_Nom.OptionsColumn.ReadOnly = True
        Me.col_Nom.OptionsColumn.ShowInCustomizationForm = False
        Me.col_Nom.OptionsFilter.AllowFilter = False
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 1
        Me.col_Nom.Width = 388
        '
        'col_Ordre
        '
        Me.col_Ordre.Caption = "Ordre"
        Me.col_Ordre.FieldName = "Ordre"
        Me.col_Ordre.Name = "col_Ordre"
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEdit1.DisplayFormat.FormatString = "D"
        Me.RepositoryItemDateEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemDateEdit1.EditFormat.FormatString = "D"
        Me.RepositoryItemDateEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemDateEdit1.Mask.EditMask = "D"
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar_Actions})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btn_Ajouter, Me.btn_Modifier, Me.btn_Supprimer, Me.btn_Up, Me.btn_Down, Me.btn_Renommer})
        Me.BarManager1.MaxItemId = 6
        '
        'Bar_Actions
        '
        Me.Bar_Actions.BarName = "Bar_Actions"
        Me.Bar_Actions.DockCol = 0
        Me.Bar_Actions.DockRow = 0
        Me.Bar_Actions.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar_Actions.FloatLocation = New System.Drawing.Point(211, 208)
        Me.Bar_Actions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Ajouter), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Modifier), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Renommer), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Supprimer), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Up), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Down)})
        Me.Bar_Actions.OptionsBar.AllowQuickCustomization = False
        Me.Bar_Actions.OptionsBar.AllowRename = True
        Me.Bar_Actions.OptionsBar.DrawDragBorder = False
        Me.Bar_Actions.OptionsBar.UseWholeRow = True
        Me.Bar_Actions.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar_Actions.Text = "Bar_Actions"
        '
        'btn_Ajouter
        '
        Me.btn_Ajouter.Caption = "Nouvelle règle..."
        Me.btn_Ajouter.Glyph = My.Resources.Resources.ajouter_16
        Me.btn_Ajouter.Id = 0
        Me.btn_Ajouter.Name = "btn_Ajouter"
        Me.btn_Ajouter.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Modifier
        '
        Me.btn_Modifier.Caption = "Modifier"
        Me.btn_Modifier.Glyph = My.Resources.Resources.pencil_16
        Me.btn_Modifier.Id = 1
        Me.btn_Modifier.Name = "btn_Modifier"
        Me.btn_Modifier.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Renommer
        '
        Me.btn_Renommer.Caption = "Renommer"
        Me.btn_Renommer.Glyph = My.Resources.Resources.renommer_16
        Me.btn_Renommer.Id = 5
        Me.btn_Renommer.Name = "btn_Renommer"
        Me.btn_Renommer.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Supprimer
        '
        Me.btn_Supprimer.Caption = "Supprimer"
        Me.btn_Supprimer.Glyph = My.Resources.Resources.delete_16
        Me.btn_Supprimer.Id = 2
        Me.btn_Supprimer.Name = "btn_Supprimer"
        Me.btn_Supprimer.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Up
        '
        Me.btn_Up.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.btn_Up.Caption = "Up"
        Me.btn_Up.Glyph = My.Resources.Resources.navigate_up_16
        Me.btn_Up.Id = 3
        Me.btn_Up.LargeGlyph = CType(resources.GetObject("btn_Up.LargeGlyph"), System.Drawing.Image)
        Me.btn_Up.Name = "btn_Up"
        '
        'btn_Down
        '
        Me.btn_Down.Caption = "Down"
        Me.btn_Down.Glyph = My.Resources.Resources.navigate_down_16
        Me.btn_Down.Id = 4
        Me.btn_Down.Name = "btn_Down"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(430, 28)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(760, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 475)
        Me.barDockControlBottom.Size = New System.Drawing.Size(760, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 475)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(760, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 475)
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.Image = My.Resources.Resources.delete_16
        Me.btn_Annuler.Location = New System.Drawing.Point(238, 6)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 10
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.Image = My.Resources.Resources.check_16
        Me.btn_OK.Location = New System.Drawing.Point(157, 6)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 11
        Me.btn_OK.Text = "OK"
        '
        'Editeur_Regle
        '
        Me.Editeur_Regle.Action = Global.Messages.Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier
        Me.Editeur_Regle.Action_Valeur = ""
        Me.Editeur_Regle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Editeur_Regle.Filtre = ""
        Me.Editeur_Regle.LectureSeule = True
        Me.Editeur_Regle.Location = New System.Drawing.Point(0, 0)
        Me.Editeur_Regle.Name = "Editeur_Regle"
        Me.Editeur_Regle.Size = New System.Drawing.Size(325, 441)
        Me.Editeur_Regle.TabIndex = 17
        '
        'SplitContainerControl
        '
        Me.SplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl.Name = "SplitContainerControl"
        '
        'SplitContainerControl.Panel1
        '
        Me.SplitContainerControl.Panel1.Controls.Add(Me.Grid_Regles)
        Me.SplitContainerControl.Panel1.Controls.Add(Me.StandaloneBarDockControl1)
        Me.SplitContainerControl.Panel1.Text = "Panel1"
        '
        'SplitContainerControl.Panel2
        '
        Me.SplitContainerControl.Panel2.Controls.Add(Me.Editeur_Regle)
        Me.SplitContainerControl.Panel2.Controls.Add(Me.PanelControl1)
        Me.SplitContainerControl.Panel2.Text = "Panel2"
        Me.SplitContainerControl.Size = New System.Drawing.Size(760, 475)
        Me.SplitContainerControl.SplitterPosition = 430
        Me.SplitContainerControl.TabIndex = 18
        Me.SplitContainerControl.Text = "SplitContainerControl1"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.btn_Annuler)
        Me.PanelControl1.Controls.Add(Me.btn_OK)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 441)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(325, 34)
        Me.PanelControl1.TabIndex = 23
        '
        'frm_FiltreMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 475)
        Me.Controls.Add(Me.SplitContainerControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_FiltreMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestion des règles"
        CType(Me.Grid_Regles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_Regles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryCheck_Active, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents imageList_Importance As System.Windows.Forms.ImageList
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Private WithEvents Bar_Actions As DevExpress.XtraBars.Bar
    Private WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private WithEvents Grid_Regles As DevExpress.XtraGrid.GridControl
    Private WithEvents GridView_Regles As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents btn_OK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Ajouter As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Modifier As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Renommer As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Supprimer As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Up As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Down As DevExpress.XtraBars.BarButtonItem
    Private WithEvents Editeur_Regle As Global.Messages.Editeur_Regle
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Private WithEvents SplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents col_Active As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents RepositoryCheck_Active As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents col_Nom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private WithEvents col_Ordre As DevExpress.XtraGrid.Columns.GridColumn
End Class
