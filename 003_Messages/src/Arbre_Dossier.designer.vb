Imports DevExpress.XtraEditors
Partial Class Arbre_Dossier
    Inherits System.Windows.Forms.UserControl

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée en utilisant le Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Arbre_Dossier))
        Me.components = New System.ComponentModel.Container()
        Me.BarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btn_MenuClassementMessage_ToutLu = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_MenuClassementMessage_NouveauDossier = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_MenuClassementMessage_DeplacerVers = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_MenuClassementMessage_Renommer = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_MenuClassementMessage_Supprimer = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_MenuClassementMessage_ViderCorbeille = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_MenuClassementMessage_Archiver = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_MenuClassementMessage_Monter = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_MenuClassementMessage_Descendre = New DevExpress.XtraBars.BarButtonItem()
        Me.pm_MenuClassementMessages = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.Popup_AjouterDossier = New DevExpress.XtraBars.PopupControlContainer()
        Me.Popup_RenommerDossier = New DevExpress.XtraBars.PopupControlContainer()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.txt_RenommerDossier = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_NomDossier = New DevExpress.XtraEditors.LabelControl()
        Me.btn_RenommerDossier_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btn_RenommerDossier_Valider = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel_PopupNouveauDossier = New DevExpress.XtraEditors.PanelControl()
        Me.txt_Popup_NouveauDossier = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_popup_NouveauDossier = New DevExpress.XtraEditors.LabelControl()
        Me.btn_NouveauDossier_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_AjouterDossier = New DevExpress.XtraEditors.LabelControl()
        Me.btn_NouveauDossier_Valider = New DevExpress.XtraEditors.SimpleButton()
        Me.monTree_DossierBAL = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ImageCollection_Dossier = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SplashScreenManager_Wait = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Global.Messages.frm_Wait), True, True, GetType(System.Windows.Forms.UserControl))
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pm_MenuClassementMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Popup_AjouterDossier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Popup_AjouterDossier.SuspendLayout()
        CType(Me.Popup_RenommerDossier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Popup_RenommerDossier.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txt_RenommerDossier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel_PopupNouveauDossier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PopupNouveauDossier.SuspendLayout()
        CType(Me.txt_Popup_NouveauDossier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.monTree_DossierBAL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection_Dossier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager
        '
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btn_MenuClassementMessage_ToutLu, Me.btn_MenuClassementMessage_NouveauDossier, Me.btn_MenuClassementMessage_DeplacerVers, Me.btn_MenuClassementMessage_Renommer, Me.btn_MenuClassementMessage_Supprimer, Me.btn_MenuClassementMessage_ViderCorbeille, Me.btn_MenuClassementMessage_Archiver, Me.btn_MenuClassementMessage_Monter, Me.btn_MenuClassementMessage_Descendre})
        Me.BarManager.MaxItemId = 9
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(348, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 467)
        Me.barDockControlBottom.Manager = Me.BarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(348, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 467)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(348, 0)
        Me.barDockControlRight.Manager = Me.BarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 467)
        '
        'btn_MenuClassementMessage_ToutLu
        '
        Me.btn_MenuClassementMessage_ToutLu.Caption = "Marquer tout comme lu"
        Me.btn_MenuClassementMessage_ToutLu.Id = 0
        Me.btn_MenuClassementMessage_ToutLu.ImageOptions.Image = My.Resources.Resources.mail_open_16
        Me.btn_MenuClassementMessage_ToutLu.Name = "btn_MenuClassementMessage_ToutLu"
        '
        'btn_MenuClassementMessage_NouveauDossier
        '
        Me.btn_MenuClassementMessage_NouveauDossier.Caption = "Nouveau dossier..."
        Me.btn_MenuClassementMessage_NouveauDossier.Id = 1
        Me.btn_MenuClassementMessage_NouveauDossier.ImageOptions.Image = My.Resources.Resources.folder_open_16
        Me.btn_MenuClassementMessage_NouveauDossier.Name = "btn_MenuClassementMessage_NouveauDossier"
        '
        'btn_MenuClassementMessage_DeplacerVers
        '
        Me.btn_MenuClassementMessage_DeplacerVers.Caption = "Déplacer vers..."
        Me.btn_MenuClassementMessage_DeplacerVers.Id = 2
        Me.btn_MenuClassementMessage_DeplacerVers.ImageOptions.Image = My.Resources.Resources.folder_out_16
        Me.btn_MenuClassementMessage_DeplacerVers.Name = "btn_MenuClassementMessage_DeplacerVers"
        '
        'btn_MenuClassementMessage_Renommer
        '
        Me.btn_MenuClassementMessage_Renommer.Caption = "Renommer"
        Me.btn_MenuClassementMessage_Renommer.Id = 3
        Me.btn_MenuClassementMessage_Renommer.ImageOptions.Image = My.Resources.Resources.renommer_16
        Me.btn_MenuClassementMessage_Renommer.Name = "btn_MenuClassementMessage_Renommer"
        '
        'btn_MenuClassementMessage_Supprimer
        '
        Me.btn_MenuClassementMessage_Supprimer.Caption = "Supprimer"
        Me.btn_MenuClassementMessage_Supprimer.Id = 4
        Me.btn_MenuClassementMessage_Supprimer.ImageOptions.Image = CType(resources.GetObject("btn_MenuClassementMessage_Supprimer.ImageOptions.Image"), System.Drawing.Image)
        Me.btn_MenuClassementMessage_Supprimer.Name = "btn_MenuClassementMessage_Supprimer"
        '
        'btn_MenuClassementMessage_ViderCorbeille
        '
        Me.btn_MenuClassementMessage_ViderCorbeille.Caption = "Vider la corbeille"
        Me.btn_MenuClassementMessage_ViderCorbeille.Id = 5
        Me.btn_MenuClassementMessage_ViderCorbeille.ImageOptions.Image = My.Resources.Resources.vider_16
        Me.btn_MenuClassementMessage_ViderCorbeille.Name = "btn_MenuClassementMessage_ViderCorbeille"
        '
        'btn_MenuClassementMessage_Archiver
        '
        Me.btn_MenuClassementMessage_Archiver.Caption = "Archiver"
        Me.btn_MenuClassementMessage_Archiver.Id = 6
        Me.btn_MenuClassementMessage_Archiver.ImageOptions.Image = My.Resources.Resources.box_into_16
        Me.btn_MenuClassementMessage_Archiver.Name = "btn_MenuClassementMessage_Archiver"
        '
        'btn_MenuClassementMessage_Monter
        '
        Me.btn_MenuClassementMessage_Monter.Caption = "Monter"
        Me.btn_MenuClassementMessage_Monter.Id = 7
        Me.btn_MenuClassementMessage_Monter.ImageOptions.Image = My.Resources.Resources.arrow_up_16
        Me.btn_MenuClassementMessage_Monter.Name = "btn_MenuClassementMessage_Monter"
        '
        'btn_MenuClassementMessage_Descendre
        '
        Me.btn_MenuClassementMessage_Descendre.Caption = "Descendre"
        Me.btn_MenuClassementMessage_Descendre.Id = 8
        Me.btn_MenuClassementMessage_Descendre.ImageOptions.Image = My.Resources.Resources.arrow_down_16
        Me.btn_MenuClassementMessage_Descendre.Name = "btn_MenuClassementMessage_Descendre"
        '
        'pm_MenuClassementMessages
        '
        Me.pm_MenuClassementMessages.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_ToutLu), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_NouveauDossier, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_DeplacerVers), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_Renommer), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_Supprimer), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_Archiver, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_ViderCorbeille), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_Monter, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_MenuClassementMessage_Descendre)})
        Me.pm_MenuClassementMessages.Manager = Me.BarManager
        Me.pm_MenuClassementMessages.Name = "pm_MenuClassementMessages"
        '
        'Popup_AjouterDossier
        '
        Me.Popup_AjouterDossier.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Popup_AjouterDossier.CloseOnLostFocus = False
        Me.Popup_AjouterDossier.Controls.Add(Me.Popup_RenommerDossier)
        Me.Popup_AjouterDossier.Controls.Add(Me.Panel_PopupNouveauDossier)
        Me.Popup_AjouterDossier.Location = New System.Drawing.Point(31, 238)
        Me.Popup_AjouterDossier.Manager = Me.BarManager
        Me.Popup_AjouterDossier.Name = "Popup_AjouterDossier"
        Me.Popup_AjouterDossier.Size = New System.Drawing.Size(356, 93)
        Me.Popup_AjouterDossier.TabIndex = 18
        Me.Popup_AjouterDossier.Visible = False
        '
        'Popup_RenommerDossier
        '
        Me.Popup_RenommerDossier.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Popup_RenommerDossier.CloseOnLostFocus = False
        Me.Popup_RenommerDossier.Controls.Add(Me.PanelControl1)
        Me.Popup_RenommerDossier.Location = New System.Drawing.Point(8, 8)
        Me.Popup_RenommerDossier.Manager = Me.BarManager
        Me.Popup_RenommerDossier.Name = "Popup_RenommerDossier"
        Me.Popup_RenommerDossier.Size = New System.Drawing.Size(356, 93)
        Me.Popup_RenommerDossier.TabIndex = 19
        Me.Popup_RenommerDossier.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.txt_RenommerDossier)
        Me.PanelControl1.Controls.Add(Me.lbl_NomDossier)
        Me.PanelControl1.Controls.Add(Me.btn_RenommerDossier_Annuler)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.btn_RenommerDossier_Valider)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(356, 93)
        Me.PanelControl1.TabIndex = 0
        '
        'txt_RenommerDossier
        '
        Me.txt_RenommerDossier.Location = New System.Drawing.Point(84, 37)
        Me.txt_RenommerDossier.Name = "txt_RenommerDossier"
        Me.txt_RenommerDossier.Size = New System.Drawing.Size(266, 20)
        Me.txt_RenommerDossier.TabIndex = 4
        '
        'lbl_NomDossier
        '
        Me.lbl_NomDossier.Location = New System.Drawing.Point(5, 40)
        Me.lbl_NomDossier.Name = "lbl_NomDossier"
        Me.lbl_NomDossier.Size = New System.Drawing.Size(73, 13)
        Me.lbl_NomDossier.TabIndex = 3
        Me.lbl_NomDossier.Text = "Nom du dossier"
        '
        'btn_RenommerDossier_Annuler
        '
        Me.btn_RenommerDossier_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RenommerDossier_Annuler.ImageOptions.Image = CType(resources.GetObject("btn_RenommerDossier_Annuler.ImageOptions.Image"), System.Drawing.Image)
        Me.btn_RenommerDossier_Annuler.Location = New System.Drawing.Point(275, 66)
        Me.btn_RenommerDossier_Annuler.Name = "btn_RenommerDossier_Annuler"
        Me.btn_RenommerDossier_Annuler.Size = New System.Drawing.Size(75, 22)
        Me.btn_RenommerDossier_Annuler.TabIndex = 2
        Me.btn_RenommerDossier_Annuler.Text = "Annuler"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl2.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(352, 20)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Renommer le dossier"
        '
        'btn_RenommerDossier_Valider
        '
        Me.btn_RenommerDossier_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RenommerDossier_Valider.ImageOptions.Image = My.Resources.Resources.renommer_16
        Me.btn_RenommerDossier_Valider.Location = New System.Drawing.Point(194, 66)
        Me.btn_RenommerDossier_Valider.Name = "btn_RenommerDossier_Valider"
        Me.btn_RenommerDossier_Valider.Size = New System.Drawing.Size(75, 22)
        Me.btn_RenommerDossier_Valider.TabIndex = 0
        Me.btn_RenommerDossier_Valider.Text = "Renommer"
        '
        'Panel_PopupNouveauDossier
        '
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.txt_Popup_NouveauDossier)
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.lbl_popup_NouveauDossier)
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.btn_NouveauDossier_Annuler)
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.lbl_AjouterDossier)
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.btn_NouveauDossier_Valider)
        Me.Panel_PopupNouveauDossier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_PopupNouveauDossier.Location = New System.Drawing.Point(0, 0)
        Me.Panel_PopupNouveauDossier.Name = "Panel_PopupNouveauDossier"
        Me.Panel_PopupNouveauDossier.Size = New System.Drawing.Size(356, 93)
        Me.Panel_PopupNouveauDossier.TabIndex = 0
        '
        'txt_Popup_NouveauDossier
        '
        Me.txt_Popup_NouveauDossier.Location = New System.Drawing.Point(84, 37)
        Me.txt_Popup_NouveauDossier.Name = "txt_Popup_NouveauDossier"
        Me.txt_Popup_NouveauDossier.Size = New System.Drawing.Size(266, 20)
        Me.txt_Popup_NouveauDossier.TabIndex = 4
        '
        'lbl_popup_NouveauDossier
        '
        Me.lbl_popup_NouveauDossier.Location = New System.Drawing.Point(5, 40)
        Me.lbl_popup_NouveauDossier.Name = "lbl_popup_NouveauDossier"
        Me.lbl_popup_NouveauDossier.Size = New System.Drawing.Size(73, 13)
        Me.lbl_popup_NouveauDossier.TabIndex = 3
        Me.lbl_popup_NouveauDossier.Text = "Nom du dossier"
        '
        'btn_NouveauDossier_Annuler
        '
        Me.btn_NouveauDossier_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_NouveauDossier_Annuler.ImageOptions.Image = CType(resources.GetObject("btn_NouveauDossier_Annuler.ImageOptions.Image"), System.Drawing.Image)
        Me.btn_NouveauDossier_Annuler.Location = New System.Drawing.Point(275, 66)
        Me.btn_NouveauDossier_Annuler.Name = "btn_NouveauDossier_Annuler"
        Me.btn_NouveauDossier_Annuler.Size = New System.Drawing.Size(75, 22)
        Me.btn_NouveauDossier_Annuler.TabIndex = 2
        Me.btn_NouveauDossier_Annuler.Text = "Annuler"
        '
        'lbl_AjouterDossier
        '
        Me.lbl_AjouterDossier.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_AjouterDossier.Appearance.Options.UseFont = True
        Me.lbl_AjouterDossier.Appearance.Options.UseTextOptions = True
        Me.lbl_AjouterDossier.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_AjouterDossier.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lbl_AjouterDossier.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_AjouterDossier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_AjouterDossier.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_AjouterDossier.LineVisible = True
        Me.lbl_AjouterDossier.Location = New System.Drawing.Point(2, 2)
        Me.lbl_AjouterDossier.Name = "lbl_AjouterDossier"
        Me.lbl_AjouterDossier.Size = New System.Drawing.Size(352, 20)
        Me.lbl_AjouterDossier.TabIndex = 1
        Me.lbl_AjouterDossier.Text = "Ajout d'un nouveau dossier"
        '
        'btn_NouveauDossier_Valider
        '
        Me.btn_NouveauDossier_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_NouveauDossier_Valider.ImageOptions.Image = My.Resources.Resources.ajouter_16
        Me.btn_NouveauDossier_Valider.Location = New System.Drawing.Point(194, 66)
        Me.btn_NouveauDossier_Valider.Name = "btn_NouveauDossier_Valider"
        Me.btn_NouveauDossier_Valider.Size = New System.Drawing.Size(75, 22)
        Me.btn_NouveauDossier_Valider.TabIndex = 0
        Me.btn_NouveauDossier_Valider.Text = "Ajouter"
        '
        'monTree_DossierBAL
        '
        Me.monTree_DossierBAL.Appearance.Caption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.monTree_DossierBAL.Appearance.Caption.Options.UseFont = True
        Me.monTree_DossierBAL.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.monTree_DossierBAL.Appearance.Row.Options.UseFont = True
        Me.monTree_DossierBAL.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn2})
        Me.monTree_DossierBAL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.monTree_DossierBAL.Location = New System.Drawing.Point(0, 0)
        Me.monTree_DossierBAL.Name = "monTree_DossierBAL"
        Me.monTree_DossierBAL.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
        Me.monTree_DossierBAL.OptionsDragAndDrop.DropNodesMode = DevExpress.XtraTreeList.DropNodesMode.Standard
        Me.monTree_DossierBAL.SelectImageList = Me.ImageCollection_Dossier
        Me.monTree_DossierBAL.Size = New System.Drawing.Size(348, 467)
        Me.monTree_DossierBAL.TabIndex = 23
        Me.monTree_DossierBAL.TreeLevelWidth = 12
        Me.monTree_DossierBAL.ViewStyle = DevExpress.XtraTreeList.TreeListViewStyle.TreeList
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "TreeListColumn1"
        Me.TreeListColumn2.FieldName = "TreeListColumn1"
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.OptionsColumn.AllowEdit = False
        Me.TreeListColumn2.Visible = True
        Me.TreeListColumn2.VisibleIndex = 0
        '
        'ImageCollection_Dossier
        '
        Me.ImageCollection_Dossier.ImageStream = CType(resources.GetObject("ImageCollection_Dossier.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection_Dossier.Images.SetKeyName(0, "mailbox_full_16.png")
        Me.ImageCollection_Dossier.Images.SetKeyName(1, "folder_open_clock_16.png")
        Me.ImageCollection_Dossier.Images.SetKeyName(2, "garbage_16.png")
        Me.ImageCollection_Dossier.Images.SetKeyName(3, "folder_open_forbidden_16.png")
        Me.ImageCollection_Dossier.Images.SetKeyName(4, "folder3_mail_16.png")
        Me.ImageCollection_Dossier.Images.SetKeyName(5, "folder_open_edit_16.png")
        Me.ImageCollection_Dossier.Images.SetKeyName(6, "folder_16.png")
        Me.ImageCollection_Dossier.Images.SetKeyName(7, "folder_open_16.png")
        Me.ImageCollection_Dossier.Images.SetKeyName(8, "folder3_mail_16.png")
        '
        'SplashScreenManager_Wait
        '
        Me.SplashScreenManager_Wait.ClosingDelay = 500
        '
        'Arbre_Dossier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Popup_AjouterDossier)
        Me.Controls.Add(Me.monTree_DossierBAL)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "Arbre_Dossier"
        Me.Size = New System.Drawing.Size(348, 467)
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pm_MenuClassementMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Popup_AjouterDossier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Popup_AjouterDossier.ResumeLayout(False)
        CType(Me.Popup_RenommerDossier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Popup_RenommerDossier.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txt_RenommerDossier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel_PopupNouveauDossier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PopupNouveauDossier.ResumeLayout(False)
        Me.Panel_PopupNouveauDossier.PerformLayout()
        CType(Me.txt_Popup_NouveauDossier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.monTree_DossierBAL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection_Dossier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
