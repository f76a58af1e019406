<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Selection_Mail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Selection_Mail))
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.TreeListDestinataire = New DevExpress.XtraTreeList.TreeList()
        Me.col_Type = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.Repository_Type = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollection_Type = New DevExpress.Utils.ImageCollection(Me.components)
        Me.col_Nom = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.col_Mail = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.pan_Bas = New DevExpress.XtraEditors.PanelControl()
        Me.btn_OK = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.pan_CHARGEMENT_Cci = New DevExpress.XtraEditors.PanelControl()
        Me.ChampAdresseDestinataire_Cci = New Messages.ChampAdresseDestinataire()
        Me.object_ec70cd05_b055_417f_9102_b7df298844d6 = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68 = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.btn_Cci = New DevExpress.XtraEditors.SimpleButton()
        Me.pan_CHARGEMENT_Cc = New DevExpress.XtraEditors.PanelControl()
        Me.btn_Cc = New DevExpress.XtraEditors.SimpleButton()
        Me.ChampAdresseDestinataire_Cc = New Messages.ChampAdresseDestinataire()
        Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.PopupControlContainer1 = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.pan_CHARGEMENT_A = New DevExpress.XtraEditors.PanelControl()
        Me.ChampAdresseDestinataire_A = New Messages.ChampAdresseDestinataire()
        Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4 = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.btn_A = New DevExpress.XtraEditors.SimpleButton()
        Me.pan_Rechercher = New DevExpress.XtraEditors.PanelControl()
        Me.be_Recherche = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblRechercher = New DevExpress.XtraEditors.LabelControl()
        CType(Me.TreeListDestinataire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_Bas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Bas.SuspendLayout()
        CType(Me.pan_CHARGEMENT_Cci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_CHARGEMENT_Cci.SuspendLayout()
        Me.ChampAdresseDestinataire_Cci.SuspendLayout()
        CType(Me.object_ec70cd05_b055_417f_9102_b7df298844d6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_CHARGEMENT_Cc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_CHARGEMENT_Cc.SuspendLayout()
        Me.ChampAdresseDestinataire_Cc.SuspendLayout()
        CType(Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupControlContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_CHARGEMENT_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_CHARGEMENT_A.SuspendLayout()
        Me.ChampAdresseDestinataire_A.SuspendLayout()
        CType(Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_Rechercher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Rechercher.SuspendLayout()
        CType(Me.be_Recherche.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeListDestinataire
        '
        Me.TreeListDestinataire.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.col_Type, Me.col_Nom, Me.col_Mail})
        Me.TreeListDestinataire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeListDestinataire.Location = New System.Drawing.Point(0, 34)
        Me.TreeListDestinataire.Name = "TreeListDestinataire"
        Me.TreeListDestinataire.OptionsBehavior.AllowExpandOnDblClick = False
        Me.TreeListDestinataire.OptionsBehavior.Editable = False
        Me.TreeListDestinataire.OptionsBehavior.EnableFiltering = True
        Me.TreeListDestinataire.OptionsMenu.EnableColumnMenu = False
        Me.TreeListDestinataire.OptionsView.EnableAppearanceEvenRow = True
        Me.TreeListDestinataire.OptionsView.EnableAppearanceOddRow = True
        Me.TreeListDestinataire.OptionsView.ShowAutoFilterRow = True
        Me.TreeListDestinataire.OptionsView.ShowFilterPanelMode = DevExpress.XtraTreeList.ShowFilterPanelMode.Never
        Me.TreeListDestinataire.OptionsView.ShowHorzLines = False
        Me.TreeListDestinataire.OptionsView.ShowIndicator = False
        Me.TreeListDestinataire.OptionsView.ShowVertLines = False
        Me.TreeListDestinataire.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repository_Type})
        Me.TreeListDestinataire.Size = New System.Drawing.Size(792, 294)
        Me.TreeListDestinataire.StateImageList = Me.ImageCollection_Type
        Me.TreeListDestinataire.TabIndex = 25
        '
        'col_Type
        '
        Me.col_Type.Caption = " "
        Me.col_Type.ColumnEdit = Me.Repository_Type
        Me.col_Type.FieldName = "Type"
        Me.col_Type.MinWidth = 49
        Me.col_Type.Name = "col_Type"
        Me.col_Type.OptionsColumn.AllowSort = False
        Me.col_Type.OptionsColumn.FixedWidth = True
        Me.col_Type.OptionsColumn.ReadOnly = True
        Me.col_Type.OptionsFilter.AllowFilter = False
        Me.col_Type.Width = 56
        '
        'Repository_Type
        '
        Me.Repository_Type.AutoHeight = False
        Me.Repository_Type.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Repository_Type.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Utilisateur", 0, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Contact", 1, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Interlocuteur", 2, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Mail", 3, 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Liste", 4, 4)})
        Me.Repository_Type.LargeImages = Me.ImageCollection_Type
        Me.Repository_Type.Name = "Repository_Type"
        '
        'ImageCollection_Type
        '
        Me.ImageCollection_Type.ImageStream = CType(resources.GetObject("ImageCollection_Type.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection_Type.InsertImage(My.Resources.Resources.businessperson_16, "businessperson_16", GetType(My.Resources.Resources), 0)
        Me.ImageCollection_Type.Images.SetKeyName(0, "businessperson_16")
        Me.ImageCollection_Type.Images.SetKeyName(1, "businesspeople2_16.png")
        Me.ImageCollection_Type.Images.SetKeyName(2, "user_16.png")
        Me.ImageCollection_Type.InsertImage(My.Resources.Resources.mail_16, "mail_16", GetType(My.Resources.Resources), 3)
        Me.ImageCollection_Type.Images.SetKeyName(3, "mail_16")
        Me.ImageCollection_Type.Images.SetKeyName(4, "groupe_diffusion_16.png")
        '
        'col_Nom
        '
        Me.col_Nom.Caption = "Contact"
        Me.col_Nom.FieldName = "Contact"
        Me.col_Nom.MinWidth = 41
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.OptionsColumn.ReadOnly = True
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 0
        Me.col_Nom.Width = 466
        '
        'col_Mail
        '
        Me.col_Mail.Caption = "Email"
        Me.col_Mail.FieldName = "Mail"
        Me.col_Mail.Name = "col_Mail"
        Me.col_Mail.OptionsColumn.ReadOnly = True
        Me.col_Mail.Visible = True
        Me.col_Mail.VisibleIndex = 1
        Me.col_Mail.Width = 268
        '
        'pan_Bas
        '
        Me.pan_Bas.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_Bas.Controls.Add(Me.btn_OK)
        Me.pan_Bas.Controls.Add(Me.btn_Annuler)
        Me.pan_Bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_Bas.Location = New System.Drawing.Point(0, 427)
        Me.pan_Bas.Name = "pan_Bas"
        Me.pan_Bas.Size = New System.Drawing.Size(792, 32)
        Me.pan_Bas.TabIndex = 29
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.Enabled = False
        Me.btn_OK.Location = New System.Drawing.Point(629, 5)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 36
        Me.btn_OK.Text = "OK"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.Location = New System.Drawing.Point(710, 5)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 33
        Me.btn_Annuler.Text = "Annuler"
        '
        'pan_CHARGEMENT_Cci
        '
        Me.pan_CHARGEMENT_Cci.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_CHARGEMENT_Cci.Controls.Add(Me.ChampAdresseDestinataire_Cci)
        Me.pan_CHARGEMENT_Cci.Controls.Add(Me.btn_Cci)
        Me.pan_CHARGEMENT_Cci.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_CHARGEMENT_Cci.Location = New System.Drawing.Point(0, 394)
        Me.pan_CHARGEMENT_Cci.Name = "pan_CHARGEMENT_Cci"
        Me.pan_CHARGEMENT_Cci.Size = New System.Drawing.Size(792, 33)
        Me.pan_CHARGEMENT_Cci.TabIndex = 32
        '
        'ChampAdresseDestinataire_Cci
        '
        Me.ChampAdresseDestinataire_Cci.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChampAdresseDestinataire_Cci.Controls.Add(Me.object_ec70cd05_b055_417f_9102_b7df298844d6)
        Me.ChampAdresseDestinataire_Cci.Controls.Add(Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68)
        Me.ChampAdresseDestinataire_Cci.Location = New System.Drawing.Point(75, 6)
        Me.ChampAdresseDestinataire_Cci.Name = "ChampAdresseDestinataire_Cci"
        Me.ChampAdresseDestinataire_Cci.Size = New System.Drawing.Size(710, 24)
        Me.ChampAdresseDestinataire_Cci.TabIndex = 0
        '
        'object_ec70cd05_b055_417f_9102_b7df298844d6
        '
        Me.object_ec70cd05_b055_417f_9102_b7df298844d6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.object_ec70cd05_b055_417f_9102_b7df298844d6.FormMinimumSize = New System.Drawing.Size(0, 0)
        Me.object_ec70cd05_b055_417f_9102_b7df298844d6.Location = New System.Drawing.Point(3, 3)
        Me.object_ec70cd05_b055_417f_9102_b7df298844d6.Name = "object_ec70cd05_b055_417f_9102_b7df298844d6"
        Me.object_ec70cd05_b055_417f_9102_b7df298844d6.Size = New System.Drawing.Size(235, 103)
        Me.object_ec70cd05_b055_417f_9102_b7df298844d6.TabIndex = 6
        Me.object_ec70cd05_b055_417f_9102_b7df298844d6.Visible = False
        '
        'object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68
        '
        Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68.FormMinimumSize = New System.Drawing.Size(0, 0)
        Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68.Location = New System.Drawing.Point(3, 3)
        Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68.Name = "object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68"
        Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68.Size = New System.Drawing.Size(235, 103)
        Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68.TabIndex = 0
        Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68.Visible = False
        '
        'btn_Cci
        '
        Me.btn_Cci.Location = New System.Drawing.Point(12, 4)
        Me.btn_Cci.Name = "btn_Cci"
        Me.btn_Cci.Size = New System.Drawing.Size(49, 25)
        Me.btn_Cci.TabIndex = 35
        Me.btn_Cci.Text = "Cci ->"
        '
        'pan_CHARGEMENT_Cc
        '
        Me.pan_CHARGEMENT_Cc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_CHARGEMENT_Cc.Controls.Add(Me.btn_Cc)
        Me.pan_CHARGEMENT_Cc.Controls.Add(Me.ChampAdresseDestinataire_Cc)
        Me.pan_CHARGEMENT_Cc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_CHARGEMENT_Cc.Location = New System.Drawing.Point(0, 361)
        Me.pan_CHARGEMENT_Cc.Name = "pan_CHARGEMENT_Cc"
        Me.pan_CHARGEMENT_Cc.Size = New System.Drawing.Size(792, 33)
        Me.pan_CHARGEMENT_Cc.TabIndex = 31
        '
        'btn_Cc
        '
        Me.btn_Cc.Location = New System.Drawing.Point(12, 4)
        Me.btn_Cc.Name = "btn_Cc"
        Me.btn_Cc.Size = New System.Drawing.Size(49, 25)
        Me.btn_Cc.TabIndex = 36
        Me.btn_Cc.Text = "Cc ->"
        '
        'ChampAdresseDestinataire_Cc
        '
        Me.ChampAdresseDestinataire_Cc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChampAdresseDestinataire_Cc.Controls.Add(Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a)
        Me.ChampAdresseDestinataire_Cc.Controls.Add(Me.PopupControlContainer1)
        Me.ChampAdresseDestinataire_Cc.Location = New System.Drawing.Point(75, 5)
        Me.ChampAdresseDestinataire_Cc.Name = "ChampAdresseDestinataire_Cc"
        Me.ChampAdresseDestinataire_Cc.Size = New System.Drawing.Size(710, 24)
        Me.ChampAdresseDestinataire_Cc.TabIndex = 0
        '
        'object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a
        '
        Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a.FormMinimumSize = New System.Drawing.Size(0, 0)
        Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a.Location = New System.Drawing.Point(3, 3)
        Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a.Name = "object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a"
        Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a.Size = New System.Drawing.Size(235, 103)
        Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a.TabIndex = 6
        Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a.Visible = False
        '
        'PopupControlContainer1
        '
        Me.PopupControlContainer1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PopupControlContainer1.FormMinimumSize = New System.Drawing.Size(0, 0)
        Me.PopupControlContainer1.Location = New System.Drawing.Point(3, 3)
        Me.PopupControlContainer1.Name = "PopupControlContainer1"
        Me.PopupControlContainer1.Size = New System.Drawing.Size(235, 103)
        Me.PopupControlContainer1.TabIndex = 0
        Me.PopupControlContainer1.Visible = False
        '
        'pan_CHARGEMENT_A
        '
        Me.pan_CHARGEMENT_A.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_CHARGEMENT_A.Controls.Add(Me.ChampAdresseDestinataire_A)
        Me.pan_CHARGEMENT_A.Controls.Add(Me.btn_A)
        Me.pan_CHARGEMENT_A.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_CHARGEMENT_A.Location = New System.Drawing.Point(0, 328)
        Me.pan_CHARGEMENT_A.Name = "pan_CHARGEMENT_A"
        Me.pan_CHARGEMENT_A.Size = New System.Drawing.Size(792, 33)
        Me.pan_CHARGEMENT_A.TabIndex = 30
        '
        'ChampAdresseDestinataire_A
        '
        Me.ChampAdresseDestinataire_A.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChampAdresseDestinataire_A.Controls.Add(Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4)
        Me.ChampAdresseDestinataire_A.Location = New System.Drawing.Point(75, 6)
        Me.ChampAdresseDestinataire_A.Name = "ChampAdresseDestinataire_A"
        Me.ChampAdresseDestinataire_A.Size = New System.Drawing.Size(710, 24)
        Me.ChampAdresseDestinataire_A.TabIndex = 0
        '
        'object_ea0feb73_4964_4a54_ad45_83c670df58c4
        '
        Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4.FormMinimumSize = New System.Drawing.Size(0, 0)
        Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4.Location = New System.Drawing.Point(3, 3)
        Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4.Name = "object_ea0feb73_4964_4a54_ad45_83c670df58c4"
        Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4.Size = New System.Drawing.Size(235, 103)
        Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4.TabIndex = 6
        Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4.Visible = False
        '
        'btn_A
        '
        Me.btn_A.Location = New System.Drawing.Point(12, 4)
        Me.btn_A.Name = "btn_A"
        Me.btn_A.Size = New System.Drawing.Size(49, 25)
        Me.btn_A.TabIndex = 34
        Me.btn_A.Text = "A ->"
        '
        'pan_Rechercher
        '
        Me.pan_Rechercher.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_Rechercher.Controls.Add(Me.be_Recherche)
        Me.pan_Rechercher.Controls.Add(Me.lblRechercher)
        Me.pan_Rechercher.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Rechercher.Location = New System.Drawing.Point(0, 0)
        Me.pan_Rechercher.Name = "pan_Rechercher"
        Me.pan_Rechercher.Size = New System.Drawing.Size(792, 34)
        Me.pan_Rechercher.TabIndex = 33
        '
        'be_Recherche
        '
        Me.be_Recherche.Location = New System.Drawing.Point(116, 6)
        Me.be_Recherche.Name = "be_Recherche"
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Rechercher "
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Filtre les contacts qui correspondent au texte saisie."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.be_Recherche.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Zoom_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, SuperToolTip2, True)})
        Me.be_Recherche.Size = New System.Drawing.Size(664, 22)
        Me.be_Recherche.TabIndex = 34
        '
        'lblRechercher
        '
        Me.lblRechercher.Location = New System.Drawing.Point(7, 10)
        Me.lblRechercher.Name = "lblRechercher"
        Me.lblRechercher.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.lblRechercher.Size = New System.Drawing.Size(103, 13)
        Me.lblRechercher.TabIndex = 30
        Me.lblRechercher.Text = "Chercher un contact"
        '
        'frm_Selection_Mail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 459)
        Me.Controls.Add(Me.TreeListDestinataire)
        Me.Controls.Add(Me.pan_Rechercher)
        Me.Controls.Add(Me.pan_CHARGEMENT_A)
        Me.Controls.Add(Me.pan_CHARGEMENT_Cc)
        Me.Controls.Add(Me.pan_CHARGEMENT_Cci)
        Me.Controls.Add(Me.pan_Bas)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Selection_Mail"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Liste des adresses"
        CType(Me.TreeListDestinataire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_Bas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Bas.ResumeLayout(False)
        CType(Me.pan_CHARGEMENT_Cci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_CHARGEMENT_Cci.ResumeLayout(False)
        Me.ChampAdresseDestinataire_Cci.ResumeLayout(False)
        Me.ChampAdresseDestinataire_Cci.PerformLayout()
        CType(Me.object_ec70cd05_b055_417f_9102_b7df298844d6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_CHARGEMENT_Cc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_CHARGEMENT_Cc.ResumeLayout(False)
        Me.ChampAdresseDestinataire_Cc.ResumeLayout(False)
        Me.ChampAdresseDestinataire_Cc.PerformLayout()
        CType(Me.object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupControlContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_CHARGEMENT_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_CHARGEMENT_A.ResumeLayout(False)
        Me.ChampAdresseDestinataire_A.ResumeLayout(False)
        Me.ChampAdresseDestinataire_A.PerformLayout()
        CType(Me.object_ea0feb73_4964_4a54_ad45_83c670df58c4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_Rechercher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Rechercher.ResumeLayout(False)
        Me.pan_Rechercher.PerformLayout()
        CType(Me.be_Recherche.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TreeListDestinataire As DevExpress.XtraTreeList.TreeList
    Private WithEvents pan_Bas As DevExpress.XtraEditors.PanelControl
    Private WithEvents pan_CHARGEMENT_Cci As DevExpress.XtraEditors.PanelControl
    Private WithEvents ChampAdresseDestinataire_Cci As Messages.ChampAdresseDestinataire
    Friend WithEvents object_ec70cd05_b055_417f_9102_b7df298844d6 As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents object_e14edcb8_5ed0_4e26_9eeb_285e7b3bbc68 As DevExpress.XtraBars.PopupControlContainer
    Private WithEvents btn_Cci As DevExpress.XtraEditors.SimpleButton
    Private WithEvents pan_CHARGEMENT_Cc As DevExpress.XtraEditors.PanelControl
    Private WithEvents btn_Cc As DevExpress.XtraEditors.SimpleButton
    Private WithEvents ChampAdresseDestinataire_Cc As Messages.ChampAdresseDestinataire
    Friend WithEvents object_ac8a7c9b_36ca_49d4_afc5_173a1b14649a As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents PopupControlContainer1 As DevExpress.XtraBars.PopupControlContainer
    Private WithEvents pan_CHARGEMENT_A As DevExpress.XtraEditors.PanelControl
    Private WithEvents ChampAdresseDestinataire_A As Messages.ChampAdresseDestinataire
    Friend WithEvents object_ea0feb73_4964_4a54_ad45_83c670df58c4 As DevExpress.XtraBars.PopupControlContainer
    Private WithEvents btn_A As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_OK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents pan_Rechercher As DevExpress.XtraEditors.PanelControl
    Private WithEvents be_Recherche As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents lblRechercher As DevExpress.XtraEditors.LabelControl
    Private WithEvents col_Nom As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private WithEvents col_Mail As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private WithEvents col_Type As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private WithEvents Repository_Type As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents ImageCollection_Type As DevExpress.Utils.ImageCollection
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton

End Class
