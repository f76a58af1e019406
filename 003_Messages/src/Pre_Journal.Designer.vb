<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pre_Journal
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Contrôle remplaçant la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur de composants
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de composants
    'Elle peut être modifiée à l'aide du Concepteur de composants.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pre_Journal))
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.GridLookUp_Interlocuteur = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit_Interlocuteur = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_INTERLOC_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_INTERLOC_IdContact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_INTERLOC_Libelle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_INTERLOC_Mail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cbo_Utilisateurs = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Date_Mail = New DevExpress.XtraEditors.DateEdit()
        Me.txt_Objet_Mail = New DevExpress.XtraEditors.TextEdit()
        Me.crumbar_ExplorateurDossier = New DevComponents.DotNetBar.CrumbBar()
        Me.chk_Export_PJ = New DevExpress.XtraEditors.CheckEdit()
        Me.popup_NouveauDossier = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.btn_Valider_CreerDossier = New DevExpress.XtraEditors.SimpleButton()
        Me.txt_NouveauDossier = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_New_Dossier = New DevExpress.XtraEditors.LabelControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.cbo_Format_Mail = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.ImageCollection_Format = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lbl_Titre_Mail = New DevExpress.XtraEditors.LabelControl()
        Me.icbe_Etat = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.ImageCollection_Etat = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridLookUp_Contact = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.Repository_Picture_Contact = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.GridLookUpEdit_Contact = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Image = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Contact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_IdContact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btn_CreerDossier = New DevExpress.XtraEditors.SimpleButton()
        Me.GridLookUp_Affaire = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit_Affaire = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_AFFAIRE_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_AFFAIRE_Code_Nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_AFFAIRE_CodeAffaire = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_AFFAIRE_NomAffaire = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControlGroup_Principal = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup_Qui_Quoi = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup_Classement = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lbl_Classement_Mail = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlGroup_ = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.GridLookUp_Interlocuteur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit_Interlocuteur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbo_Utilisateurs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Date_Mail.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Date_Mail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Objet_Mail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_Export_PJ.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popup_NouveauDossier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popup_NouveauDossier.SuspendLayout()
        CType(Me.txt_NouveauDossier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbo_Format_Mail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection_Format, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icbe_Etat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection_Etat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUp_Contact.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_Picture_Contact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit_Contact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUp_Affaire.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit_Affaire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup_Principal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup_Qui_Quoi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup_Classement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl_Classement_Mail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.popup_NouveauDossier)
        Me.LayoutControl1.Controls.Add(Me.GridLookUp_Interlocuteur)
        Me.LayoutControl1.Controls.Add(Me.cbo_Utilisateurs)
        Me.LayoutControl1.Controls.Add(Me.Date_Mail)
        Me.LayoutControl1.Controls.Add(Me.txt_Objet_Mail)
        Me.LayoutControl1.Controls.Add(Me.crumbar_ExplorateurDossier)
        Me.LayoutControl1.Controls.Add(Me.chk_Export_PJ)
        Me.LayoutControl1.Controls.Add(Me.cbo_Format_Mail)
        Me.LayoutControl1.Controls.Add(Me.lbl_Titre_Mail)
        Me.LayoutControl1.Controls.Add(Me.icbe_Etat)
        Me.LayoutControl1.Controls.Add(Me.GridLookUp_Contact)
        Me.LayoutControl1.Controls.Add(Me.btn_CreerDossier)
        Me.LayoutControl1.Controls.Add(Me.GridLookUp_Affaire)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(2840, 154, 404, 606)
        Me.LayoutControl1.Root = Me.LayoutControlGroup_Principal
        Me.LayoutControl1.Size = New System.Drawing.Size(731, 227)
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'GridLookUp_Interlocuteur
        '
        Me.GridLookUp_Interlocuteur.Location = New System.Drawing.Point(537, 92)
        Me.GridLookUp_Interlocuteur.Name = "GridLookUp_Interlocuteur"
        Me.GridLookUp_Interlocuteur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "ALL", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "Delete", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Vider la zone de choix de l'interlocuteur", Nothing, SuperToolTip1, True)})
        Me.GridLookUp_Interlocuteur.Properties.NullText = "(Aucun interlocuteur)"
        Me.GridLookUp_Interlocuteur.Properties.View = Me.GridLookUpEdit_Interlocuteur
        Me.GridLookUp_Interlocuteur.Size = New System.Drawing.Size(190, 20)
        Me.GridLookUp_Interlocuteur.StyleController = Me.LayoutControl1
        Me.GridLookUp_Interlocuteur.TabIndex = 28
        '
        'GridLookUpEdit_Interlocuteur
        '
        Me.GridLookUpEdit_Interlocuteur.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridLookUpEdit_Interlocuteur.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridLookUpEdit_Interlocuteur.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridLookUpEdit_Interlocuteur.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridLookUpEdit_Interlocuteur.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridLookUpEdit_Interlocuteur.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_INTERLOC_Id, Me.col_INTERLOC_IdContact, Me.col_INTERLOC_Libelle, Me.col_INTERLOC_Mail})
        Me.GridLookUpEdit_Interlocuteur.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit_Interlocuteur.Name = "GridLookUpEdit_Interlocuteur"
        Me.GridLookUpEdit_Interlocuteur.OptionsCustomization.AllowColumnMoving = False
        Me.GridLookUpEdit_Interlocuteur.OptionsCustomization.AllowFilter = False
        Me.GridLookUpEdit_Interlocuteur.OptionsCustomization.AllowGroup = False
        Me.GridLookUpEdit_Interlocuteur.OptionsMenu.EnableColumnMenu = False
        Me.GridLookUpEdit_Interlocuteur.OptionsMenu.EnableFooterMenu = False
        Me.GridLookUpEdit_Interlocuteur.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridLookUpEdit_Interlocuteur.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit_Interlocuteur.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit_Interlocuteur.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridLookUpEdit_Interlocuteur.OptionsView.ShowGroupPanel = False
        '
        'col_INTERLOC_Id
        '
        Me.col_INTERLOC_Id.FieldName = "IdInterlocuteur"
        Me.col_INTERLOC_Id.Name = "col_INTERLOC_Id"
        Me.col_INTERLOC_Id.OptionsColumn.ShowInCustomizationForm = False
        '
        'col_INTERLOC_IdContact
        '
        Me.col_INTERLOC_IdContact.FieldName = "IdContact"
        Me.col_INTERLOC_IdContact.Name = "col_INTERLOC_IdContact"
        Me.col_INTERLOC_IdContact.OptionsColumn.ShowInCustomizationForm = False
        '
        'col_INTERLOC_Libelle
        '
        Me.col_INTERLOC_Libelle.Caption = "Libellé"
        Me.col_INTERLOC_Libelle.FieldName = "Libelle"
        Me.col_INTERLOC_Libelle.Name = "col_INTERLOC_Libelle"
        Me.col_INTERLOC_Libelle.Visible = True
        Me.col_INTERLOC_Libelle.VisibleIndex = 0
        '
        'col_INTERLOC_Mail
        '
        Me.col_INTERLOC_Mail.Caption = "Mail"
        Me.col_INTERLOC_Mail.FieldName = "Mail"
        Me.col_INTERLOC_Mail.Name = "col_INTERLOC_Mail"
        Me.col_INTERLOC_Mail.Visible = True
        Me.col_INTERLOC_Mail.VisibleIndex = 1
        '
        'cbo_Utilisateurs
        '
        Me.cbo_Utilisateurs.Location = New System.Drawing.Point(109, 41)
        Me.cbo_Utilisateurs.Name = "cbo_Utilisateurs"
        ToolTipItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipItem1.Appearance.Options.UseImage = True
        ToolTipItem1.Image = CType(resources.GetObject("ToolTipItem1.Image"), System.Drawing.Image)
        ToolTipItem1.Text = "Se positionne sur l'utillisateur en cours"
        SuperToolTip2.Items.Add(ToolTipItem1)
        Me.cbo_Utilisateurs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "User", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.user_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, SuperToolTip2, True)})
        Me.cbo_Utilisateurs.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbo_Utilisateurs.Size = New System.Drawing.Size(216, 22)
        Me.cbo_Utilisateurs.StyleController = Me.LayoutControl1
        Me.cbo_Utilisateurs.TabIndex = 27
        '
        'Date_Mail
        '
        Me.Date_Mail.EditValue = Nothing
        Me.Date_Mail.Location = New System.Drawing.Point(405, 41)
        Me.Date_Mail.Name = "Date_Mail"
        Me.Date_Mail.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.Date_Mail.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Date_Mail.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Date_Mail.Properties.DisplayFormat.FormatString = "g"
        Me.Date_Mail.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Date_Mail.Properties.EditFormat.FormatString = "g"
        Me.Date_Mail.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Date_Mail.Properties.Mask.EditMask = "g"
        Me.Date_Mail.Size = New System.Drawing.Size(150, 20)
        Me.Date_Mail.StyleController = Me.LayoutControl1
        Me.Date_Mail.TabIndex = 20
        '
        'txt_Objet_Mail
        '
        Me.txt_Objet_Mail.Location = New System.Drawing.Point(109, 68)
        Me.txt_Objet_Mail.Name = "txt_Objet_Mail"
        Me.txt_Objet_Mail.Size = New System.Drawing.Size(618, 20)
        Me.txt_Objet_Mail.StyleController = Me.LayoutControl1
        Me.txt_Objet_Mail.TabIndex = 10
        '
        'crumbar_ExplorateurDossier
        '
        Me.crumbar_ExplorateurDossier.BackColor = System.Drawing.Color.White
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderBottomWidth = 1
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderColor2 = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderLeftWidth = 1
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderRightWidth = 1
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.crumbar_ExplorateurDossier.BackgroundStyle.BorderTopWidth = 1
        Me.crumbar_ExplorateurDossier.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.crumbar_ExplorateurDossier.ContainerControlProcessDialogKey = True
        Me.crumbar_ExplorateurDossier.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.crumbar_ExplorateurDossier.Location = New System.Drawing.Point(142, 191)
        Me.crumbar_ExplorateurDossier.Name = "crumbar_ExplorateurDossier"
        Me.crumbar_ExplorateurDossier.Size = New System.Drawing.Size(537, 32)
        Me.crumbar_ExplorateurDossier.TabIndex = 19
        '
        'chk_Export_PJ
        '
        Me.chk_Export_PJ.Location = New System.Drawing.Point(346, 169)
        Me.chk_Export_PJ.Name = "chk_Export_PJ"
        Me.chk_Export_PJ.Properties.Appearance.Font = New System.Drawing.Font("Calibri Light", 9.0!)
        Me.chk_Export_PJ.Properties.Appearance.Options.UseFont = True
        Me.chk_Export_PJ.Properties.Caption = "Exporter également les pièces jointes dans le même dossier que le mail"
        Me.chk_Export_PJ.Size = New System.Drawing.Size(383, 19)
        Me.chk_Export_PJ.StyleController = Me.LayoutControl1
        Me.chk_Export_PJ.TabIndex = 26
        '
        'popup_NouveauDossier
        '
        Me.popup_NouveauDossier.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popup_NouveauDossier.Controls.Add(Me.btn_Valider_CreerDossier)
        Me.popup_NouveauDossier.Controls.Add(Me.txt_NouveauDossier)
        Me.popup_NouveauDossier.Controls.Add(Me.lbl_New_Dossier)
        Me.popup_NouveauDossier.Location = New System.Drawing.Point(211, 131)
        Me.popup_NouveauDossier.Manager = Me.BarManager1
        Me.popup_NouveauDossier.Name = "popup_NouveauDossier"
        Me.popup_NouveauDossier.Size = New System.Drawing.Size(311, 85)
        Me.popup_NouveauDossier.TabIndex = 30
        Me.popup_NouveauDossier.Visible = False
        '
        'btn_Valider_CreerDossier
        '
        Me.btn_Valider_CreerDossier.Image = My.Resources.Resources.folder_open_new_16
        Me.btn_Valider_CreerDossier.Location = New System.Drawing.Point(233, 59)
        Me.btn_Valider_CreerDossier.Name = "btn_Valider_CreerDossier"
        Me.btn_Valider_CreerDossier.Size = New System.Drawing.Size(75, 23)
        Me.btn_Valider_CreerDossier.TabIndex = 2
        Me.btn_Valider_CreerDossier.Text = "Créer"
        '
        'txt_NouveauDossier
        '
        Me.txt_NouveauDossier.Location = New System.Drawing.Point(3, 36)
        Me.txt_NouveauDossier.Name = "txt_NouveauDossier"
        Me.txt_NouveauDossier.Size = New System.Drawing.Size(305, 20)
        Me.txt_NouveauDossier.TabIndex = 1
        '
        'lbl_New_Dossier
        '
        Me.lbl_New_Dossier.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_New_Dossier.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_New_Dossier.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_New_Dossier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_New_Dossier.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_New_Dossier.LineVisible = True
        Me.lbl_New_Dossier.Location = New System.Drawing.Point(0, 0)
        Me.lbl_New_Dossier.Name = "lbl_New_Dossier"
        Me.lbl_New_Dossier.Size = New System.Drawing.Size(311, 34)
        Me.lbl_New_Dossier.TabIndex = 0
        Me.lbl_New_Dossier.Text = "Créer un nouveau dossier"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.MaxItemId = 0
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(731, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 227)
        Me.barDockControlBottom.Size = New System.Drawing.Size(731, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 227)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(731, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 227)
        '
        'cbo_Format_Mail
        '
        Me.cbo_Format_Mail.Location = New System.Drawing.Point(144, 165)
        Me.cbo_Format_Mail.Name = "cbo_Format_Mail"
        Me.cbo_Format_Mail.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbo_Format_Mail.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("<Ne pas exporter>", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("MAILX", CType(1, Short), 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("PDF", CType(2, Short), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("HTML", CType(3, Short), 2)})
        Me.cbo_Format_Mail.Properties.LargeImages = Me.ImageCollection_Format
        Me.cbo_Format_Mail.Size = New System.Drawing.Size(198, 20)
        Me.cbo_Format_Mail.StyleController = Me.LayoutControl1
        Me.cbo_Format_Mail.TabIndex = 24
        '
        'ImageCollection_Format
        '
        Me.ImageCollection_Format.ImageStream = CType(resources.GetObject("ImageCollection_Format.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection_Format.InsertGalleryImage("mail_16x16.png", "office2013/mail/mail_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("office2013/mail/mail_16x16.png"), 0)
        Me.ImageCollection_Format.Images.SetKeyName(0, "mail_16x16.png")
        Me.ImageCollection_Format.InsertGalleryImage("viewonweb_16x16.png", "office2013/miscellaneous/viewonweb_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("office2013/miscellaneous/viewonweb_16x16.png"), 1)
        Me.ImageCollection_Format.Images.SetKeyName(1, "viewonweb_16x16.png")
        Me.ImageCollection_Format.InsertGalleryImage("sendpdf_16x16.png", "office2013/mail/sendpdf_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("office2013/mail/sendpdf_16x16.png"), 2)
        Me.ImageCollection_Format.Images.SetKeyName(2, "sendpdf_16x16.png")
        '
        'lbl_Titre_Mail
        '
        Me.lbl_Titre_Mail.Appearance.Font = New System.Drawing.Font("Calibri Light", 13.0!)
        Me.lbl_Titre_Mail.Appearance.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lbl_Titre_Mail.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Titre_Mail.Location = New System.Drawing.Point(4, 4)
        Me.lbl_Titre_Mail.Name = "lbl_Titre_Mail"
        Me.lbl_Titre_Mail.Size = New System.Drawing.Size(164, 30)
        Me.lbl_Titre_Mail.StyleController = Me.LayoutControl1
        Me.lbl_Titre_Mail.TabIndex = 7
        Me.lbl_Titre_Mail.Text = "Informations sur le mail"
        '
        'icbe_Etat
        '
        Me.icbe_Etat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.icbe_Etat.EditValue = 0
        Me.icbe_Etat.Location = New System.Drawing.Point(586, 38)
        Me.icbe_Etat.Name = "icbe_Etat"
        Me.icbe_Etat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.icbe_Etat.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("A faire", 2, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("En cours", 3, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Réglé", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Attention", 1, 3)})
        Me.icbe_Etat.Properties.LargeImages = Me.ImageCollection_Etat
        Me.icbe_Etat.Size = New System.Drawing.Size(141, 26)
        Me.icbe_Etat.StyleController = Me.LayoutControl1
        Me.icbe_Etat.TabIndex = 11
        '
        'ImageCollection_Etat
        '
        Me.ImageCollection_Etat.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection_Etat.ImageStream = CType(resources.GetObject("ImageCollection_Etat.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection_Etat.Images.SetKeyName(0, "check_24.png")
        Me.ImageCollection_Etat.Images.SetKeyName(1, "recycle_24.png")
        Me.ImageCollection_Etat.Images.SetKeyName(2, "sign_stop_24.png")
        Me.ImageCollection_Etat.Images.SetKeyName(3, "sign_warning_24.png")
        '
        'GridLookUp_Contact
        '
        Me.GridLookUp_Contact.EditValue = ""
        Me.GridLookUp_Contact.Location = New System.Drawing.Point(109, 92)
        Me.GridLookUp_Contact.Name = "GridLookUp_Contact"
        Me.GridLookUp_Contact.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "RECENT", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.funnel_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "Lister les contacts récents", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "ALL", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "DELETE", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "Vider la zone de choix du contact", Nothing, Nothing, True)})
        Me.GridLookUp_Contact.Properties.NullText = "(Aucun contact)"
        Me.GridLookUp_Contact.Properties.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repository_Picture_Contact})
        Me.GridLookUp_Contact.Properties.View = Me.GridLookUpEdit_Contact
        Me.GridLookUp_Contact.Size = New System.Drawing.Size(356, 22)
        Me.GridLookUp_Contact.StyleController = Me.LayoutControl1
        Me.GridLookUp_Contact.TabIndex = 5
        '
        'Repository_Picture_Contact
        '
        Me.Repository_Picture_Contact.AllowDisposeImage = True
        Me.Repository_Picture_Contact.AllowFocused = False
        Me.Repository_Picture_Contact.Name = "Repository_Picture_Contact"
        Me.Repository_Picture_Contact.NullText = " "
        Me.Repository_Picture_Contact.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.Repository_Picture_Contact.Tag = ""
        '
        'GridLookUpEdit_Contact
        '
        Me.GridLookUpEdit_Contact.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridLookUpEdit_Contact.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridLookUpEdit_Contact.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridLookUpEdit_Contact.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridLookUpEdit_Contact.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridLookUpEdit_Contact.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Image, Me.col_Contact, Me.col_IdContact})
        Me.GridLookUpEdit_Contact.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit_Contact.Name = "GridLookUpEdit_Contact"
        Me.GridLookUpEdit_Contact.OptionsCustomization.AllowColumnMoving = False
        Me.GridLookUpEdit_Contact.OptionsCustomization.AllowFilter = False
        Me.GridLookUpEdit_Contact.OptionsCustomization.AllowGroup = False
        Me.GridLookUpEdit_Contact.OptionsMenu.EnableColumnMenu = False
        Me.GridLookUpEdit_Contact.OptionsMenu.EnableFooterMenu = False
        Me.GridLookUpEdit_Contact.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridLookUpEdit_Contact.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit_Contact.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit_Contact.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridLookUpEdit_Contact.OptionsView.ShowGroupPanel = False
        '
        'col_Image
        '
        Me.col_Image.Caption = " "
        Me.col_Image.ColumnEdit = Me.Repository_Picture_Contact
        Me.col_Image.FieldName = "Image"
        Me.col_Image.Name = "col_Image"
        Me.col_Image.OptionsColumn.AllowEdit = False
        Me.col_Image.OptionsColumn.AllowFocus = False
        Me.col_Image.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_Image.OptionsColumn.AllowIncrementalSearch = False
        Me.col_Image.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_Image.OptionsColumn.AllowMove = False
        Me.col_Image.OptionsColumn.AllowShowHide = False
        Me.col_Image.OptionsColumn.AllowSize = False
        Me.col_Image.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_Image.OptionsColumn.ShowCaption = False
        Me.col_Image.OptionsColumn.ShowInCustomizationForm = False
        Me.col_Image.OptionsColumn.ShowInExpressionEditor = False
        Me.col_Image.OptionsColumn.TabStop = False
        Me.col_Image.Visible = True
        Me.col_Image.VisibleIndex = 0
        Me.col_Image.Width = 55
        '
        'col_Contact
        '
        Me.col_Contact.Caption = "Contact"
        Me.col_Contact.FieldName = "Affiche_Comme"
        Me.col_Contact.Name = "col_Contact"
        Me.col_Contact.Visible = True
        Me.col_Contact.VisibleIndex = 1
        Me.col_Contact.Width = 354
        '
        'col_IdContact
        '
        Me.col_IdContact.Caption = "Id"
        Me.col_IdContact.FieldName = "IdContact"
        Me.col_IdContact.Name = "col_IdContact"
        Me.col_IdContact.OptionsColumn.ShowCaption = False
        Me.col_IdContact.OptionsColumn.ShowInCustomizationForm = False
        Me.col_IdContact.OptionsColumn.ShowInExpressionEditor = False
        '
        'btn_CreerDossier
        '
        Me.btn_CreerDossier.Image = My.Resources.Resources.folder_open_new_16
        Me.btn_CreerDossier.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btn_CreerDossier.Location = New System.Drawing.Point(683, 193)
        Me.btn_CreerDossier.Name = "btn_CreerDossier"
        Me.btn_CreerDossier.Size = New System.Drawing.Size(44, 22)
        Me.btn_CreerDossier.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Créer sous-dossier"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Permet de créer un nouveau sous-dossier dans le dossier en cours."
        SuperToolTip3.Items.Add(ToolTipTitleItem1)
        SuperToolTip3.Items.Add(ToolTipItem2)
        Me.btn_CreerDossier.SuperTip = SuperToolTip3
        Me.btn_CreerDossier.TabIndex = 21
        '
        'GridLookUp_Affaire
        '
        Me.GridLookUp_Affaire.Location = New System.Drawing.Point(109, 118)
        Me.GridLookUp_Affaire.Name = "GridLookUp_Affaire"
        Me.GridLookUp_Affaire.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "RECENT", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.funnel_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "Filtrer sur les dernières affaires modifiées", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "ALL", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "DELETE", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, "Vider la zone de choix de l'affaire", Nothing, Nothing, True)})
        Me.GridLookUp_Affaire.Properties.NullText = "(Aucune affaire)"
        Me.GridLookUp_Affaire.Properties.View = Me.GridLookUpEdit_Affaire
        Me.GridLookUp_Affaire.Size = New System.Drawing.Size(618, 22)
        Me.GridLookUp_Affaire.StyleController = Me.LayoutControl1
        Me.GridLookUp_Affaire.TabIndex = 8
        '
        'GridLookUpEdit_Affaire
        '
        Me.GridLookUpEdit_Affaire.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridLookUpEdit_Affaire.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridLookUpEdit_Affaire.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridLookUpEdit_Affaire.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridLookUpEdit_Affaire.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridLookUpEdit_Affaire.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_AFFAIRE_Id, Me.col_AFFAIRE_Code_Nom, Me.col_AFFAIRE_CodeAffaire, Me.col_AFFAIRE_NomAffaire})
        Me.GridLookUpEdit_Affaire.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit_Affaire.Name = "GridLookUpEdit_Affaire"
        Me.GridLookUpEdit_Affaire.OptionsCustomization.AllowColumnMoving = False
        Me.GridLookUpEdit_Affaire.OptionsCustomization.AllowFilter = False
        Me.GridLookUpEdit_Affaire.OptionsCustomization.AllowGroup = False
        Me.GridLookUpEdit_Affaire.OptionsMenu.EnableColumnMenu = False
        Me.GridLookUpEdit_Affaire.OptionsMenu.EnableFooterMenu = False
        Me.GridLookUpEdit_Affaire.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridLookUpEdit_Affaire.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit_Affaire.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit_Affaire.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridLookUpEdit_Affaire.OptionsView.ShowGroupPanel = False
        '
        'col_AFFAIRE_Id
        '
        Me.col_AFFAIRE_Id.FieldName = "IdAffaire"
        Me.col_AFFAIRE_Id.Name = "col_AFFAIRE_Id"
        Me.col_AFFAIRE_Id.OptionsColumn.ShowInCustomizationForm = False
        '
        'col_AFFAIRE_Code_Nom
        '
        Me.col_AFFAIRE_Code_Nom.Caption = "GridColumn1"
        Me.col_AFFAIRE_Code_Nom.FieldName = "col_AFFAIRE_Code_Nom"
        Me.col_AFFAIRE_Code_Nom.Name = "col_AFFAIRE_Code_Nom"
        Me.col_AFFAIRE_Code_Nom.OptionsColumn.ShowInCustomizationForm = False
        Me.col_AFFAIRE_Code_Nom.UnboundExpression = "CodeAffaire + ' - ' + NomAffaire"
        Me.col_AFFAIRE_Code_Nom.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'col_AFFAIRE_CodeAffaire
        '
        Me.col_AFFAIRE_CodeAffaire.Caption = "Code"
        Me.col_AFFAIRE_CodeAffaire.FieldName = "CodeAffaire"
        Me.col_AFFAIRE_CodeAffaire.Name = "col_AFFAIRE_CodeAffaire"
        Me.col_AFFAIRE_CodeAffaire.Visible = True
        Me.col_AFFAIRE_CodeAffaire.VisibleIndex = 0
        '
        'col_AFFAIRE_NomAffaire
        '
        Me.col_AFFAIRE_NomAffaire.Caption = "Nom"
        Me.col_AFFAIRE_NomAffaire.FieldName = "NomAffaire"
        Me.col_AFFAIRE_NomAffaire.Name = "col_AFFAIRE_NomAffaire"
        Me.col_AFFAIRE_NomAffaire.Visible = True
        Me.col_AFFAIRE_NomAffaire.VisibleIndex = 1
        '
        'LayoutControlGroup_Principal
        '
        Me.LayoutControlGroup_Principal.CustomizationFormText = "Mail"
        Me.LayoutControlGroup_Principal.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup_Principal.GroupBordersVisible = False
        Me.LayoutControlGroup_Principal.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlGroup_Qui_Quoi, Me.LayoutControlGroup_Classement, Me.LayoutControlGroup_})
        Me.LayoutControlGroup_Principal.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup_Principal.Name = "Root"
        Me.LayoutControlGroup_Principal.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup_Principal.Size = New System.Drawing.Size(731, 227)
        Me.LayoutControlGroup_Principal.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lbl_Titre_Mail
        Me.LayoutControlItem1.CustomizationFormText = "Informations sur le mail"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(168, 34)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(168, 34)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(727, 34)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "Informations sur le mail"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup_Qui_Quoi
        '
        Me.LayoutControlGroup_Qui_Quoi.CustomizationFormText = "Qui ? Quoi ?"
        Me.LayoutControlGroup_Qui_Quoi.GroupBordersVisible = False
        Me.LayoutControlGroup_Qui_Quoi.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6})
        Me.LayoutControlGroup_Qui_Quoi.Location = New System.Drawing.Point(0, 88)
        Me.LayoutControlGroup_Qui_Quoi.Name = "LayoutControlGroup_Qui_Quoi"
        Me.LayoutControlGroup_Qui_Quoi.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup_Qui_Quoi.Size = New System.Drawing.Size(727, 52)
        Me.LayoutControlGroup_Qui_Quoi.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup_Qui_Quoi.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri Light", 9.0!)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.GridLookUp_Contact
        Me.LayoutControlItem3.CustomizationFormText = "Contact concerné"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(465, 26)
        Me.LayoutControlItem3.Text = "Contact concerné"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(100, 0)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri Light", 9.0!)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.GridLookUp_Affaire
        Me.LayoutControlItem5.CustomizationFormText = "Affaire concernée"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(727, 26)
        Me.LayoutControlItem5.Text = "Affaire concernée"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(100, 14)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.GridLookUp_Interlocuteur
        Me.LayoutControlItem6.CustomizationFormText = "Interlocuteur"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(465, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(262, 26)
        Me.LayoutControlItem6.Text = "Interlocuteur"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(63, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlGroup_Classement
        '
        Me.LayoutControlGroup_Classement.AppearanceGroup.Font = New System.Drawing.Font("Calibri Light", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup_Classement.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup_Classement.CustomizationFormText = "Classement du mail"
        Me.LayoutControlGroup_Classement.GroupBordersVisible = False
        Me.LayoutControlGroup_Classement.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem2, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.lbl_Classement_Mail})
        Me.LayoutControlGroup_Classement.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlGroup_Classement.Name = "LayoutControlGroup_Classement"
        Me.LayoutControlGroup_Classement.OptionsItemText.AlignControlsWithHiddenText = True
        Me.LayoutControlGroup_Classement.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup_Classement.Size = New System.Drawing.Size(727, 83)
        Me.LayoutControlGroup_Classement.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup_Classement.Text = "Classement du mail"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri Light", 9.0!)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.BestFitWeight = 50
        Me.LayoutControlItem8.Control = Me.crumbar_ExplorateurDossier
        Me.LayoutControlItem8.CustomizationFormText = "Dans le dossier"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 47)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(679, 36)
        Me.LayoutControlItem8.Text = "Dans le dossier"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(133, 14)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri Light", 9.0!)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.cbo_Format_Mail
        Me.LayoutControlItem2.CustomizationFormText = "Exporter le mail au format "
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 19)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(344, 28)
        Me.LayoutControlItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem2.Text = "Exporter le mail au format "
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(133, 20)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btn_CreerDossier
        Me.LayoutControlItem11.ControlAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LayoutControlItem11.CustomizationFormText = "Créer dossier classement"
        Me.LayoutControlItem11.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LayoutControlItem11.Location = New System.Drawing.Point(679, 47)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(48, 36)
        Me.LayoutControlItem11.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 2, 0)
        Me.LayoutControlItem11.Text = "Créer dossier classement"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chk_Export_PJ
        Me.LayoutControlItem12.ControlAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.LayoutControlItem12.CustomizationFormText = "Exporter également les PJ"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(344, 19)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(383, 28)
        Me.LayoutControlItem12.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 8, 0)
        Me.LayoutControlItem12.Text = "Exporter également les PJ"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'lbl_Classement_Mail
        '
        Me.lbl_Classement_Mail.AllowHotTrack = False
        Me.lbl_Classement_Mail.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri Light", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Classement_Mail.AppearanceItemCaption.Options.UseFont = True
        Me.lbl_Classement_Mail.CustomizationFormText = "Classement du mail"
        Me.lbl_Classement_Mail.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Classement_Mail.Name = "lbl_Classement_Mail"
        Me.lbl_Classement_Mail.Size = New System.Drawing.Size(727, 19)
        Me.lbl_Classement_Mail.Text = "Classement du mail"
        Me.lbl_Classement_Mail.TextSize = New System.Drawing.Size(119, 15)
        '
        'LayoutControlGroup_
        '
        Me.LayoutControlGroup_.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup_.GroupBordersVisible = False
        Me.LayoutControlGroup_.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem4, Me.LayoutControlItem10, Me.LayoutControlItem13})
        Me.LayoutControlGroup_.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlGroup_.Name = "LayoutControlGroup_"
        Me.LayoutControlGroup_.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup_.Size = New System.Drawing.Size(727, 54)
        Me.LayoutControlGroup_.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup_.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri Light", 9.0!)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.txt_Objet_Mail
        Me.LayoutControlItem7.CustomizationFormText = "Objet"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 30)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(727, 24)
        Me.LayoutControlItem7.Text = "Objet"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(100, 14)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri Light", 9.0!)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.Date_Mail
        Me.LayoutControlItem4.CustomizationFormText = "Date et heure"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(325, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(230, 30)
        Me.LayoutControlItem4.Spacing = New DevExpress.XtraLayout.Utils.Padding(4, 0, 0, 0)
        Me.LayoutControlItem4.Text = "Date et heure"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(67, 14)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri Light", 9.0!)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.BestFitWeight = 0
        Me.LayoutControlItem10.Control = Me.icbe_Etat
        Me.LayoutControlItem10.CustomizationFormText = "Etat"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(555, 0)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(172, 30)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(172, 30)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "Etat"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(20, 14)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cbo_Utilisateurs
        Me.LayoutControlItem13.CustomizationFormText = "Effectué par"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(325, 30)
        Me.LayoutControlItem13.Text = "Effectué par"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(100, 20)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'Pre_Journal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.MinimumSize = New System.Drawing.Size(500, 227)
        Me.Name = "Pre_Journal"
        Me.Size = New System.Drawing.Size(731, 227)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.GridLookUp_Interlocuteur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit_Interlocuteur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbo_Utilisateurs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Date_Mail.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Date_Mail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Objet_Mail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_Export_PJ.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popup_NouveauDossier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popup_NouveauDossier.ResumeLayout(False)
        CType(Me.txt_NouveauDossier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbo_Format_Mail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection_Format, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icbe_Etat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection_Etat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUp_Contact.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_Picture_Contact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit_Contact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUp_Affaire.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit_Affaire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup_Principal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup_Qui_Quoi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup_Classement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl_Classement_Mail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents icbe_Etat As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents ImageCollection_Etat As DevExpress.Utils.ImageCollection
    Private WithEvents crumbar_ExplorateurDossier As DevComponents.DotNetBar.CrumbBar
    Private WithEvents ImageCollection_Format As DevExpress.Utils.ImageCollection
    Private WithEvents btn_CreerDossier As DevExpress.XtraEditors.SimpleButton
    Private WithEvents chk_Export_PJ As DevExpress.XtraEditors.CheckEdit
    Private WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Private WithEvents GridLookUp_Affaire As DevExpress.XtraEditors.GridLookUpEdit
    Private WithEvents GridLookUpEdit_Affaire As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents lbl_Titre_Mail As DevExpress.XtraEditors.LabelControl
    Private WithEvents GridLookUp_Contact As DevExpress.XtraEditors.GridLookUpEdit
    Private WithEvents GridLookUpEdit_Contact As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents LayoutControlGroup_Principal As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlGroup_Qui_Quoi As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents txt_Objet_Mail As DevExpress.XtraEditors.TextEdit
    Private WithEvents Date_Mail As DevExpress.XtraEditors.DateEdit
    Private WithEvents cbo_Format_Mail As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlGroup_Classement As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents cbo_Utilisateurs As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents GridLookUp_Interlocuteur As DevExpress.XtraEditors.GridLookUpEdit
    Private WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents col_Image As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Contact As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_IdContact As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_INTERLOC_Id As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_INTERLOC_IdContact As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_INTERLOC_Libelle As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_INTERLOC_Mail As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_AFFAIRE_Id As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_AFFAIRE_Code_Nom As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_AFFAIRE_CodeAffaire As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_AFFAIRE_NomAffaire As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents popup_NouveauDossier As DevExpress.XtraBars.PopupControlContainer
    Private WithEvents lbl_New_Dossier As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_NouveauDossier As DevExpress.XtraEditors.TextEdit
    Private WithEvents btn_Valider_CreerDossier As DevExpress.XtraEditors.SimpleButton
    Private WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Private WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents lbl_Classement_Mail As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents LayoutControlGroup_ As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Repository_Picture_Contact As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Private WithEvents GridLookUpEdit_Interlocuteur As DevExpress.XtraGrid.Views.Grid.GridView

End Class
