<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Principal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Principal))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.GridColumnMaintenance = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditMaintenance = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.WebBrowser_PatchNote = New System.Windows.Forms.WebBrowser()
        Me.Group_InformationsMaJ = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.HyperLinkEdit1 = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.Pic_PauseReprendre = New DevExpress.XtraEditors.PictureEdit()
        Me.btn_Options = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.btn_Maintenance = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_TelechargerInstaller = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControlProgress = New DevExpress.XtraEditors.PanelControl()
        Me.MonProgressBar = New DevExpress.XtraEditors.ProgressBarControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewMAJ = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnNom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnVersion = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEditDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.GridColumnTaille = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnEtatTelechargement = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnOrigine = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditOrigine = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ImageCollection12 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RepositoryItemImageEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.ImageCollection16 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_ActionEnCours = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_TailleFichier = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_EstimationTemps = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ContextMenu_Notify = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NotifyIcon_Demarrer = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyItem_MettreEnPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyItem_Arreter = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyItem_Ouvrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifySeparateur = New System.Windows.Forms.ToolStripSeparator()
        Me.NotifyItem_Quitter = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Global.BraveVia.WaitForm1), True, True)
        CType(Me.RepositoryItemCheckEditMaintenance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group_InformationsMaJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group_InformationsMaJ.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_PauseReprendre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.PanelControlProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlProgress.SuspendLayout()
        CType(Me.MonProgressBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewMAJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEditDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEditDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditOrigine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu_Notify.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridColumnMaintenance
        '
        Me.GridColumnMaintenance.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumnMaintenance.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnMaintenance.Caption = "Maintenance ?"
        Me.GridColumnMaintenance.ColumnEdit = Me.RepositoryItemCheckEditMaintenance
        Me.GridColumnMaintenance.FieldName = "Maintenance"
        Me.GridColumnMaintenance.Name = "GridColumnMaintenance"
        Me.GridColumnMaintenance.OptionsColumn.AllowEdit = False
        Me.GridColumnMaintenance.OptionsColumn.AllowFocus = False
        Me.GridColumnMaintenance.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnMaintenance.OptionsColumn.AllowMove = False
        Me.GridColumnMaintenance.OptionsColumn.AllowShowHide = False
        Me.GridColumnMaintenance.OptionsColumn.AllowSize = False
        Me.GridColumnMaintenance.OptionsColumn.FixedWidth = True
        Me.GridColumnMaintenance.OptionsFilter.AllowFilter = False
        Me.GridColumnMaintenance.Visible = True
        Me.GridColumnMaintenance.VisibleIndex = 6
        Me.GridColumnMaintenance.Width = 80
        '
        'RepositoryItemCheckEditMaintenance
        '
        Me.RepositoryItemCheckEditMaintenance.AllowFocused = False
        Me.RepositoryItemCheckEditMaintenance.AutoHeight = False
        Me.RepositoryItemCheckEditMaintenance.Caption = "Check"
        Me.RepositoryItemCheckEditMaintenance.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
        Me.RepositoryItemCheckEditMaintenance.Name = "RepositoryItemCheckEditMaintenance"
        Me.RepositoryItemCheckEditMaintenance.PictureChecked = CType(resources.GetObject("RepositoryItemCheckEditMaintenance.PictureChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEditMaintenance.PictureUnchecked = CType(resources.GetObject("RepositoryItemCheckEditMaintenance.PictureUnchecked"), System.Drawing.Image)
        '
        'WebBrowser_PatchNote
        '
        Me.WebBrowser_PatchNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser_PatchNote.Location = New System.Drawing.Point(2, 20)
        Me.WebBrowser_PatchNote.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_PatchNote.Name = "WebBrowser_PatchNote"
        Me.WebBrowser_PatchNote.Size = New System.Drawing.Size(724, 170)
        Me.WebBrowser_PatchNote.TabIndex = 0
        '
        'Group_InformationsMaJ
        '
        Me.Group_InformationsMaJ.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group_InformationsMaJ.AppearanceCaption.Options.UseFont = True
        Me.Group_InformationsMaJ.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.Group_InformationsMaJ.Controls.Add(Me.WebBrowser_PatchNote)
        Me.Group_InformationsMaJ.Controls.Add(Me.PanelControl3)
        Me.Group_InformationsMaJ.Location = New System.Drawing.Point(4, 288)
        Me.Group_InformationsMaJ.Name = "Group_InformationsMaJ"
        Me.Group_InformationsMaJ.Size = New System.Drawing.Size(728, 219)
        Me.Group_InformationsMaJ.TabIndex = 1
        Me.Group_InformationsMaJ.Text = "Notes de mise à jour"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.HyperLinkEdit1)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(2, 190)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(724, 27)
        Me.PanelControl3.TabIndex = 1
        '
        'HyperLinkEdit1
        '
        Me.HyperLinkEdit1.EditValue = "jhj"
        Me.HyperLinkEdit1.Location = New System.Drawing.Point(597, 5)
        Me.HyperLinkEdit1.Name = "HyperLinkEdit1"
        Me.HyperLinkEdit1.Properties.AllowFocused = False
        Me.HyperLinkEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.HyperLinkEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.HyperLinkEdit1.Properties.AutoHeight = False
        Me.HyperLinkEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.HyperLinkEdit1.Properties.Caption = "Visionner sur notre site"
        Me.HyperLinkEdit1.Size = New System.Drawing.Size(121, 18)
        Me.HyperLinkEdit1.TabIndex = 0
        '
        'Pic_PauseReprendre
        '
        Me.Pic_PauseReprendre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pic_PauseReprendre.Dock = System.Windows.Forms.DockStyle.Right
        Me.Pic_PauseReprendre.EditValue = CType(resources.GetObject("Pic_PauseReprendre.EditValue"), Object)
        Me.Pic_PauseReprendre.Location = New System.Drawing.Point(704, 0)
        Me.Pic_PauseReprendre.Name = "Pic_PauseReprendre"
        Me.Pic_PauseReprendre.Properties.AllowFocused = False
        Me.Pic_PauseReprendre.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Pic_PauseReprendre.Properties.Appearance.Options.UseBackColor = True
        Me.Pic_PauseReprendre.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Pic_PauseReprendre.Properties.ShowMenu = False
        Me.Pic_PauseReprendre.Properties.ZoomAccelerationFactor = 1.0R
        Me.Pic_PauseReprendre.Size = New System.Drawing.Size(24, 20)
        Me.Pic_PauseReprendre.TabIndex = 2
        Me.Pic_PauseReprendre.Visible = False
        '
        'btn_Options
        '
        Me.btn_Options.Image = CType(resources.GetObject("btn_Options.Image"), System.Drawing.Image)
        Me.btn_Options.Location = New System.Drawing.Point(103, 16)
        Me.btn_Options.Name = "btn_Options"
        Me.btn_Options.Size = New System.Drawing.Size(80, 35)
        Me.btn_Options.TabIndex = 2
        Me.btn_Options.Text = "Options"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.PanelControl4)
        Me.LayoutControl1.Controls.Add(Me.PanelControlProgress)
        Me.LayoutControl1.Controls.Add(Me.PanelControl2)
        Me.LayoutControl1.Controls.Add(Me.PanelControl1)
        Me.LayoutControl1.Controls.Add(Me.lbl_ActionEnCours)
        Me.LayoutControl1.Controls.Add(Me.lbl_TailleFichier)
        Me.LayoutControl1.Controls.Add(Me.Group_InformationsMaJ)
        Me.LayoutControl1.Controls.Add(Me.lbl_EstimationTemps)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(2769, 343, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(736, 634)
        Me.LayoutControl1.TabIndex = 10
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'PanelControl4
        '
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.btn_Maintenance)
        Me.PanelControl4.Controls.Add(Me.btn_TelechargerInstaller)
        Me.PanelControl4.Controls.Add(Me.btn_Annuler)
        Me.PanelControl4.Controls.Add(Me.btn_Options)
        Me.PanelControl4.Location = New System.Drawing.Point(4, 567)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(728, 63)
        Me.PanelControl4.TabIndex = 7
        '
        'btn_Maintenance
        '
        Me.btn_Maintenance.Image = CType(resources.GetObject("btn_Maintenance.Image"), System.Drawing.Image)
        Me.btn_Maintenance.Location = New System.Drawing.Point(198, 16)
        Me.btn_Maintenance.Name = "btn_Maintenance"
        Me.btn_Maintenance.Size = New System.Drawing.Size(100, 35)
        Me.btn_Maintenance.TabIndex = 3
        Me.btn_Maintenance.Text = "Mon compte"
        Me.btn_Maintenance.Visible = False
        '
        'btn_TelechargerInstaller
        '
        Me.btn_TelechargerInstaller.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_TelechargerInstaller.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TelechargerInstaller.Appearance.Options.UseFont = True
        Me.btn_TelechargerInstaller.Image = CType(resources.GetObject("btn_TelechargerInstaller.Image"), System.Drawing.Image)
        Me.btn_TelechargerInstaller.Location = New System.Drawing.Point(541, 9)
        Me.btn_TelechargerInstaller.Name = "btn_TelechargerInstaller"
        Me.btn_TelechargerInstaller.Size = New System.Drawing.Size(179, 48)
        Me.btn_TelechargerInstaller.TabIndex = 0
        Me.btn_TelechargerInstaller.Text = "Installer"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.Image = CType(resources.GetObject("btn_Annuler.Image"), System.Drawing.Image)
        Me.btn_Annuler.Location = New System.Drawing.Point(8, 16)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(80, 35)
        Me.btn_Annuler.TabIndex = 1
        Me.btn_Annuler.Text = "Fermer"
        '
        'PanelControlProgress
        '
        Me.PanelControlProgress.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControlProgress.Controls.Add(Me.MonProgressBar)
        Me.PanelControlProgress.Controls.Add(Me.Pic_PauseReprendre)
        Me.PanelControlProgress.Location = New System.Drawing.Point(4, 528)
        Me.PanelControlProgress.Name = "PanelControlProgress"
        Me.PanelControlProgress.Size = New System.Drawing.Size(728, 20)
        Me.PanelControlProgress.TabIndex = 1
        '
        'MonProgressBar
        '
        Me.MonProgressBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonProgressBar.Location = New System.Drawing.Point(0, 0)
        Me.MonProgressBar.Name = "MonProgressBar"
        Me.MonProgressBar.Properties.ShowTitle = True
        Me.MonProgressBar.Size = New System.Drawing.Size(704, 20)
        Me.MonProgressBar.TabIndex = 3
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GridControl1)
        Me.PanelControl2.Location = New System.Drawing.Point(4, 78)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(728, 206)
        Me.PanelControl2.TabIndex = 1
        '
        'GridControl1
        '
        Me.GridControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridViewMAJ
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDateEditDate, Me.RepositoryItemCheckEditMaintenance, Me.RepositoryItemImageEdit1, Me.RepositoryItemPictureEdit1, Me.RepositoryItemCheckEditOrigine})
        Me.GridControl1.Size = New System.Drawing.Size(724, 202)
        Me.GridControl1.TabIndex = 4
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewMAJ})
        '
        'GridViewMAJ
        '
        Me.GridViewMAJ.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnNom, Me.GridColumnVersion, Me.GridColumnDate, Me.GridColumnTaille, Me.GridColumnMaintenance, Me.GridColumnEtatTelechargement, Me.GridColumn1, Me.GridColumnOrigine})
        Me.GridViewMAJ.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        StyleFormatCondition1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Strikeout)
        StyleFormatCondition1.Appearance.Options.UseFont = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.GridColumnMaintenance
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Expression
        StyleFormatCondition1.Expression = "[Maintenance] == False"
        Me.GridViewMAJ.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.GridViewMAJ.GridControl = Me.GridControl1
        Me.GridViewMAJ.Images = Me.ImageCollection12
        Me.GridViewMAJ.Name = "GridViewMAJ"
        Me.GridViewMAJ.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewMAJ.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewMAJ.OptionsBehavior.AutoSelectAllInEditor = False
        Me.GridViewMAJ.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewMAJ.OptionsCustomization.AllowColumnResizing = False
        Me.GridViewMAJ.OptionsCustomization.AllowFilter = False
        Me.GridViewMAJ.OptionsCustomization.AllowGroup = False
        Me.GridViewMAJ.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewMAJ.OptionsCustomization.AllowSort = False
        Me.GridViewMAJ.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridViewMAJ.OptionsFilter.AllowFilterEditor = False
        Me.GridViewMAJ.OptionsFind.AllowFindPanel = False
        Me.GridViewMAJ.OptionsFind.ShowClearButton = False
        Me.GridViewMAJ.OptionsFind.ShowCloseButton = False
        Me.GridViewMAJ.OptionsFind.ShowFindButton = False
        Me.GridViewMAJ.OptionsMenu.EnableColumnMenu = False
        Me.GridViewMAJ.OptionsMenu.EnableFooterMenu = False
        Me.GridViewMAJ.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridViewMAJ.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewMAJ.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewMAJ.OptionsSelection.UseIndicatorForSelection = False
        Me.GridViewMAJ.OptionsView.AnimationType = DevExpress.XtraGrid.Views.Base.GridAnimationType.AnimateAllContent
        Me.GridViewMAJ.OptionsView.ShowDetailButtons = False
        Me.GridViewMAJ.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewMAJ.OptionsView.ShowGroupPanel = False
        Me.GridViewMAJ.OptionsView.ShowIndicator = False
        '
        'GridColumnNom
        '
        Me.GridColumnNom.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumnNom.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnNom.Caption = "Nom"
        Me.GridColumnNom.FieldName = "Logiciel"
        Me.GridColumnNom.Name = "GridColumnNom"
        Me.GridColumnNom.OptionsColumn.AllowEdit = False
        Me.GridColumnNom.OptionsColumn.AllowFocus = False
        Me.GridColumnNom.Visible = True
        Me.GridColumnNom.VisibleIndex = 2
        Me.GridColumnNom.Width = 327
        '
        'GridColumnVersion
        '
        Me.GridColumnVersion.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumnVersion.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnVersion.Caption = "Version"
        Me.GridColumnVersion.FieldName = "Version"
        Me.GridColumnVersion.Name = "GridColumnVersion"
        Me.GridColumnVersion.OptionsColumn.AllowEdit = False
        Me.GridColumnVersion.OptionsColumn.AllowFocus = False
        Me.GridColumnVersion.OptionsColumn.FixedWidth = True
        Me.GridColumnVersion.Visible = True
        Me.GridColumnVersion.VisibleIndex = 3
        Me.GridColumnVersion.Width = 90
        '
        'GridColumnDate
        '
        Me.GridColumnDate.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumnDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnDate.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumnDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnDate.Caption = "Date"
        Me.GridColumnDate.ColumnEdit = Me.RepositoryItemDateEditDate
        Me.GridColumnDate.FieldName = "Date"
        Me.GridColumnDate.Name = "GridColumnDate"
        Me.GridColumnDate.OptionsColumn.AllowEdit = False
        Me.GridColumnDate.OptionsColumn.AllowFocus = False
        Me.GridColumnDate.OptionsColumn.FixedWidth = True
        Me.GridColumnDate.Visible = True
        Me.GridColumnDate.VisibleIndex = 5
        Me.GridColumnDate.Width = 90
        '
        'RepositoryItemDateEditDate
        '
        Me.RepositoryItemDateEditDate.AllowFocused = False
        Me.RepositoryItemDateEditDate.AutoHeight = False
        Me.RepositoryItemDateEditDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEditDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEditDate.Name = "RepositoryItemDateEditDate"
        '
        'GridColumnTaille
        '
        Me.GridColumnTaille.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumnTaille.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnTaille.Caption = "Taille"
        Me.GridColumnTaille.FieldName = "Taille"
        Me.GridColumnTaille.Name = "GridColumnTaille"
        Me.GridColumnTaille.OptionsColumn.AllowEdit = False
        Me.GridColumnTaille.OptionsColumn.AllowFocus = False
        Me.GridColumnTaille.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnTaille.OptionsColumn.AllowSize = False
        Me.GridColumnTaille.OptionsColumn.FixedWidth = True
        Me.GridColumnTaille.Visible = True
        Me.GridColumnTaille.VisibleIndex = 4
        '
        'GridColumnEtatTelechargement
        '
        Me.GridColumnEtatTelechargement.ColumnEdit = Me.RepositoryItemPictureEdit1
        Me.GridColumnEtatTelechargement.FieldName = "GridColumnEtatTelechargement"
        Me.GridColumnEtatTelechargement.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.GridColumnEtatTelechargement.ImageIndex = 0
        Me.GridColumnEtatTelechargement.Name = "GridColumnEtatTelechargement"
        Me.GridColumnEtatTelechargement.OptionsColumn.AllowEdit = False
        Me.GridColumnEtatTelechargement.OptionsColumn.AllowFocus = False
        Me.GridColumnEtatTelechargement.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnEtatTelechargement.OptionsColumn.AllowMove = False
        Me.GridColumnEtatTelechargement.OptionsColumn.AllowShowHide = False
        Me.GridColumnEtatTelechargement.OptionsColumn.AllowSize = False
        Me.GridColumnEtatTelechargement.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnEtatTelechargement.OptionsColumn.FixedWidth = True
        Me.GridColumnEtatTelechargement.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumnEtatTelechargement.OptionsColumn.ShowInExpressionEditor = False
        Me.GridColumnEtatTelechargement.OptionsFilter.AllowAutoFilter = False
        Me.GridColumnEtatTelechargement.OptionsFilter.AllowFilter = False
        Me.GridColumnEtatTelechargement.ToolTip = "Etat d'avancement"
        Me.GridColumnEtatTelechargement.UnboundType = DevExpress.Data.UnboundColumnType.[Object]
        Me.GridColumnEtatTelechargement.Visible = True
        Me.GridColumnEtatTelechargement.VisibleIndex = 0
        Me.GridColumnEtatTelechargement.Width = 30
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        Me.RepositoryItemPictureEdit1.NullText = " "
        Me.RepositoryItemPictureEdit1.ShowMenu = False
        Me.RepositoryItemPictureEdit1.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[False]
        Me.RepositoryItemPictureEdit1.ZoomAccelerationFactor = 1.0R
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumnCheckTelecharger"
        Me.GridColumn1.FieldName = "CheckTelecharger"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowShowHide = False
        '
        'GridColumnOrigine
        '
        Me.GridColumnOrigine.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumnOrigine.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnOrigine.Caption = "Origine"
        Me.GridColumnOrigine.ColumnEdit = Me.RepositoryItemCheckEditOrigine
        Me.GridColumnOrigine.FieldName = "Local"
        Me.GridColumnOrigine.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.GridColumnOrigine.ImageIndex = 1
        Me.GridColumnOrigine.Name = "GridColumnOrigine"
        Me.GridColumnOrigine.OptionsColumn.AllowEdit = False
        Me.GridColumnOrigine.OptionsColumn.AllowFocus = False
        Me.GridColumnOrigine.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnOrigine.OptionsColumn.AllowSize = False
        Me.GridColumnOrigine.OptionsColumn.FixedWidth = True
        Me.GridColumnOrigine.OptionsColumn.ShowCaption = False
        Me.GridColumnOrigine.ToolTip = "Origine du fichier : WEB ou LOCAL"
        Me.GridColumnOrigine.Visible = True
        Me.GridColumnOrigine.VisibleIndex = 1
        Me.GridColumnOrigine.Width = 30
        '
        'RepositoryItemCheckEditOrigine
        '
        Me.RepositoryItemCheckEditOrigine.AllowFocused = False
        Me.RepositoryItemCheckEditOrigine.AutoHeight = False
        Me.RepositoryItemCheckEditOrigine.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
        Me.RepositoryItemCheckEditOrigine.Name = "RepositoryItemCheckEditOrigine"
        Me.RepositoryItemCheckEditOrigine.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepositoryItemCheckEditOrigine.PictureChecked = My.Resources.Resources.folder
        Me.RepositoryItemCheckEditOrigine.PictureUnchecked = My.Resources.Resources.globe_red
        Me.RepositoryItemCheckEditOrigine.ValueGrayed = False
        '
        'ImageCollection12
        '
        Me.ImageCollection12.ImageSize = New System.Drawing.Size(12, 12)
        Me.ImageCollection12.ImageStream = CType(resources.GetObject("ImageCollection12.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection12.Images.SetKeyName(0, "download.png")
        Me.ImageCollection12.InsertGalleryImage("info_16x16.png", "office2013/support/info_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("office2013/support/info_16x16.png"), 1)
        Me.ImageCollection12.Images.SetKeyName(1, "info_16x16.png")
        '
        'RepositoryItemImageEdit1
        '
        Me.RepositoryItemImageEdit1.AutoHeight = False
        Me.RepositoryItemImageEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageEdit1.Images = Me.ImageCollection16
        Me.RepositoryItemImageEdit1.Name = "RepositoryItemImageEdit1"
        Me.RepositoryItemImageEdit1.ShowMenu = False
        '
        'ImageCollection16
        '
        Me.ImageCollection16.ImageStream = CType(resources.GetObject("ImageCollection16.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection16.Images.SetKeyName(0, "empty.png")
        Me.ImageCollection16.Images.SetKeyName(1, "icon-download.png")
        Me.ImageCollection16.Images.SetKeyName(2, "041.gif")
        Me.ImageCollection16.Images.SetKeyName(3, "checkNB.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Location = New System.Drawing.Point(79, 4)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(653, 70)
        Me.PanelControl1.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(5, 43)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(337, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Sélectionnez les éléments de votre choix, puis cliquez sur Télécharger."
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseImageAlign = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(7, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(282, 26)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Nouvelle version des logiciels d'TalsaVan."
        '
        'lbl_ActionEnCours
        '
        Me.lbl_ActionEnCours.Appearance.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.lbl_ActionEnCours.Appearance.Options.UseFont = True
        Me.lbl_ActionEnCours.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_ActionEnCours.Location = New System.Drawing.Point(4, 552)
        Me.lbl_ActionEnCours.Name = "lbl_ActionEnCours"
        Me.lbl_ActionEnCours.Size = New System.Drawing.Size(728, 11)
        Me.lbl_ActionEnCours.StyleController = Me.LayoutControl1
        Me.lbl_ActionEnCours.TabIndex = 5
        Me.lbl_ActionEnCours.Text = "Initialisation en cours"
        '
        'lbl_TailleFichier
        '
        Me.lbl_TailleFichier.Appearance.Options.UseTextOptions = True
        Me.lbl_TailleFichier.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lbl_TailleFichier.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_TailleFichier.Location = New System.Drawing.Point(397, 511)
        Me.lbl_TailleFichier.Name = "lbl_TailleFichier"
        Me.lbl_TailleFichier.Size = New System.Drawing.Size(335, 13)
        Me.lbl_TailleFichier.StyleController = Me.LayoutControl1
        Me.lbl_TailleFichier.TabIndex = 6
        Me.lbl_TailleFichier.Text = "Taille du fichier (0 Ko)"
        Me.lbl_TailleFichier.Visible = False
        '
        'lbl_EstimationTemps
        '
        Me.lbl_EstimationTemps.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_EstimationTemps.Location = New System.Drawing.Point(4, 511)
        Me.lbl_EstimationTemps.Name = "lbl_EstimationTemps"
        Me.lbl_EstimationTemps.Size = New System.Drawing.Size(389, 13)
        Me.lbl_EstimationTemps.StyleController = Me.LayoutControl1
        Me.lbl_EstimationTemps.TabIndex = 4
        Me.lbl_EstimationTemps.Visible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem4, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(736, 634)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.Group_InformationsMaJ
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 284)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(104, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(732, 223)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.lbl_EstimationTemps
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 507)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(393, 17)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.lbl_TailleFichier
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(393, 507)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(339, 17)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lbl_ActionEnCours
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 548)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(732, 15)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.PanelControl1
        Me.LayoutControlItem10.CustomizationFormText = " "
        Me.LayoutControlItem10.Image = CType(resources.GetObject("LayoutControlItem10.Image"), System.Drawing.Image)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(0, 74)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(179, 74)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(732, 74)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = " "
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(72, 64)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.PanelControl2
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 74)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(104, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(732, 210)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.PanelControlProgress
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 524)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(0, 24)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(104, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(732, 24)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.PanelControl4
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 563)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 67)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(104, 67)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(732, 67)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'ContextMenu_Notify
        '
        Me.ContextMenu_Notify.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NotifyIcon_Demarrer, Me.NotifyItem_MettreEnPause, Me.NotifyItem_Arreter, Me.NotifyItem_Ouvrir, Me.NotifySeparateur, Me.NotifyItem_Quitter})
        Me.ContextMenu_Notify.Name = "ContextMenu_Notify"
        Me.ContextMenu_Notify.Size = New System.Drawing.Size(160, 120)
        '
        'NotifyIcon_Demarrer
        '
        Me.NotifyIcon_Demarrer.Name = "NotifyIcon_Demarrer"
        Me.NotifyIcon_Demarrer.Size = New System.Drawing.Size(159, 22)
        Me.NotifyIcon_Demarrer.Text = "Démarrer"
        '
        'NotifyItem_MettreEnPause
        '
        Me.NotifyItem_MettreEnPause.Name = "NotifyItem_MettreEnPause"
        Me.NotifyItem_MettreEnPause.Size = New System.Drawing.Size(159, 22)
        Me.NotifyItem_MettreEnPause.Text = "Mettre en pause"
        '
        'NotifyItem_Arreter
        '
        Me.NotifyItem_Arreter.Name = "NotifyItem_Arreter"
        Me.NotifyItem_Arreter.Size = New System.Drawing.Size(159, 22)
        Me.NotifyItem_Arreter.Text = "Arrêter"
        '
        'NotifyItem_Ouvrir
        '
        Me.NotifyItem_Ouvrir.Name = "NotifyItem_Ouvrir"
        Me.NotifyItem_Ouvrir.Size = New System.Drawing.Size(159, 22)
        Me.NotifyItem_Ouvrir.Text = "Ouvrir"
        '
        'NotifySeparateur
        '
        Me.NotifySeparateur.Name = "NotifySeparateur"
        Me.NotifySeparateur.Size = New System.Drawing.Size(156, 6)
        '
        'NotifyItem_Quitter
        '
        Me.NotifyItem_Quitter.Name = "NotifyItem_Quitter"
        Me.NotifyItem_Quitter.Size = New System.Drawing.Size(159, 22)
        Me.NotifyItem_Quitter.Text = "Quitter"
        '
        'frm_Principal
        '
        Me.AcceptButton = Me.btn_TelechargerInstaller
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Annuler
        Me.ClientSize = New System.Drawing.Size(736, 634)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_Principal"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Mise à jour TALSAVAN"
        CType(Me.RepositoryItemCheckEditMaintenance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group_InformationsMaJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group_InformationsMaJ.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_PauseReprendre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.PanelControlProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlProgress.ResumeLayout(False)
        CType(Me.MonProgressBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewMAJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEditDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEditDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditOrigine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_Notify.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Group_InformationsMaJ As DevExpress.XtraEditors.GroupControl
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_TelechargerInstaller As DevExpress.XtraEditors.SimpleButton
    Private WithEvents WebBrowser_PatchNote As System.Windows.Forms.WebBrowser
    Private WithEvents lbl_EstimationTemps As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_ActionEnCours As DevExpress.XtraEditors.LabelControl
    Private WithEvents MonProgressBar As DevExpress.XtraEditors.ProgressBarControl
    Private WithEvents ContextMenu_Notify As System.Windows.Forms.ContextMenuStrip
    Private WithEvents lbl_TailleFichier As DevExpress.XtraEditors.LabelControl
    Private WithEvents Pic_PauseReprendre As DevExpress.XtraEditors.PictureEdit
    Private WithEvents NotifyItem_Quitter As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NotifySeparateur As System.Windows.Forms.ToolStripSeparator
    Private WithEvents NotifyItem_Ouvrir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NotifyItem_MettreEnPause As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NotifyIcon_Demarrer As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NotifyItem_Arreter As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents btn_Options As DevExpress.XtraEditors.SimpleButton
    Private WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Private WithEvents btn_Maintenance As DevExpress.XtraEditors.SimpleButton
    Private WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Private WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Private WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Private WithEvents GridViewMAJ As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents GridColumnNom As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents GridColumnVersion As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents GridColumnDate As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents PanelControlProgress As DevExpress.XtraEditors.PanelControl
    Private WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Private WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents RepositoryItemDateEditDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private WithEvents GridColumnTaille As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents GridColumnMaintenance As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents RepositoryItemCheckEditMaintenance As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents GridColumnEtatTelechargement As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents ImageCollection12 As DevExpress.Utils.ImageCollection
    Private WithEvents RepositoryItemImageEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Private WithEvents ImageCollection16 As DevExpress.Utils.ImageCollection
    Private WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Private WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Private WithEvents HyperLinkEdit1 As DevExpress.XtraEditors.HyperLinkEdit
    Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
    Private WithEvents GridColumnOrigine As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEditOrigine As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class
