Namespace Liste_Message
Partial Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Liste_Message))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim StyleFormatCondition3 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition4 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.BCol_LuNonLu = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Repository_LuNonLu = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.imageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.AdvBandedView_Messages = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView()
        Me.GridBand_messages = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BCol_Icone = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Repository_Lu = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.BCol_De = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BCol_PJ = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Repository_PiecesJointes = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.BCol_Indicateur = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Repository_Flag = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.BCol_Priorite = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Repository_Priorite = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.BCol_Objet = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BCol_Date = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Repository_Date = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.BCol_IdContact = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Repository_IdContact = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BCol_IdAffaire = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Repository_IdAffaire = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BCol_Id = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridControl_Message = New DevExpress.XtraGrid.GridControl()
        Me.GridView_ClassementDossier = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Priorite = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Icone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_PJ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Objet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_De = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_A = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Date = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Indicateur = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_IdAffaire = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_IdContact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_LuNonLu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.Apercu_Message = New Apercu_Message()
        Me.XpServerCollectionSource_Messages = New DevExpress.Xpo.XPServerCollectionSource(Me.components)
        Me.UnitOfWork_Message = New DevExpress.Xpo.UnitOfWork(Me.components)
        CType(Me.Repository_LuNonLu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvBandedView_Messages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_Lu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_PiecesJointes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_Flag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_Priorite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_Date, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_Date.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_IdContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository_IdAffaire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridControl_Message, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_ClassementDossier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl.SuspendLayout()
        CType(Me.XpServerCollectionSource_Messages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitOfWork_Message, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BCol_LuNonLu
        '
        Me.BCol_LuNonLu.Caption = "Est Lu"
        Me.BCol_LuNonLu.ColumnEdit = Me.Repository_LuNonLu
        Me.BCol_LuNonLu.FieldName = "EstLu"
        Me.BCol_LuNonLu.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.BCol_LuNonLu.ImageIndex = 4
        Me.BCol_LuNonLu.Name = "BCol_LuNonLu"
        Me.BCol_LuNonLu.OptionsColumn.AllowEdit = False
        Me.BCol_LuNonLu.OptionsColumn.AllowFocus = False
        Me.BCol_LuNonLu.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BCol_LuNonLu.OptionsColumn.AllowShowHide = False
        Me.BCol_LuNonLu.OptionsColumn.AllowSize = False
        Me.BCol_LuNonLu.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BCol_LuNonLu.OptionsColumn.FixedWidth = True
        Me.BCol_LuNonLu.OptionsColumn.ShowCaption = False
        Me.BCol_LuNonLu.OptionsFilter.AllowAutoFilter = False
        Me.BCol_LuNonLu.OptionsFilter.AllowFilter = False
        Me.BCol_LuNonLu.ToolTip = "Marquer comme lu / non lu"
        Me.BCol_LuNonLu.Visible = True
        Me.BCol_LuNonLu.Width = 25
        '
        'Repository_LuNonLu
        '
        Me.Repository_LuNonLu.AutoHeight = False
        Me.Repository_LuNonLu.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Repository_LuNonLu.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Lu", True, 11), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Non lu", False, 12)})
        Me.Repository_LuNonLu.Name = "Repository_LuNonLu"
        Me.Repository_LuNonLu.SmallImages = Me.imageList2
        '
        'imageList2
        '
        Me.imageList2.ImageStream = CType(resources.GetObject("imageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList2.TransparentColor = System.Drawing.Color.Magenta
        Me.imageList2.Images.SetKeyName(0, "arrow_down_16.png")
        Me.imageList2.Images.SetKeyName(1, "high_16.png")
        Me.imageList2.Images.SetKeyName(2, "mail_open_16.png")
        Me.imageList2.Images.SetKeyName(3, "mail_16.png")
        Me.imageList2.Images.SetKeyName(4, "paperclip_16.png")
        Me.imageList2.Images.SetKeyName(5, "signal_flag_red_16.png")
        Me.imageList2.Images.SetKeyName(6, "mail_reply_16.png")
        Me.imageList2.Images.SetKeyName(7, "mail_forward_16.png")
        Me.imageList2.Images.SetKeyName(8, "checkbox_16.png")
        Me.imageList2.Images.SetKeyName(9, "signal_flag_empty_16.png")
        Me.imageList2.Images.SetKeyName(10, "signal_flag_red_16.png")
        Me.imageList2.Images.SetKeyName(11, "mail_open_16.png")
        Me.imageList2.Images.SetKeyName(12, "mail_16.png")
        Me.imageList2.Images.SetKeyName(13, "document_draft_16.png")
        Me.imageList2.Images.SetKeyName(14, "calendar_delete_16.png")
        Me.imageList2.Images.SetKeyName(15, "calendar_information_16.png")
        Me.imageList2.Images.SetKeyName(16, "calendar_gearwhee_16l.png")
        Me.imageList2.Images.SetKeyName(17, "calendar_unknown_16.png")
        Me.imageList2.Images.SetKeyName(18, "calendar_mail_16.png")
        '
        'AdvBandedView_Messages
        '
        Me.AdvBandedView_Messages.Appearance.GroupRow.Options.UseTextOptions = True
        Me.AdvBandedView_Messages.Appearance.GroupRow.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.AdvBandedView_Messages.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand_messages})
        Me.AdvBandedView_Messages.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BCol_Priorite, Me.BCol_Icone, Me.BCol_PJ, Me.BCol_Objet, Me.BCol_De, Me.BCol_Date, Me.BCol_LuNonLu, Me.BCol_Indicateur, Me.BCol_IdContact, Me.BCol_IdAffaire, Me.BCol_Id})
        Me.AdvBandedView_Messages.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        StyleFormatCondition1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        StyleFormatCondition1.Appearance.Options.UseFont = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.BCol_LuNonLu
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = False
        StyleFormatCondition2.ApplyToRow = True
        StyleFormatCondition2.Column = Me.BCol_LuNonLu
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition2.Value1 = True
        Me.AdvBandedView_Messages.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2})
        Me.AdvBandedView_Messages.GridControl = Me.gridControl_Message
        Me.AdvBandedView_Messages.GroupCount = 1
        Me.AdvBandedView_Messages.GroupFormat = "[#image]{1} {2}"
        Me.AdvBandedView_Messages.Images = Me.imageList1
        Me.AdvBandedView_Messages.Name = "AdvBandedView_Messages"
        Me.AdvBandedView_Messages.OptionsBehavior.AutoExpandAllGroups = True
        Me.AdvBandedView_Messages.OptionsCustomization.AllowColumnMoving = False
        Me.AdvBandedView_Messages.OptionsFind.AlwaysVisible = True
        Me.AdvBandedView_Messages.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.AdvBandedView_Messages.OptionsFind.ShowCloseButton = False
        Me.AdvBandedView_Messages.OptionsLayout.StoreAppearance = True
        Me.AdvBandedView_Messages.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.AdvBandedView_Messages.OptionsSelection.MultiSelect = True
        Me.AdvBandedView_Messages.OptionsView.ColumnAutoWidth = True
        Me.AdvBandedView_Messages.OptionsView.GroupDrawMode = DevExpress.XtraGrid.Views.Grid.GroupDrawMode.Office2003
        Me.AdvBandedView_Messages.OptionsView.ShowBands = False
        Me.AdvBandedView_Messages.OptionsView.ShowColumnHeaders = False
        Me.AdvBandedView_Messages.OptionsView.ShowDetailButtons = False
        Me.AdvBandedView_Messages.OptionsView.ShowGroupPanel = False
        Me.AdvBandedView_Messages.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.AdvBandedView_Messages.OptionsView.ShowIndicator = False
        Me.AdvBandedView_Messages.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.AdvBandedView_Messages.OptionsView.WaitAnimationOptions = DevExpress.XtraEditors.WaitAnimationOptions.Panel
        Me.AdvBandedView_Messages.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BCol_Date, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridBand_messages
        '
        Me.GridBand_messages.Caption = "Messages"
        Me.GridBand_messages.Columns.Add(Me.BCol_Icone)
        Me.GridBand_messages.Columns.Add(Me.BCol_De)
        Me.GridBand_messages.Columns.Add(Me.BCol_PJ)
        Me.GridBand_messages.Columns.Add(Me.BCol_Indicateur)
        Me.GridBand_messages.Columns.Add(Me.BCol_LuNonLu)
        Me.GridBand_messages.Columns.Add(Me.BCol_Priorite)
        Me.GridBand_messages.Columns.Add(Me.BCol_Objet)
        Me.GridBand_messages.Columns.Add(Me.BCol_Date)
        Me.GridBand_messages.Name = "GridBand_messages"
        Me.GridBand_messages.VisibleIndex = 0
        Me.GridBand_messages.Width = 470
        '
        'BCol_Icone
        '
        Me.BCol_Icone.Caption = "Icône"
        Me.BCol_Icone.ColumnEdit = Me.Repository_Lu
        Me.BCol_Icone.FieldName = "MessageLu"
        Me.BCol_Icone.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.BCol_Icone.ImageIndex = 1
        Me.BCol_Icone.Name = "BCol_Icone"
        Me.BCol_Icone.OptionsColumn.AllowEdit = False
        Me.BCol_Icone.OptionsColumn.AllowSize = False
        Me.BCol_Icone.OptionsColumn.FixedWidth = True
        Me.BCol_Icone.OptionsColumn.ShowCaption = False
        Me.BCol_Icone.ToolTip = "Etat du message"
        Me.BCol_Icone.Visible = True
        Me.BCol_Icone.Width = 25
        '
        'Repository_Lu
        '
        Me.Repository_Lu.AutoHeight = False
        Me.Repository_Lu.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Repository_Lu.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NonLu", 0, 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Lu", 1, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Repondu", 2, 6), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transfere", 3, 7), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("AR", 4, 8), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Brouillon", 5, 13), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier reçu", 6, 18), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier envoyé", 7, 18), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier accepté", 8, 16), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier accepté provisoire", 9, 17), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier refusé", 10, 14), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier heure proposé", 11, 17), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier annulé", 12, 14)})
        Me.Repository_Lu.Name = "Repository_Lu"
        Me.Repository_Lu.SmallImages = Me.imageList2
        '
        'BCol_De
        '
        Me.BCol_De.Caption = "De"
        Me.BCol_De.FieldName = "Expediteur_Affiche"
        Me.BCol_De.Name = "BCol_De"
        Me.BCol_De.OptionsColumn.AllowEdit = False
        Me.BCol_De.Visible = True
        Me.BCol_De.Width = 370
        '
        'BCol_PJ
        '
        Me.BCol_PJ.Caption = "Pièces jointes"
        Me.BCol_PJ.ColumnEdit = Me.Repository_PiecesJointes
        Me.BCol_PJ.FieldName = "PossedePJ"
        Me.BCol_PJ.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.BCol_PJ.ImageIndex = 2
        Me.BCol_PJ.Name = "BCol_PJ"
        Me.BCol_PJ.OptionsColumn.AllowEdit = False
        Me.BCol_PJ.OptionsColumn.AllowFocus = False
        Me.BCol_PJ.OptionsColumn.AllowSize = False
        Me.BCol_PJ.OptionsColumn.FixedWidth = True
        Me.BCol_PJ.OptionsColumn.ShowCaption = False
        Me.BCol_PJ.ToolTip = "Eléments joints au message"
        Me.BCol_PJ.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.BCol_PJ.Visible = True
        Me.BCol_PJ.Width = 25
        '
        'Repository_PiecesJointes
        '
        Me.Repository_PiecesJointes.AutoHeight = False
        Me.Repository_PiecesJointes.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Repository_PiecesJointes.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rien", False, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("PJ", True, 4)})
        Me.Repository_PiecesJointes.Name = "Repository_PiecesJointes"
        Me.Repository_PiecesJointes.SmallImages = Me.imageList2
        '
        'BCol_Indicateur
        '
        Me.BCol_Indicateur.Caption = "Indicateur"
        Me.BCol_Indicateur.ColumnEdit = Me.Repository_Flag
        Me.BCol_Indicateur.FieldName = "Flag"
        Me.BCol_Indicateur.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.BCol_Indicateur.ImageIndex = 3
        Me.BCol_Indicateur.Name = "BCol_Indicateur"
        Me.BCol_Indicateur.OptionsColumn.AllowEdit = False
        Me.BCol_Indicateur.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.BCol_Indicateur.OptionsColumn.AllowShowHide = False
        Me.BCol_Indicateur.OptionsColumn.AllowSize = False
        Me.BCol_Indicateur.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.BCol_Indicateur.OptionsColumn.FixedWidth = True
        Me.BCol_Indicateur.OptionsColumn.ShowCaption = False
        Me.BCol_Indicateur.OptionsFilter.AllowAutoFilter = False
        Me.BCol_Indicateur.OptionsFilter.AllowFilter = False
        Me.BCol_Indicateur.ToolTip = "Etat de l'indicateur"
        Me.BCol_Indicateur.Visible = True
        Me.BCol_Indicateur.Width = 25
        '
        'Repository_Flag
        '
        Me.Repository_Flag.AutoHeight = False
        Me.Repository_Flag.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Repository_Flag.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Flag", True, 5), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Rien", False, 9)})
        Me.Repository_Flag.Name = "Repository_Flag"
        Me.Repository_Flag.SmallImages = Me.imageList2
        '
        'BCol_Priorite
        '
        Me.BCol_Priorite.Caption = "Priorité"
        Me.BCol_Priorite.ColumnEdit = Me.Repository_Priorite
        Me.BCol_Priorite.FieldName = "Importance"
        Me.BCol_Priorite.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Alphabetical
        Me.BCol_Priorite.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.BCol_Priorite.ImageIndex = 0
        Me.BCol_Priorite.Name = "BCol_Priorite"
        Me.BCol_Priorite.OptionsColumn.AllowEdit = False
        Me.BCol_Priorite.OptionsColumn.AllowSize = False
        Me.BCol_Priorite.OptionsColumn.FixedWidth = True
        Me.BCol_Priorite.OptionsColumn.ShowCaption = False
        Me.BCol_Priorite.RowIndex = 1
        Me.BCol_Priorite.ToolTip = "Importance"
        Me.BCol_Priorite.Visible = True
        Me.BCol_Priorite.Width = 25
        '
        'Repository_Priorite
        '
        Me.Repository_Priorite.AutoHeight = False
        Me.Repository_Priorite.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Repository_Priorite.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Faible", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Normale", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Haute", 2, 1)})
        Me.Repository_Priorite.Name = "Repository_Priorite"
        Me.Repository_Priorite.SmallImages = Me.imageList2
        '
        'BCol_Objet
        '
        Me.BCol_Objet.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BCol_Objet.AppearanceCell.ForeColor = System.Drawing.Color.DimGray
        Me.BCol_Objet.AppearanceCell.Options.UseFont = True
        Me.BCol_Objet.AppearanceCell.Options.UseForeColor = True
        Me.BCol_Objet.Caption = "Objet"
        Me.BCol_Objet.FieldName = "Objet"
        Me.BCol_Objet.Name = "BCol_Objet"
        Me.BCol_Objet.OptionsColumn.AllowEdit = False
        Me.BCol_Objet.RowIndex = 1
        Me.BCol_Objet.Visible = True
        Me.BCol_Objet.Width = 335
        '
        'BCol_Date
        '
        Me.BCol_Date.AppearanceCell.Options.UseTextOptions = True
        Me.BCol_Date.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BCol_Date.Caption = "Date"
        Me.BCol_Date.ColumnEdit = Me.Repository_Date
        Me.BCol_Date.FieldName = "DateReception"
        Me.BCol_Date.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.DateRange
        Me.BCol_Date.Name = "BCol_Date"
        Me.BCol_Date.OptionsColumn.AllowEdit = False
        Me.BCol_Date.OptionsColumn.AllowSize = False
        Me.BCol_Date.OptionsColumn.FixedWidth = True
        Me.BCol_Date.RowIndex = 1
        Me.BCol_Date.Visible = True
        Me.BCol_Date.Width = 110
        '
        'Repository_Date
        '
        Me.Repository_Date.AutoHeight = False
        Me.Repository_Date.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repository_Date.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Repository_Date.DisplayFormat.FormatString = "g"
        Me.Repository_Date.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Repository_Date.Mask.EditMask = "g"
        Me.Repository_Date.Name = "Repository_Date"
        '
        'BCol_IdContact
        '
        Me.BCol_IdContact.Caption = "Contact"
        Me.BCol_IdContact.ColumnEdit = Me.Repository_IdContact
        Me.BCol_IdContact.FieldName = "IdContact"
        Me.BCol_IdContact.Name = "BCol_IdContact"
        Me.BCol_IdContact.OptionsColumn.AllowEdit = False
        Me.BCol_IdContact.Visible = True
        '
        'Repository_IdContact
        '
        Me.Repository_IdContact.AutoHeight = False
        Me.Repository_IdContact.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repository_IdContact.DisplayMember = "Affiche_Comme"
        Me.Repository_IdContact.Name = "Repository_IdContact"
        Me.Repository_IdContact.NullText = ""
        Me.Repository_IdContact.ValueMember = "IdContact"
        '
        'BCol_IdAffaire
        '
        Me.BCol_IdAffaire.Caption = "Affaire"
        Me.BCol_IdAffaire.ColumnEdit = Me.Repository_IdAffaire
        Me.BCol_IdAffaire.FieldName = "IdAffaire"
        Me.BCol_IdAffaire.Name = "BCol_IdAffaire"
        Me.BCol_IdAffaire.OptionsColumn.AllowEdit = False
        Me.BCol_IdAffaire.Visible = True
        '
        'Repository_IdAffaire
        '
        Me.Repository_IdAffaire.AutoHeight = False
        Me.Repository_IdAffaire.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repository_IdAffaire.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IdAffaire", "Id affaire", 69, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CodeAffaire", "Code Affaire", 71, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.Repository_IdAffaire.DisplayMember = "CodeAffaire"
        Me.Repository_IdAffaire.Name = "Repository_IdAffaire"
        Me.Repository_IdAffaire.NullText = ""
        Me.Repository_IdAffaire.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.Repository_IdAffaire.ValueMember = "IdAffaire"
        '
        'BCol_Id
        '
        Me.BCol_Id.Caption = "Id"
        Me.BCol_Id.FieldName = "Id"
        Me.BCol_Id.Name = "BCol_Id"
        '
        'gridControl_Message
        '
        Me.gridControl_Message.AllowDrop = True
        Me.gridControl_Message.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode2.LevelTemplate = Me.AdvBandedView_Messages
        GridLevelNode2.RelationName = "Level2"
        Me.gridControl_Message.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        Me.gridControl_Message.Location = New System.Drawing.Point(0, 0)
        Me.gridControl_Message.MainView = Me.GridView_ClassementDossier
        Me.gridControl_Message.Name = "gridControl_Message"
        Me.gridControl_Message.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repository_Flag, Me.Repository_PiecesJointes, Me.Repository_Lu, Me.Repository_Priorite, Me.Repository_Date, Me.Repository_IdAffaire, Me.Repository_IdContact, Me.Repository_LuNonLu})
        Me.gridControl_Message.Size = New System.Drawing.Size(563, 564)
        Me.gridControl_Message.TabIndex = 10
        Me.gridControl_Message.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_ClassementDossier, Me.AdvBandedView_Messages})
        '
        'GridView_ClassementDossier
        '
        Me.GridView_ClassementDossier.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Priorite, Me.col_Icone, Me.col_PJ, Me.col_Objet, Me.col_De, Me.col_A, Me.col_Date, Me.col_Indicateur, Me.col_IdAffaire, Me.col_IdContact, Me.col_LuNonLu, Me.col_Id})
        Me.GridView_ClassementDossier.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        StyleFormatCondition3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        StyleFormatCondition3.Appearance.Options.UseFont = True
        StyleFormatCondition3.ApplyToRow = True
        StyleFormatCondition3.Column = Me.col_LuNonLu
        StyleFormatCondition3.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition3.Value1 = False
        StyleFormatCondition4.ApplyToRow = True
        StyleFormatCondition4.Column = Me.col_LuNonLu
        StyleFormatCondition4.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition4.Value1 = True
        Me.GridView_ClassementDossier.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition3, StyleFormatCondition4})
        Me.GridView_ClassementDossier.GridControl = Me.gridControl_Message
        Me.GridView_ClassementDossier.GroupCount = 1
        Me.GridView_ClassementDossier.GroupFormat = "[#image]{1} {2}"
        Me.GridView_ClassementDossier.Images = Me.imageList1
        Me.GridView_ClassementDossier.Name = "GridView_ClassementDossier"
        Me.GridView_ClassementDossier.OptionsBehavior.AutoExpandAllGroups = True
        Me.GridView_ClassementDossier.OptionsDetail.EnableMasterViewMode = False
        Me.GridView_ClassementDossier.OptionsFind.AlwaysVisible = True
        Me.GridView_ClassementDossier.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridView_ClassementDossier.OptionsFind.ShowCloseButton = False
        Me.GridView_ClassementDossier.OptionsLayout.StoreAppearance = True
        Me.GridView_ClassementDossier.OptionsMenu.EnableFooterMenu = False
        Me.GridView_ClassementDossier.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView_ClassementDossier.OptionsSelection.MultiSelect = True
        Me.GridView_ClassementDossier.OptionsView.GroupDrawMode = DevExpress.XtraGrid.Views.Grid.GroupDrawMode.Office2003
        Me.GridView_ClassementDossier.OptionsView.RowAutoHeight = True
        Me.GridView_ClassementDossier.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView_ClassementDossier.OptionsView.ShowGroupedColumns = True
        Me.GridView_ClassementDossier.OptionsView.ShowGroupPanel = False
        Me.GridView_ClassementDossier.OptionsView.ShowIndicator = False
        Me.GridView_ClassementDossier.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView_ClassementDossier.OptionsView.WaitAnimationOptions = DevExpress.XtraEditors.WaitAnimationOptions.Panel
        Me.GridView_ClassementDossier.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.col_Date, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'col_Priorite
        '
        Me.col_Priorite.Caption = "Priorité"
        Me.col_Priorite.ColumnEdit = Me.Repository_Priorite
        Me.col_Priorite.FieldName = "Importance"
        Me.col_Priorite.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_Priorite.ImageIndex = 0
        Me.col_Priorite.Name = "col_Priorite"
        Me.col_Priorite.OptionsColumn.AllowEdit = False
        Me.col_Priorite.OptionsColumn.AllowSize = False
        Me.col_Priorite.OptionsColumn.FixedWidth = True
        Me.col_Priorite.OptionsColumn.ShowCaption = False
        Me.col_Priorite.ToolTip = "Importance"
        Me.col_Priorite.Visible = True
        Me.col_Priorite.VisibleIndex = 0
        Me.col_Priorite.Width = 35
        '
        'col_Icone
        '
        Me.col_Icone.Caption = "Icône"
        Me.col_Icone.ColumnEdit = Me.Repository_Lu
        Me.col_Icone.FieldName = "MessageLu"
        Me.col_Icone.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_Icone.ImageIndex = 1
        Me.col_Icone.Name = "col_Icone"
        Me.col_Icone.OptionsColumn.AllowEdit = False
        Me.col_Icone.OptionsColumn.AllowFocus = False
        Me.col_Icone.OptionsColumn.AllowSize = False
        Me.col_Icone.OptionsColumn.FixedWidth = True
        Me.col_Icone.OptionsColumn.ShowCaption = False
        Me.col_Icone.ToolTip = "Etat du message"
        Me.col_Icone.Visible = True
        Me.col_Icone.VisibleIndex = 1
        Me.col_Icone.Width = 35
        '
        'col_PJ
        '
        Me.col_PJ.Caption = "Pièces jointes"
        Me.col_PJ.ColumnEdit = Me.Repository_PiecesJointes
        Me.col_PJ.FieldName = "PossedePJ"
        Me.col_PJ.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_PJ.ImageIndex = 2
        Me.col_PJ.Name = "col_PJ"
        Me.col_PJ.OptionsColumn.AllowEdit = False
        Me.col_PJ.OptionsColumn.AllowFocus = False
        Me.col_PJ.OptionsColumn.AllowSize = False
        Me.col_PJ.OptionsColumn.FixedWidth = True
        Me.col_PJ.OptionsColumn.ShowCaption = False
        Me.col_PJ.ToolTip = "Eléments joints au message"
        Me.col_PJ.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.col_PJ.Visible = True
        Me.col_PJ.VisibleIndex = 2
        Me.col_PJ.Width = 35
        '
        'col_Objet
        '
        Me.col_Objet.Caption = "Objet"
        Me.col_Objet.FieldName = "Objet"
        Me.col_Objet.Name = "col_Objet"
        Me.col_Objet.OptionsColumn.AllowEdit = False
        Me.col_Objet.Visible = True
        Me.col_Objet.VisibleIndex = 4
        Me.col_Objet.Width = 59
        '
        'col_De
        '
        Me.col_De.Caption = "De"
        Me.col_De.FieldName = "Expediteur_Affiche"
        Me.col_De.Name = "col_De"
        Me.col_De.OptionsColumn.AllowEdit = False
        Me.col_De.Visible = True
        Me.col_De.VisibleIndex = 5
        Me.col_De.Width = 29
        '
        'col_A
        '
        Me.col_A.Caption = "A"
        Me.col_A.FieldName = "ListeDestinataire"
        Me.col_A.Name = "col_A"
        Me.col_A.OptionsColumn.AllowEdit = False
        Me.col_A.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.col_A.Visible = True
        Me.col_A.VisibleIndex = 6
        Me.col_A.Width = 34
        '
        'col_Date
        '
        Me.col_Date.Caption = "Date"
        Me.col_Date.ColumnEdit = Me.Repository_Date
        Me.col_Date.FieldName = "DateReception"
        Me.col_Date.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.DateRange
        Me.col_Date.Name = "col_Date"
        Me.col_Date.OptionsColumn.AllowEdit = False
        Me.col_Date.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.DateAlt
        Me.col_Date.Visible = True
        Me.col_Date.VisibleIndex = 3
        Me.col_Date.Width = 42
        '
        'col_Indicateur
        '
        Me.col_Indicateur.Caption = "Indicateur"
        Me.col_Indicateur.ColumnEdit = Me.Repository_Flag
        Me.col_Indicateur.FieldName = "Flag"
        Me.col_Indicateur.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_Indicateur.ImageIndex = 3
        Me.col_Indicateur.Name = "col_Indicateur"
        Me.col_Indicateur.OptionsColumn.AllowEdit = False
        Me.col_Indicateur.OptionsColumn.AllowFocus = False
        Me.col_Indicateur.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_Indicateur.OptionsColumn.AllowShowHide = False
        Me.col_Indicateur.OptionsColumn.AllowSize = False
        Me.col_Indicateur.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_Indicateur.OptionsColumn.FixedWidth = True
        Me.col_Indicateur.OptionsColumn.ShowCaption = False
        Me.col_Indicateur.OptionsFilter.AllowAutoFilter = False
        Me.col_Indicateur.OptionsFilter.AllowFilter = False
        Me.col_Indicateur.ToolTip = "Etat de l'indicateur"
        Me.col_Indicateur.Visible = True
        Me.col_Indicateur.VisibleIndex = 9
        Me.col_Indicateur.Width = 25
        '
        'col_IdAffaire
        '
        Me.col_IdAffaire.Caption = "Lien Affaire"
        Me.col_IdAffaire.ColumnEdit = Me.Repository_IdAffaire
        Me.col_IdAffaire.FieldName = "IdAffaire"
        Me.col_IdAffaire.Name = "col_IdAffaire"
        Me.col_IdAffaire.OptionsColumn.AllowEdit = False
        Me.col_IdAffaire.Visible = True
        Me.col_IdAffaire.VisibleIndex = 7
        Me.col_IdAffaire.Width = 65
        '
        'col_IdContact
        '
        Me.col_IdContact.Caption = "Lien Contact"
        Me.col_IdContact.ColumnEdit = Me.Repository_IdContact
        Me.col_IdContact.FieldName = "IdContact"
        Me.col_IdContact.Name = "col_IdContact"
        Me.col_IdContact.OptionsColumn.AllowEdit = False
        Me.col_IdContact.Visible = True
        Me.col_IdContact.VisibleIndex = 8
        Me.col_IdContact.Width = 86
        '
        'col_LuNonLu
        '
        Me.col_LuNonLu.ColumnEdit = Me.Repository_LuNonLu
        Me.col_LuNonLu.FieldName = "EstLu"
        Me.col_LuNonLu.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_LuNonLu.ImageIndex = 4
        Me.col_LuNonLu.Name = "col_LuNonLu"
        Me.col_LuNonLu.OptionsColumn.AllowEdit = False
        Me.col_LuNonLu.OptionsColumn.AllowFocus = False
        Me.col_LuNonLu.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_LuNonLu.OptionsColumn.AllowShowHide = False
        Me.col_LuNonLu.OptionsColumn.AllowSize = False
        Me.col_LuNonLu.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.col_LuNonLu.OptionsColumn.FixedWidth = True
        Me.col_LuNonLu.OptionsColumn.ShowCaption = False
        Me.col_LuNonLu.OptionsFilter.AllowAutoFilter = False
        Me.col_LuNonLu.OptionsFilter.AllowFilter = False
        Me.col_LuNonLu.ToolTip = "Marquer comme lu / non lu"
        Me.col_LuNonLu.Visible = True
        Me.col_LuNonLu.VisibleIndex = 10
        Me.col_LuNonLu.Width = 25
        '
        'col_Id
        '
        Me.col_Id.Caption = "Id"
        Me.col_Id.FieldName = "Id"
        Me.col_Id.Name = "col_Id"
        Me.col_Id.OptionsColumn.ShowCaption = False
        Me.col_Id.OptionsColumn.ShowInCustomizationForm = False
        Me.col_Id.OptionsColumn.ShowInExpressionEditor = False
        '
        'imageList1
        '
        Me.imageList1.ImageStream = CType(resources.GetObject("imageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.imageList1.Images.SetKeyName(0, "Importance.png")
        Me.imageList1.Images.SetKeyName(1, "Icon.png")
        Me.imageList1.Images.SetKeyName(2, "Attach.png")
        Me.imageList1.Images.SetKeyName(3, "")
        Me.imageList1.Images.SetKeyName(4, "Whatched.png")
        '
        'SplitContainerControl
        '
        Me.SplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl.Name = "SplitContainerControl"
        Me.SplitContainerControl.Panel1.Controls.Add(Me.gridControl_Message)
        Me.SplitContainerControl.Panel1.MinSize = 200
        Me.SplitContainerControl.Panel1.Text = "Panel1"
        Me.SplitContainerControl.Panel2.Controls.Add(Me.Apercu_Message)
        Me.SplitContainerControl.Panel2.MinSize = 200
        Me.SplitContainerControl.Panel2.Text = "Panel2"
        Me.SplitContainerControl.Size = New System.Drawing.Size(1037, 564)
        Me.SplitContainerControl.SplitterPosition = 563
        Me.SplitContainerControl.TabIndex = 12
        Me.SplitContainerControl.Text = "SplitContainerControl1"
        '
        'Apercu_Message
        '
        Me.Apercu_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Apercu_Message.Location = New System.Drawing.Point(0, 0)
        Me.Apercu_Message.Messages = Nothing
        Me.Apercu_Message.Name = "Apercu_Message"
        Me.Apercu_Message.Size = New System.Drawing.Size(469, 564)
        Me.Apercu_Message.TabIndex = 0
        '
        'UnitOfWork_Message
        '
        Me.UnitOfWork_Message.IsObjectModifiedOnNonPersistentPropertyChange = Nothing
        Me.UnitOfWork_Message.TrackPropertiesModifications = False
        '
        'Liste_Message
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainerControl)
        Me.Name = "Liste_Message"
        Me.Size = New System.Drawing.Size(1037, 564)
        CType(Me.Repository_LuNonLu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvBandedView_Messages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_Lu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_PiecesJointes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_Flag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_Priorite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_Date.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_Date, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_IdContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository_IdAffaire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridControl_Message, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_ClassementDossier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl.ResumeLayout(False)
        CType(Me.XpServerCollectionSource_Messages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitOfWork_Message, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
