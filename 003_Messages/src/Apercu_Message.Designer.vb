Partial Class Apercu_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Apercu_Message))
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.components = New System.ComponentModel.Container()
        Me.RichEditControl_Message = New DevExpress.XtraRichEdit.RichEditControl()
        Me.BarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarCalendrier = New DevExpress.XtraBars.Bar()
        Me.btn_Calendrier_Accepter = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Calendrier_Provisoire = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Calendrier_Refuser = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Calendrier_PropositionNouvelHoraire = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Calendrier_Supprimer = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Calendrier_Calendrier = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btn_PJ_Ouvrir = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_PJ_Selectiontout = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_PJ_Copier = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_PJ_EnregistrerSous = New DevExpress.XtraBars.BarButtonItem()
        Me.ListViewExPj = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.lcTitle = New DevExpress.XtraEditors.LabelControl()
        Me.btn_AfficherImages = New DevExpress.XtraEditors.SimpleButton()
        Me.pan_AffaireContact = New DevExpress.XtraEditors.PanelControl()
        Me.lblaffaire = New DevExpress.XtraEditors.LabelControl()
        Me.bte_Affaire = New DevExpress.XtraEditors.ButtonEdit()
        Me.bte_Contact = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblcontact = New DevExpress.XtraEditors.LabelControl()
        Me.pan_Destinataires = New DevExpress.XtraEditors.PanelControl()
        Me.pan_OUVERTURE_Cci = New DevExpress.XtraEditors.PanelControl()
        Me.MemoEdit_Cci = New DevExpress.XtraEditors.MemoEdit()
        Me.lbl_Cci = New DevExpress.XtraEditors.LabelControl()
        Me.pan_OUVERTURE_Cc = New DevExpress.XtraEditors.PanelControl()
        Me.MemoEdit_Cc = New DevExpress.XtraEditors.MemoEdit()
        Me.lbl_Cc = New DevExpress.XtraEditors.LabelControl()
        Me.pan_OUVERTURE_A = New DevExpress.XtraEditors.PanelControl()
        Me.MemoEdit_A = New DevExpress.XtraEditors.MemoEdit()
        Me.lbl_A = New DevExpress.XtraEditors.LabelControl()
        Me.pan_OUVERTURE_De = New DevExpress.XtraEditors.PanelControl()
        Me.Be_De = New DevExpress.XtraEditors.ButtonEdit()
        Me.lbl_De = New DevExpress.XtraEditors.LabelControl()
        Me.pan_OUVERTURE_Date = New DevExpress.XtraEditors.PanelControl()
        Me.lblTitreDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblDate = New DevExpress.XtraEditors.LabelControl()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.PopupMenuPj = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.chk_Message = New DevExpress.XtraEditors.CheckButton()
        Me.pan_PJs = New DevExpress.XtraEditors.PanelControl()
        Me.Pan_Message = New DevExpress.XtraEditors.PanelControl()
        Me.Apercu_Fichier = New Messages.Apercu_Fichier()
        Me.lbl_DateReponse = New DevExpress.XtraEditors.LabelControl()
        Me.pan_Calendrier = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.lbl_Calendrier_Emplacement_Valeur = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_Calendrier_Emplacement_Titre = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.lbl_Calendrier_Date_Valeur = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_Calendrier_Date_Titre = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_Calendrier = New DevExpress.XtraEditors.LabelControl()
        Me.pan_Contenu = New DevExpress.XtraEditors.PanelControl()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_AffaireContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_AffaireContact.SuspendLayout()
        CType(Me.bte_Affaire.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bte_Contact.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_Destinataires, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Destinataires.SuspendLayout()
        CType(Me.pan_OUVERTURE_Cci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_OUVERTURE_Cci.SuspendLayout()
        CType(Me.MemoEdit_Cci.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_OUVERTURE_Cc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_OUVERTURE_Cc.SuspendLayout()
        CType(Me.MemoEdit_Cc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_OUVERTURE_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_OUVERTURE_A.SuspendLayout()
        CType(Me.MemoEdit_A.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_OUVERTURE_De, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_OUVERTURE_De.SuspendLayout()
        CType(Me.Be_De.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_OUVERTURE_Date, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_OUVERTURE_Date.SuspendLayout()
        CType(Me.PopupMenuPj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_PJs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_PJs.SuspendLayout()
        CType(Me.Pan_Message, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Message.SuspendLayout()
        CType(Me.pan_Calendrier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Calendrier.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.pan_Contenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Contenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichEditControl_Message
        '
        Me.RichEditControl_Message.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.RichEditControl_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichEditControl_Message.EnableToolTips = True
        Me.RichEditControl_Message.Location = New System.Drawing.Point(2, 24)
        Me.RichEditControl_Message.MenuManager = Me.BarManager
        Me.RichEditControl_Message.Name = "RichEditControl_Message"
        Me.RichEditControl_Message.Options.Behavior.Cut = DevExpress.XtraRichEdit.DocumentCapability.Hidden
        Me.RichEditControl_Message.Options.Behavior.Drag = DevExpress.XtraRichEdit.DocumentCapability.Hidden
        Me.RichEditControl_Message.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Hidden
        Me.RichEditControl_Message.Options.Behavior.Paste = DevExpress.XtraRichEdit.DocumentCapability.Hidden
        Me.RichEditControl_Message.Options.Bookmarks.AllowNameResolution = False
        Me.RichEditControl_Message.Options.DocumentCapabilities.Bookmarks = DevExpress.XtraRichEdit.DocumentCapability.Hidden
        Me.RichEditControl_Message.Options.DocumentCapabilities.Undo = DevExpress.XtraRichEdit.DocumentCapability.Hidden
        Me.RichEditControl_Message.ReadOnly = True
        Me.RichEditControl_Message.ShowCaretInReadOnly = False
        Me.RichEditControl_Message.Size = New System.Drawing.Size(758, 218)
        Me.RichEditControl_Message.TabIndex = 0
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarCalendrier})
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btn_PJ_Ouvrir, Me.btn_PJ_Selectiontout, Me.btn_PJ_Copier, Me.btn_PJ_EnregistrerSous, Me.btn_Calendrier_Accepter, Me.btn_Calendrier_Provisoire, Me.btn_Calendrier_Refuser, Me.btn_Calendrier_PropositionNouvelHoraire, Me.btn_Calendrier_Calendrier, Me.btn_Calendrier_Supprimer})
        Me.BarManager.MaxItemId = 11
        '
        'BarCalendrier
        '
        Me.BarCalendrier.BarName = "Custom 2"
        Me.BarCalendrier.DockCol = 0
        Me.BarCalendrier.DockRow = 0
        Me.BarCalendrier.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarCalendrier.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Calendrier_Accepter), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Calendrier_Provisoire, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Calendrier_Refuser, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Calendrier_PropositionNouvelHoraire, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Calendrier_Supprimer), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_Calendrier_Calendrier)})
        Me.BarCalendrier.OptionsBar.AllowQuickCustomization = False
        Me.BarCalendrier.OptionsBar.AllowRename = True
        Me.BarCalendrier.OptionsBar.DrawBorder = False
        Me.BarCalendrier.OptionsBar.DrawDragBorder = False
        Me.BarCalendrier.OptionsBar.UseWholeRow = True
        Me.BarCalendrier.Text = "Custom 2"
        Me.BarCalendrier.Visible = False
        '
        'btn_Calendrier_Accepter
        '
        Me.btn_Calendrier_Accepter.Caption = "Accepter"
        Me.btn_Calendrier_Accepter.Glyph = My.Resources.Resources.check_16
        Me.btn_Calendrier_Accepter.Id = 5
        Me.btn_Calendrier_Accepter.Name = "btn_Calendrier_Accepter"
        Me.btn_Calendrier_Accepter.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Calendrier_Provisoire
        '
        Me.btn_Calendrier_Provisoire.Caption = "Provisoire"
        Me.btn_Calendrier_Provisoire.Glyph = My.Resources.Resources.symbol_questionmark_16
        Me.btn_Calendrier_Provisoire.Id = 6
        Me.btn_Calendrier_Provisoire.Name = "btn_Calendrier_Provisoire"
        Me.btn_Calendrier_Provisoire.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Calendrier_Refuser
        '
        Me.btn_Calendrier_Refuser.Caption = "Refuser"
        Me.btn_Calendrier_Refuser.Glyph = My.Resources.Resources.delete_16
        Me.btn_Calendrier_Refuser.Id = 7
        Me.btn_Calendrier_Refuser.Name = "btn_Calendrier_Refuser"
        Me.btn_Calendrier_Refuser.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Calendrier_PropositionNouvelHoraire
        '
        Me.btn_Calendrier_PropositionNouvelHoraire.Caption = "Proposition d'un nouvel horaire"
        Me.btn_Calendrier_PropositionNouvelHoraire.Glyph = My.Resources.Resources.clock_forward_16
        Me.btn_Calendrier_PropositionNouvelHoraire.Id = 8
        Me.btn_Calendrier_PropositionNouvelHoraire.Name = "btn_Calendrier_PropositionNouvelHoraire"
        Me.btn_Calendrier_PropositionNouvelHoraire.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Calendrier_Supprimer
        '
        Me.btn_Calendrier_Supprimer.Caption = "Supprimer du calendrier"
        Me.btn_Calendrier_Supprimer.Glyph = My.Resources.Resources.calendar_delete_16
        Me.btn_Calendrier_Supprimer.Id = 10
        Me.btn_Calendrier_Supprimer.Name = "btn_Calendrier_Supprimer"
        Me.btn_Calendrier_Supprimer.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btn_Calendrier_Calendrier
        '
        Me.btn_Calendrier_Calendrier.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.btn_Calendrier_Calendrier.Caption = "Calendrier..."
        Me.btn_Calendrier_Calendrier.Glyph = My.Resources.Resources.calendar_view_16
        Me.btn_Calendrier_Calendrier.Id = 9
        Me.btn_Calendrier_Calendrier.Name = "btn_Calendrier_Calendrier"
        Me.btn_Calendrier_Calendrier.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(762, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 518)
        Me.barDockControlBottom.Size = New System.Drawing.Size(762, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 494)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(762, 24)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 494)
        '
        'btn_PJ_Ouvrir
        '
        Me.btn_PJ_Ouvrir.Caption = "Ouvrir"
        Me.btn_PJ_Ouvrir.Glyph = My.Resources.Resources.document_attachment_16
        Me.btn_PJ_Ouvrir.Id = 0
        Me.btn_PJ_Ouvrir.Name = "btn_PJ_Ouvrir"
        '
        'btn_PJ_Selectiontout
        '
        Me.btn_PJ_Selectiontout.Caption = "Sélectionner tout"
        Me.btn_PJ_Selectiontout.Glyph = My.Resources.Resources.selection_16
        Me.btn_PJ_Selectiontout.Id = 1
        Me.btn_PJ_Selectiontout.Name = "btn_PJ_Selectiontout"
        '
        'btn_PJ_Copier
        '
        Me.btn_PJ_Copier.Caption = "Copier"
        Me.btn_PJ_Copier.Glyph = My.Resources.Resources.copy_16
        Me.btn_PJ_Copier.Id = 2
        Me.btn_PJ_Copier.Name = "btn_PJ_Copier"
        '
        'btn_PJ_EnregistrerSous
        '
        Me.btn_PJ_EnregistrerSous.Caption = "Enregistrer sous..."
        Me.btn_PJ_EnregistrerSous.Glyph = My.Resources.Resources.save_as_16
        Me.btn_PJ_EnregistrerSous.Id = 4
        Me.btn_PJ_EnregistrerSous.Name = "btn_PJ_EnregistrerSous"
        '
        'ListViewExPj
        '
        Me.ListViewExPj.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.ListViewExPj.Border.BorderBottomColor = System.Drawing.Color.White
        Me.ListViewExPj.Border.BorderColor = System.Drawing.Color.White
        Me.ListViewExPj.Border.BorderColor2 = System.Drawing.Color.White
        Me.ListViewExPj.Border.BorderLeftColor = System.Drawing.Color.White
        Me.ListViewExPj.Border.BorderRightColor = System.Drawing.Color.White
        Me.ListViewExPj.Border.BorderTopColor = System.Drawing.Color.White
        Me.ListViewExPj.Border.Class = "ListViewBorder"
        Me.ListViewExPj.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ListViewExPj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewExPj.Location = New System.Drawing.Point(86, 2)
        Me.ListViewExPj.MinimumSize = New System.Drawing.Size(0, 24)
        Me.ListViewExPj.Name = "ListViewExPj"
        Me.ListViewExPj.Scrollable = False
        Me.ListViewExPj.Size = New System.Drawing.Size(674, 31)
        Me.ListViewExPj.TabIndex = 9
        Me.ListViewExPj.UseCompatibleStateImageBehavior = False
        '
        'lcTitle
        '
        Me.lcTitle.AllowHtmlString = True
        Me.lcTitle.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.lcTitle.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lcTitle.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.lcTitle.LineVisible = True
        Me.lcTitle.Location = New System.Drawing.Point(0, 168)
        Me.lcTitle.Name = "lcTitle"
        Me.lcTitle.Size = New System.Drawing.Size(762, 3)
        Me.lcTitle.TabIndex = 10
        '
        'btn_AfficherImages
        '
        Me.btn_AfficherImages.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_AfficherImages.Location = New System.Drawing.Point(2, 2)
        Me.btn_AfficherImages.Name = "btn_AfficherImages"
        Me.btn_AfficherImages.Size = New System.Drawing.Size(758, 22)
        Me.btn_AfficherImages.TabIndex = 11
        Me.btn_AfficherImages.Text = "Cliquez ici pour télécharger les images"
        '
        'pan_AffaireContact
        '
        Me.pan_AffaireContact.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_AffaireContact.Controls.Add(Me.lblaffaire)
        Me.pan_AffaireContact.Controls.Add(Me.bte_Affaire)
        Me.pan_AffaireContact.Controls.Add(Me.bte_Contact)
        Me.pan_AffaireContact.Controls.Add(Me.lblcontact)
        Me.pan_AffaireContact.Location = New System.Drawing.Point(477, 2)
        Me.pan_AffaireContact.Name = "pan_AffaireContact"
        Me.pan_AffaireContact.Size = New System.Drawing.Size(283, 120)
        Me.pan_AffaireContact.TabIndex = 9
        '
        'lblaffaire
        '
        Me.lblaffaire.Location = New System.Drawing.Point(7, 43)
        Me.lblaffaire.Name = "lblaffaire"
        Me.lblaffaire.Size = New System.Drawing.Size(40, 13)
        Me.lblaffaire.TabIndex = 6
        Me.lblaffaire.Text = "Affaire :"
        '
        'bte_Affaire
        '
        Me.bte_Affaire.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bte_Affaire.EditValue = "(affaire)"
        Me.bte_Affaire.Location = New System.Drawing.Point(58, 38)
        Me.bte_Affaire.Name = "bte_Affaire"
        Me.bte_Affaire.Properties.AllowFocused = False
        ToolTipTitleItem1.Text = "Ouvrir cette affaire"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Cliquez ici pour ouvrir cette affaire."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.bte_Affaire.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("bte_Affaire.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, SuperToolTip1, True)})
        Me.bte_Affaire.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.bte_Affaire.Size = New System.Drawing.Size(214, 22)
        Me.bte_Affaire.TabIndex = 5
        '
        'bte_Contact
        '
        Me.bte_Contact.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bte_Contact.EditValue = "(contact)"
        Me.bte_Contact.Location = New System.Drawing.Point(58, 9)
        Me.bte_Contact.Name = "bte_Contact"
        Me.bte_Contact.Properties.AllowFocused = False
        ToolTipTitleItem2.Text = "Ouvrir ce contact"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Cliquez ici pour ouvrir ce contact."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.bte_Contact.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("bte_Contact.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, SuperToolTip2, True)})
        Me.bte_Contact.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.bte_Contact.Size = New System.Drawing.Size(214, 22)
        Me.bte_Contact.TabIndex = 3
        '
        'lblcontact
        '
        Me.lblcontact.Location = New System.Drawing.Point(7, 13)
        Me.lblcontact.Name = "lblcontact"
        Me.lblcontact.Size = New System.Drawing.Size(45, 13)
        Me.lblcontact.TabIndex = 4
        Me.lblcontact.Text = "Contact :"
        '
        'pan_Destinataires
        '
        Me.pan_Destinataires.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_Destinataires.Controls.Add(Me.pan_OUVERTURE_Cci)
        Me.pan_Destinataires.Controls.Add(Me.pan_OUVERTURE_Cc)
        Me.pan_Destinataires.Controls.Add(Me.pan_OUVERTURE_A)
        Me.pan_Destinataires.Controls.Add(Me.pan_OUVERTURE_De)
        Me.pan_Destinataires.Controls.Add(Me.pan_OUVERTURE_Date)
        Me.pan_Destinataires.Location = New System.Drawing.Point(2, 2)
        Me.pan_Destinataires.Name = "pan_Destinataires"
        Me.pan_Destinataires.Size = New System.Drawing.Size(471, 120)
        Me.pan_Destinataires.TabIndex = 7
        '
        'pan_OUVERTURE_Cci
        '
        Me.pan_OUVERTURE_Cci.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_OUVERTURE_Cci.Controls.Add(Me.MemoEdit_Cci)
        Me.pan_OUVERTURE_Cci.Controls.Add(Me.lbl_Cci)
        Me.pan_OUVERTURE_Cci.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_OUVERTURE_Cci.Location = New System.Drawing.Point(0, 96)
        Me.pan_OUVERTURE_Cci.Name = "pan_OUVERTURE_Cci"
        Me.pan_OUVERTURE_Cci.Size = New System.Drawing.Size(471, 24)
        Me.pan_OUVERTURE_Cci.TabIndex = 22
        '
        'MemoEdit_Cci
        '
        Me.MemoEdit_Cci.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MemoEdit_Cci.Location = New System.Drawing.Point(57, 6)
        Me.MemoEdit_Cci.Name = "MemoEdit_Cci"
        Me.MemoEdit_Cci.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.MemoEdit_Cci.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit_Cci.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MemoEdit_Cci.Properties.ReadOnly = True
        Me.MemoEdit_Cci.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoEdit_Cci.Size = New System.Drawing.Size(403, 13)
        Me.MemoEdit_Cci.TabIndex = 16
        '
        'lbl_Cci
        '
        Me.lbl_Cci.Location = New System.Drawing.Point(9, 5)
        Me.lbl_Cci.Name = "lbl_Cci"
        Me.lbl_Cci.Size = New System.Drawing.Size(21, 13)
        Me.lbl_Cci.TabIndex = 8
        Me.lbl_Cci.Text = "Cci :"
        '
        'pan_OUVERTURE_Cc
        '
        Me.pan_OUVERTURE_Cc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_OUVERTURE_Cc.Controls.Add(Me.MemoEdit_Cc)
        Me.pan_OUVERTURE_Cc.Controls.Add(Me.lbl_Cc)
        Me.pan_OUVERTURE_Cc.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_OUVERTURE_Cc.Location = New System.Drawing.Point(0, 72)
        Me.pan_OUVERTURE_Cc.Name = "pan_OUVERTURE_Cc"
        Me.pan_OUVERTURE_Cc.Size = New System.Drawing.Size(471, 24)
        Me.pan_OUVERTURE_Cc.TabIndex = 21
        '
        'MemoEdit_Cc
        '
        Me.MemoEdit_Cc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MemoEdit_Cc.Location = New System.Drawing.Point(57, 6)
        Me.MemoEdit_Cc.Name = "MemoEdit_Cc"
        Me.MemoEdit_Cc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.MemoEdit_Cc.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit_Cc.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MemoEdit_Cc.Properties.ReadOnly = True
        Me.MemoEdit_Cc.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoEdit_Cc.Size = New System.Drawing.Size(403, 13)
        Me.MemoEdit_Cc.TabIndex = 16
        '
        'lbl_Cc
        '
        Me.lbl_Cc.Location = New System.Drawing.Point(9, 5)
        Me.lbl_Cc.Name = "lbl_Cc"
        Me.lbl_Cc.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Cc.TabIndex = 6
        Me.lbl_Cc.Text = "Cc :"
        '
        'pan_OUVERTURE_A
        '
        Me.pan_OUVERTURE_A.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_OUVERTURE_A.Controls.Add(Me.MemoEdit_A)
        Me.pan_OUVERTURE_A.Controls.Add(Me.lbl_A)
        Me.pan_OUVERTURE_A.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_OUVERTURE_A.Location = New System.Drawing.Point(0, 48)
        Me.pan_OUVERTURE_A.Name = "pan_OUVERTURE_A"
        Me.pan_OUVERTURE_A.Size = New System.Drawing.Size(471, 24)
        Me.pan_OUVERTURE_A.TabIndex = 25
        '
        'MemoEdit_A
        '
        Me.MemoEdit_A.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MemoEdit_A.Location = New System.Drawing.Point(57, 6)
        Me.MemoEdit_A.Name = "MemoEdit_A"
        Me.MemoEdit_A.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.MemoEdit_A.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit_A.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MemoEdit_A.Properties.ReadOnly = True
        Me.MemoEdit_A.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoEdit_A.Size = New System.Drawing.Size(403, 13)
        Me.MemoEdit_A.TabIndex = 15
        '
        'lbl_A
        '
        Me.lbl_A.Location = New System.Drawing.Point(9, 5)
        Me.lbl_A.Name = "lbl_A"
        Me.lbl_A.Size = New System.Drawing.Size(14, 13)
        Me.lbl_A.TabIndex = 2
        Me.lbl_A.Text = "A :"
        '
        'pan_OUVERTURE_De
        '
        Me.pan_OUVERTURE_De.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_OUVERTURE_De.Controls.Add(Me.Be_De)
        Me.pan_OUVERTURE_De.Controls.Add(Me.lbl_De)
        Me.pan_OUVERTURE_De.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_OUVERTURE_De.Location = New System.Drawing.Point(0, 24)
        Me.pan_OUVERTURE_De.Name = "pan_OUVERTURE_De"
        Me.pan_OUVERTURE_De.Size = New System.Drawing.Size(471, 24)
        Me.pan_OUVERTURE_De.TabIndex = 23
        '
        'Be_De
        '
        Me.Be_De.EditValue = ""
        Me.Be_De.Location = New System.Drawing.Point(57, 3)
        Me.Be_De.Name = "Be_De"
        Me.Be_De.Properties.AllowFocused = False
        Me.Be_De.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Be_De.Properties.Appearance.Options.UseBackColor = True
        Me.Be_De.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        ToolTipTitleItem3.Text = "Afficher tous les messages de l'expéditeur"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Affiche tous les messages reçu de cet expéditeur."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.Be_De.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.mail_information_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, SuperToolTip3, True)})
        Me.Be_De.Properties.ReadOnly = True
        Me.Be_De.Size = New System.Drawing.Size(403, 20)
        Me.Be_De.TabIndex = 6
        '
        'lbl_De
        '
        Me.lbl_De.Location = New System.Drawing.Point(9, 5)
        Me.lbl_De.Name = "lbl_De"
        Me.lbl_De.Size = New System.Drawing.Size(20, 13)
        Me.lbl_De.TabIndex = 1
        Me.lbl_De.Text = "De :"
        '
        'pan_OUVERTURE_Date
        '
        Me.pan_OUVERTURE_Date.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_OUVERTURE_Date.Controls.Add(Me.lblTitreDate)
        Me.pan_OUVERTURE_Date.Controls.Add(Me.lblDate)
        Me.pan_OUVERTURE_Date.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_OUVERTURE_Date.Location = New System.Drawing.Point(0, 0)
        Me.pan_OUVERTURE_Date.Name = "pan_OUVERTURE_Date"
        Me.pan_OUVERTURE_Date.Size = New System.Drawing.Size(471, 24)
        Me.pan_OUVERTURE_Date.TabIndex = 24
        '
        'lblTitreDate
        '
        Me.lblTitreDate.Location = New System.Drawing.Point(9, 5)
        Me.lblTitreDate.Name = "lblTitreDate"
        Me.lblTitreDate.Size = New System.Drawing.Size(30, 13)
        Me.lblTitreDate.TabIndex = 0
        Me.lblTitreDate.Text = "Date :"
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(58, 6)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(0, 13)
        Me.lblDate.TabIndex = 3
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'PopupMenuPj
        '
        Me.PopupMenuPj.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btn_PJ_Ouvrir), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_PJ_EnregistrerSous), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_PJ_Copier, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btn_PJ_Selectiontout, True)})
        Me.PopupMenuPj.Manager = Me.BarManager
        Me.PopupMenuPj.Name = "PopupMenuPj"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.pan_AffaireContact)
        Me.LayoutControl1.Controls.Add(Me.pan_Destinataires)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 44)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(762, 124)
        Me.LayoutControl1.TabIndex = 17
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(762, 124)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.pan_Destinataires
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(475, 124)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.pan_AffaireContact
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(475, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(287, 124)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'chk_Message
        '
        Me.chk_Message.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.chk_Message.Image = My.Resources.Resources.mail_16
        Me.chk_Message.Location = New System.Drawing.Point(5, 3)
        Me.chk_Message.Name = "chk_Message"
        Me.chk_Message.Size = New System.Drawing.Size(75, 23)
        Me.chk_Message.TabIndex = 22
        Me.chk_Message.Text = "Message"
        '
        'pan_PJs
        '
        Me.pan_PJs.Controls.Add(Me.ListViewExPj)
        Me.pan_PJs.Controls.Add(Me.Pan_Message)
        Me.pan_PJs.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_PJs.Location = New System.Drawing.Point(0, 239)
        Me.pan_PJs.Name = "pan_PJs"
        Me.pan_PJs.Size = New System.Drawing.Size(762, 35)
        Me.pan_PJs.TabIndex = 22
        '
        'Pan_Message
        '
        Me.Pan_Message.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Pan_Message.Controls.Add(Me.chk_Message)
        Me.Pan_Message.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pan_Message.Location = New System.Drawing.Point(2, 2)
        Me.Pan_Message.Name = "Pan_Message"
        Me.Pan_Message.Size = New System.Drawing.Size(84, 31)
        Me.Pan_Message.TabIndex = 23
        '
        'Apercu_Fichier
        '
        Me.Apercu_Fichier.Appearance.BackColor = System.Drawing.Color.White
        Me.Apercu_Fichier.Appearance.Options.UseBackColor = True
        Me.Apercu_Fichier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Apercu_Fichier.ForcerApercu = False
        Me.Apercu_Fichier.Location = New System.Drawing.Point(2, 24)
        Me.Apercu_Fichier.Messages = Nothing
        Me.Apercu_Fichier.Name = "Apercu_Fichier"
        Me.Apercu_Fichier.Size = New System.Drawing.Size(758, 218)
        Me.Apercu_Fichier.TabIndex = 27
        Me.Apercu_Fichier.Visible = False
        '
        'lbl_DateReponse
        '
        Me.lbl_DateReponse.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DateReponse.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lbl_DateReponse.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbl_DateReponse.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_DateReponse.Location = New System.Drawing.Point(0, 219)
        Me.lbl_DateReponse.Name = "lbl_DateReponse"
        Me.lbl_DateReponse.Padding = New System.Windows.Forms.Padding(12, 0, 0, 0)
        Me.lbl_DateReponse.Size = New System.Drawing.Size(762, 20)
        Me.lbl_DateReponse.TabIndex = 32
        Me.lbl_DateReponse.Text = "Vous avez @[Etat] le @[Date]"
        Me.lbl_DateReponse.Visible = False
        '
        'pan_Calendrier
        '
        Me.pan_Calendrier.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_Calendrier.Controls.Add(Me.PanelControl3)
        Me.pan_Calendrier.Controls.Add(Me.PanelControl2)
        Me.pan_Calendrier.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Calendrier.Location = New System.Drawing.Point(0, 171)
        Me.pan_Calendrier.Name = "pan_Calendrier"
        Me.pan_Calendrier.Size = New System.Drawing.Size(762, 48)
        Me.pan_Calendrier.TabIndex = 37
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.lbl_Calendrier_Emplacement_Valeur)
        Me.PanelControl3.Controls.Add(Me.lbl_Calendrier_Emplacement_Titre)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 24)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(762, 24)
        Me.PanelControl3.TabIndex = 27
        '
        'lbl_Calendrier_Emplacement_Valeur
        '
        Me.lbl_Calendrier_Emplacement_Valeur.Location = New System.Drawing.Point(60, 5)
        Me.lbl_Calendrier_Emplacement_Valeur.Name = "lbl_Calendrier_Emplacement_Valeur"
        Me.lbl_Calendrier_Emplacement_Valeur.Size = New System.Drawing.Size(0, 13)
        Me.lbl_Calendrier_Emplacement_Valeur.TabIndex = 7
        '
        'lbl_Calendrier_Emplacement_Titre
        '
        Me.lbl_Calendrier_Emplacement_Titre.Location = New System.Drawing.Point(9, 5)
        Me.lbl_Calendrier_Emplacement_Titre.Name = "lbl_Calendrier_Emplacement_Titre"
        Me.lbl_Calendrier_Emplacement_Titre.Size = New System.Drawing.Size(26, 13)
        Me.lbl_Calendrier_Emplacement_Titre.TabIndex = 6
        Me.lbl_Calendrier_Emplacement_Titre.Text = "Lieu :"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.lbl_Calendrier_Date_Valeur)
        Me.PanelControl2.Controls.Add(Me.lbl_Calendrier_Date_Titre)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(762, 24)
        Me.PanelControl2.TabIndex = 26
        '
        'lbl_Calendrier_Date_Valeur
        '
        Me.lbl_Calendrier_Date_Valeur.Location = New System.Drawing.Point(60, 5)
        Me.lbl_Calendrier_Date_Valeur.Name = "lbl_Calendrier_Date_Valeur"
        Me.lbl_Calendrier_Date_Valeur.Size = New System.Drawing.Size(0, 13)
        Me.lbl_Calendrier_Date_Valeur.TabIndex = 3
        '
        'lbl_Calendrier_Date_Titre
        '
        Me.lbl_Calendrier_Date_Titre.Location = New System.Drawing.Point(9, 5)
        Me.lbl_Calendrier_Date_Titre.Name = "lbl_Calendrier_Date_Titre"
        Me.lbl_Calendrier_Date_Titre.Size = New System.Drawing.Size(30, 13)
        Me.lbl_Calendrier_Date_Titre.TabIndex = 2
        Me.lbl_Calendrier_Date_Titre.Text = "Date :"
        '
        'lbl_Calendrier
        '
        Me.lbl_Calendrier.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_Calendrier.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lbl_Calendrier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Calendrier.Location = New System.Drawing.Point(0, 24)
        Me.lbl_Calendrier.Name = "lbl_Calendrier"
        Me.lbl_Calendrier.Padding = New System.Windows.Forms.Padding(12, 0, 0, 0)
        Me.lbl_Calendrier.Size = New System.Drawing.Size(762, 20)
        Me.lbl_Calendrier.TabIndex = 42
        Me.lbl_Calendrier.Text = "Oui je participerai peut-être"
        Me.lbl_Calendrier.Visible = False
        '
        'pan_Contenu
        '
        Me.pan_Contenu.Controls.Add(Me.RichEditControl_Message)
        Me.pan_Contenu.Controls.Add(Me.Apercu_Fichier)
        Me.pan_Contenu.Controls.Add(Me.btn_AfficherImages)
        Me.pan_Contenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_Contenu.Location = New System.Drawing.Point(0, 274)
        Me.pan_Contenu.Name = "pan_Contenu"
        Me.pan_Contenu.Size = New System.Drawing.Size(762, 244)
        Me.pan_Contenu.TabIndex = 47
        '
        'Apercu_Message
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pan_Contenu)
        Me.Controls.Add(Me.pan_PJs)
        Me.Controls.Add(Me.lbl_DateReponse)
        Me.Controls.Add(Me.pan_Calendrier)
        Me.Controls.Add(Me.lcTitle)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.lbl_Calendrier)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "Apercu_Message"
        Me.Size = New System.Drawing.Size(762, 518)
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_AffaireContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_AffaireContact.ResumeLayout(False)
        Me.pan_AffaireContact.PerformLayout()
        CType(Me.bte_Affaire.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bte_Contact.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_Destinataires, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Destinataires.ResumeLayout(False)
        CType(Me.pan_OUVERTURE_Cci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_OUVERTURE_Cci.ResumeLayout(False)
        Me.pan_OUVERTURE_Cci.PerformLayout()
        CType(Me.MemoEdit_Cci.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_OUVERTURE_Cc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_OUVERTURE_Cc.ResumeLayout(False)
        Me.pan_OUVERTURE_Cc.PerformLayout()
        CType(Me.MemoEdit_Cc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_OUVERTURE_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_OUVERTURE_A.ResumeLayout(False)
        Me.pan_OUVERTURE_A.PerformLayout()
        CType(Me.MemoEdit_A.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_OUVERTURE_De, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_OUVERTURE_De.ResumeLayout(False)
        Me.pan_OUVERTURE_De.PerformLayout()
        CType(Me.Be_De.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_OUVERTURE_Date, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_OUVERTURE_Date.ResumeLayout(False)
        Me.pan_OUVERTURE_Date.PerformLayout()
        CType(Me.PopupMenuPj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_PJs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_PJs.ResumeLayout(False)
        CType(Me.Pan_Message, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Message.ResumeLayout(False)
        CType(Me.pan_Calendrier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Calendrier.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.pan_Contenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Contenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
