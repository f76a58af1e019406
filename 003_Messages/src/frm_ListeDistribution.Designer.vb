<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ListeDistribution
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ListeDistribution))
        Me.GridControl_Liste = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Liste = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Nom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Contacts = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Prive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemImage_TypeListe = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.Image_Liste = New DevExpress.Utils.ImageCollection(Me.components)
        Me.MonRibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btn_Enregistrer = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Fermer = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Supprimer_Liste = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Creer_Liste = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Modifier_Liste = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_SelectionnerMembres = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_AjouterNouveau = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_SupprimerMembres = New DevExpress.XtraBars.BarButtonItem()
        Me.chk_MasquerAfficher_Membres = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.Group_Actions = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Group_Membres = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Group_Afficher = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.GridControl_Membres = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Membres = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_NomContact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_MailContact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Type = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemImage_TypeMembre = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.SplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        CType(Me.GridControl_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImage_TypeListe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonRibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_Membres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_Membres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImage_TypeMembre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridControl_Liste
        '
        Me.GridControl_Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Liste.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_Liste.MainView = Me.GridView_Liste
        Me.GridControl_Liste.Name = "GridControl_Liste"
        Me.GridControl_Liste.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImage_TypeListe})
        Me.GridControl_Liste.Size = New System.Drawing.Size(765, 211)
        Me.GridControl_Liste.TabIndex = 0
        Me.GridControl_Liste.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Liste})
        '
        'GridView_Liste
        '
        Me.GridView_Liste.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Id, Me.col_Nom, Me.col_Contacts, Me.col_Prive})
        Me.GridView_Liste.GridControl = Me.GridControl_Liste
        Me.GridView_Liste.Images = Me.Image_Liste
        Me.GridView_Liste.Name = "GridView_Liste"
        Me.GridView_Liste.OptionsBehavior.Editable = False
        Me.GridView_Liste.OptionsCustomization.AllowColumnMoving = False
        Me.GridView_Liste.OptionsCustomization.AllowColumnResizing = False
        Me.GridView_Liste.OptionsCustomization.AllowGroup = False
        Me.GridView_Liste.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView_Liste.OptionsMenu.EnableColumnMenu = False
        Me.GridView_Liste.OptionsMenu.EnableFooterMenu = False
        Me.GridView_Liste.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView_Liste.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView_Liste.OptionsSelection.UseIndicatorForSelection = False
        Me.GridView_Liste.OptionsView.ShowAutoFilterRow = True
        Me.GridView_Liste.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView_Liste.OptionsView.ShowGroupPanel = False
        Me.GridView_Liste.OptionsView.ShowIndicator = False
        '
        'col_Id
        '
        Me.col_Id.Caption = "Id"
        Me.col_Id.FieldName = "Id"
        Me.col_Id.Name = "col_Id"
        Me.col_Id.OptionsColumn.AllowEdit = False
        Me.col_Id.OptionsColumn.AllowShowHide = False
        Me.col_Id.OptionsColumn.ReadOnly = True
        '
        'col_Nom
        '
        Me.col_Nom.Caption = "Liste"
        Me.col_Nom.FieldName = "Libelle"
        Me.col_Nom.Name = "col_Nom"
        Me.col_Nom.OptionsColumn.AllowEdit = False
        Me.col_Nom.OptionsColumn.AllowShowHide = False
        Me.col_Nom.OptionsColumn.ReadOnly = True
        Me.col_Nom.Visible = True
        Me.col_Nom.VisibleIndex = 1
        Me.col_Nom.Width = 505
        '
        'col_Contacts
        '
        Me.col_Contacts.Caption = "Contacts"
        Me.col_Contacts.Name = "col_Contacts"
        Me.col_Contacts.OptionsColumn.AllowEdit = False
        Me.col_Contacts.OptionsColumn.AllowShowHide = False
        Me.col_Contacts.OptionsColumn.ReadOnly = True
        Me.col_Contacts.Visible = True
        Me.col_Contacts.VisibleIndex = 2
        Me.col_Contacts.Width = 228
        '
        'col_Prive
        '
        Me.col_Prive.Caption = " "
        Me.col_Prive.ColumnEdit = Me.RepositoryItemImage_TypeListe
        Me.col_Prive.FieldName = "estPrive"
        Me.col_Prive.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_Prive.ImageIndex = 0
        Me.col_Prive.Name = "col_Prive"
        Me.col_Prive.OptionsColumn.AllowEdit = False
        Me.col_Prive.OptionsColumn.AllowMove = False
        Me.col_Prive.OptionsColumn.AllowShowHide = False
        Me.col_Prive.OptionsColumn.ReadOnly = True
        Me.col_Prive.Visible = True
        Me.col_Prive.VisibleIndex = 0
        Me.col_Prive.Width = 30
        '
        'RepositoryItemImage_TypeListe
        '
        Me.RepositoryItemImage_TypeListe.AutoHeight = False
        Me.RepositoryItemImage_TypeListe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImage_TypeListe.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RepositoryItemImage_TypeListe.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Privé", True, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Public", False, 2)})
        Me.RepositoryItemImage_TypeListe.LargeImages = Me.Image_Liste
        Me.RepositoryItemImage_TypeListe.Name = "RepositoryItemImage_TypeListe"
        '
        'Image_Liste
        '
        Me.Image_Liste.ImageStream = CType(resources.GetObject("Image_Liste.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Image_Liste.Images.SetKeyName(0, "document_empty_16.png")
        Me.Image_Liste.Images.SetKeyName(1, "lock_16.png")
        Me.Image_Liste.Images.SetKeyName(2, "businesspeople2_16.png")
        Me.Image_Liste.Images.SetKeyName(3, "businessperson_16.png")
        Me.Image_Liste.Images.SetKeyName(4, "groupe_diffusion_16.png")
        Me.Image_Liste.Images.SetKeyName(5, "user_16.png")
        '
        'MonRibbonControl
        '
        '
        'MonRibbonControl.ExpandCollapseItem
        '
        Me.MonRibbonControl.ExpandCollapseItem.Id = 0
        Me.MonRibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.MonRibbonControl.ExpandCollapseItem, Me.btn_Enregistrer, Me.btn_Fermer, Me.btn_Supprimer_Liste, Me.btn_Creer_Liste, Me.btn_Modifier_Liste, Me.btn_SelectionnerMembres, Me.btn_AjouterNouveau, Me.btn_SupprimerMembres, Me.chk_MasquerAfficher_Membres})
        Me.MonRibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.MonRibbonControl.MaxItemId = 11
        Me.MonRibbonControl.Name = "MonRibbonControl"
        Me.MonRibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.MonRibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.MonRibbonControl.Size = New System.Drawing.Size(765, 95)
        Me.MonRibbonControl.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
        '
        'btn_Enregistrer
        '
        Me.btn_Enregistrer.Caption = "Enregistrer"
        Me.btn_Enregistrer.Id = 1
        Me.btn_Enregistrer.LargeGlyph = My.Resources.Resources.save_32
        Me.btn_Enregistrer.Name = "btn_Enregistrer"
        '
        'btn_Fermer
        '
        Me.btn_Fermer.Caption = "Fermer"
        Me.btn_Fermer.Id = 2
        Me.btn_Fermer.LargeGlyph = My.Resources.Resources.door_exit_32
        Me.btn_Fermer.Name = "btn_Fermer"
        '
        'btn_Supprimer_Liste
        '
        Me.btn_Supprimer_Liste.Caption = "Supprimer"
        Me.btn_Supprimer_Liste.Glyph = My.Resources.Resources.delete_16
        Me.btn_Supprimer_Liste.Id = 3
        Me.btn_Supprimer_Liste.Name = "btn_Supprimer_Liste"
        '
        'btn_Creer_Liste
        '
        Me.btn_Creer_Liste.Caption = "Nouveau"
        Me.btn_Creer_Liste.Id = 4
        Me.btn_Creer_Liste.LargeGlyph = My.Resources.Resources.groupe_diffusion_32
        Me.btn_Creer_Liste.Name = "btn_Creer_Liste"
        '
        'btn_Modifier_Liste
        '
        Me.btn_Modifier_Liste.Caption = "Modifier"
        Me.btn_Modifier_Liste.Glyph = My.Resources.Resources.renommer_16
        Me.btn_Modifier_Liste.Id = 5
        Me.btn_Modifier_Liste.Name = "btn_Modifier_Liste"
        '
        'btn_SelectionnerMembres
        '
        Me.btn_SelectionnerMembres.Caption = "Sélectionner les membres"
        Me.btn_SelectionnerMembres.Id = 6
        Me.btn_SelectionnerMembres.LargeGlyph = My.Resources.Resources.selection_32
        Me.btn_SelectionnerMembres.Name = "btn_SelectionnerMembres"
        '
        'btn_AjouterNouveau
        '
        Me.btn_AjouterNouveau.Caption = "Ajouter nouveau"
        Me.btn_AjouterNouveau.Id = 7
        Me.btn_AjouterNouveau.LargeGlyph = My.Resources.Resources.businessperson_add_32
        Me.btn_AjouterNouveau.Name = "btn_AjouterNouveau"
        '
        'btn_SupprimerMembres
        '
        Me.btn_SupprimerMembres.Caption = "Supprimer"
        Me.btn_SupprimerMembres.Id = 8
        Me.btn_SupprimerMembres.LargeGlyph = My.Resources.Resources.businessperson_delete_32
        Me.btn_SupprimerMembres.Name = "btn_SupprimerMembres"
        '
        'chk_MasquerAfficher_Membres
        '
        Me.chk_MasquerAfficher_Membres.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.chk_MasquerAfficher_Membres.Caption = "Membres"
        Me.chk_MasquerAfficher_Membres.Id = 10
        Me.chk_MasquerAfficher_Membres.LargeGlyph = My.Resources.Resources.businesspeople2_32
        Me.chk_MasquerAfficher_Membres.Name = "chk_MasquerAfficher_Membres"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.Group_Actions, Me.Group_Membres, Me.Group_Afficher})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Liste de distribution"
        '
        'Group_Actions
        '
        Me.Group_Actions.ItemLinks.Add(Me.btn_Enregistrer)
        Me.Group_Actions.ItemLinks.Add(Me.btn_Fermer)
        Me.Group_Actions.ItemLinks.Add(Me.btn_Creer_Liste, True)
        Me.Group_Actions.ItemLinks.Add(Me.btn_Modifier_Liste, True)
        Me.Group_Actions.ItemLinks.Add(Me.btn_Supprimer_Liste)
        Me.Group_Actions.Name = "Group_Actions"
        Me.Group_Actions.ShowCaptionButton = False
        Me.Group_Actions.Text = "Actions"
        '
        'Group_Membres
        '
        Me.Group_Membres.ItemLinks.Add(Me.btn_SelectionnerMembres)
        Me.Group_Membres.ItemLinks.Add(Me.btn_AjouterNouveau)
        Me.Group_Membres.ItemLinks.Add(Me.btn_SupprimerMembres)
        Me.Group_Membres.Name = "Group_Membres"
        Me.Group_Membres.ShowCaptionButton = False
        Me.Group_Membres.Text = "Membres"
        '
        'Group_Afficher
        '
        Me.Group_Afficher.ItemLinks.Add(Me.chk_MasquerAfficher_Membres)
        Me.Group_Afficher.Name = "Group_Afficher"
        Me.Group_Afficher.ShowCaptionButton = False
        Me.Group_Afficher.Text = "Afficher"
        '
        'GridControl_Membres
        '
        Me.GridControl_Membres.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Membres.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_Membres.MainView = Me.GridView_Membres
        Me.GridControl_Membres.Name = "GridControl_Membres"
        Me.GridControl_Membres.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImage_TypeMembre})
        Me.GridControl_Membres.Size = New System.Drawing.Size(765, 239)
        Me.GridControl_Membres.TabIndex = 2
        Me.GridControl_Membres.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Membres})
        '
        'GridView_Membres
        '
        Me.GridView_Membres.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_NomContact, Me.col_MailContact, Me.col_Type})
        Me.GridView_Membres.GridControl = Me.GridControl_Membres
        Me.GridView_Membres.Images = Me.Image_Liste
        Me.GridView_Membres.Name = "GridView_Membres"
        Me.GridView_Membres.OptionsBehavior.Editable = False
        Me.GridView_Membres.OptionsBehavior.ReadOnly = True
        Me.GridView_Membres.OptionsCustomization.AllowColumnMoving = False
        Me.GridView_Membres.OptionsCustomization.AllowGroup = False
        Me.GridView_Membres.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView_Membres.OptionsMenu.EnableColumnMenu = False
        Me.GridView_Membres.OptionsMenu.EnableFooterMenu = False
        Me.GridView_Membres.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView_Membres.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView_Membres.OptionsSelection.MultiSelect = True
        Me.GridView_Membres.OptionsView.ShowAutoFilterRow = True
        Me.GridView_Membres.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView_Membres.OptionsView.ShowGroupPanel = False
        Me.GridView_Membres.OptionsView.ShowIndicator = False
        '
        'col_NomContact
        '
        Me.col_NomContact.Caption = "Contact"
        Me.col_NomContact.FieldName = "Libelle"
        Me.col_NomContact.Name = "col_NomContact"
        Me.col_NomContact.Visible = True
        Me.col_NomContact.VisibleIndex = 1
        Me.col_NomContact.Width = 358
        '
        'col_MailContact
        '
        Me.col_MailContact.Caption = "Adresse de messagerie"
        Me.col_MailContact.FieldName = "Adresse"
        Me.col_MailContact.Name = "col_MailContact"
        Me.col_MailContact.Visible = True
        Me.col_MailContact.VisibleIndex = 2
        Me.col_MailContact.Width = 359
        '
        'col_Type
        '
        Me.col_Type.Caption = " "
        Me.col_Type.ColumnEdit = Me.RepositoryItemImage_TypeMembre
        Me.col_Type.FieldName = "Type"
        Me.col_Type.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_Type.ImageIndex = 0
        Me.col_Type.Name = "col_Type"
        Me.col_Type.OptionsColumn.AllowEdit = False
        Me.col_Type.OptionsColumn.AllowMove = False
        Me.col_Type.OptionsColumn.AllowShowHide = False
        Me.col_Type.OptionsColumn.AllowSize = False
        Me.col_Type.OptionsColumn.ReadOnly = True
        Me.col_Type.Visible = True
        Me.col_Type.VisibleIndex = 0
        Me.col_Type.Width = 30
        '
        'RepositoryItemImage_TypeMembre
        '
        Me.RepositoryItemImage_TypeMembre.AutoHeight = False
        Me.RepositoryItemImage_TypeMembre.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImage_TypeMembre.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RepositoryItemImage_TypeMembre.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Liste", 2, 4), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Contact", 0, 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Utilisateur", 1, 5)})
        Me.RepositoryItemImage_TypeMembre.LargeImages = Me.Image_Liste
        Me.RepositoryItemImage_TypeMembre.Name = "RepositoryItemImage_TypeMembre"
        '
        'SplitContainerControl
        '
        Me.SplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl.Horizontal = False
        Me.SplitContainerControl.Location = New System.Drawing.Point(0, 95)
        Me.SplitContainerControl.Name = "SplitContainerControl"
        Me.SplitContainerControl.Panel1.Controls.Add(Me.GridControl_Liste)
        Me.SplitContainerControl.Panel1.Text = "Panel1"
        Me.SplitContainerControl.Panel2.Controls.Add(Me.GridControl_Membres)
        Me.SplitContainerControl.Panel2.Text = "Panel2"
        Me.SplitContainerControl.Size = New System.Drawing.Size(765, 455)
        Me.SplitContainerControl.SplitterPosition = 211
        Me.SplitContainerControl.TabIndex = 4
        '
        'frm_ListeDistribution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 550)
        Me.Controls.Add(Me.SplitContainerControl)
        Me.Controls.Add(Me.MonRibbonControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ListeDistribution"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Liste de distribution"
        CType(Me.GridControl_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImage_TypeListe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonRibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_Membres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_Membres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImage_TypeMembre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Private WithEvents btn_Enregistrer As DevExpress.XtraBars.BarButtonItem
    Private WithEvents SplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents MonRibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Private WithEvents btn_Fermer As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_SelectionnerMembres As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_AjouterNouveau As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_SupprimerMembres As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Supprimer_Liste As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Modifier_Liste As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Creer_Liste As DevExpress.XtraBars.BarButtonItem
    Private WithEvents chk_MasquerAfficher_Membres As DevExpress.XtraBars.BarButtonItem
    Private WithEvents Group_Actions As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents Group_Membres As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents Group_Afficher As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents GridControl_Liste As DevExpress.XtraGrid.GridControl
    Private WithEvents GridView_Liste As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents col_Id As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Nom As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Contacts As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Prive As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents RepositoryItemImage_TypeListe As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents Image_Liste As DevExpress.Utils.ImageCollection
    Private WithEvents GridControl_Membres As DevExpress.XtraGrid.GridControl
    Private WithEvents col_NomContact As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_MailContact As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Type As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents GridView_Membres As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemImage_TypeMembre As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
End Class
