<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Mails_Expediteur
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Mails_Expediteur))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.gcIcon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repository_Lu = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.imageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.gridControl_Mails = New DevExpress.XtraGrid.GridControl()
        Me.gridView_Mails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcSubject = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcDossier = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.imageList = New System.Windows.Forms.ImageList(Me.components)
        Me.MarqueeProgressBarControl_Mails = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.pan_ProgressBar = New DevExpress.XtraEditors.PanelControl()
        Me.XpServerCollectionSource_Messages = New DevExpress.Xpo.XPServerCollectionSource(Me.components)
        Me.Session_Message = New DevExpress.Xpo.Session(Me.components)
        Me.UnitOfWork_Imap = New DevExpress.Xpo.UnitOfWork(Me.components)
        CType(Me.Repository_Lu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridControl_Mails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView_Mails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarqueeProgressBarControl_Mails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_ProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_ProgressBar.SuspendLayout()
        CType(Me.XpServerCollectionSource_Messages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Session_Message, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitOfWork_Imap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcIcon
        '
        Me.gcIcon.AppearanceHeader.Options.UseTextOptions = True
        Me.gcIcon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcIcon.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.gcIcon.ColumnEdit = Me.Repository_Lu
        Me.gcIcon.FieldName = "MessageLu"
        Me.gcIcon.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.gcIcon.ImageIndex = 1
        Me.gcIcon.Name = "gcIcon"
        Me.gcIcon.OptionsColumn.AllowEdit = False
        Me.gcIcon.OptionsColumn.AllowFocus = False
        Me.gcIcon.OptionsColumn.AllowSize = False
        Me.gcIcon.OptionsColumn.FixedWidth = True
        Me.gcIcon.OptionsColumn.ShowCaption = False
        Me.gcIcon.ToolTip = "Icon"
        Me.gcIcon.Visible = True
        Me.gcIcon.VisibleIndex = 0
        Me.gcIcon.Width = 35
        '
        'Repository_Lu
        '
        Me.Repository_Lu.AutoHeight = False
        Me.Repository_Lu.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.Repository_Lu.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Repository_Lu.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Non Lu", 0, 3), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Lu", 1, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Repondu", 2, 6), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transfere", 3, 7), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("AR", 4, 8), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Brouillons", 5, 13), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier reçu", 6, 18), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier envoyé", 7, 18), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier accepté", 8, 16), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier accepté provisoire", 9, 17), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier refusé", 10, 14), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier heure proposé", 11, 17), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Calendrier annulé", 12, 14)})
        Me.Repository_Lu.LargeImages = Me.imageList2
        Me.Repository_Lu.Name = "Repository_Lu"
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
        'gridControl_Mails
        '
        Me.gridControl_Mails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridControl_Mails.Location = New System.Drawing.Point(0, 0)
        Me.gridControl_Mails.MainView = Me.gridView_Mails
        Me.gridControl_Mails.Name = "gridControl_Mails"
        Me.gridControl_Mails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repository_Lu})
        Me.gridControl_Mails.Size = New System.Drawing.Size(624, 304)
        Me.gridControl_Mails.TabIndex = 8
        Me.gridControl_Mails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridView_Mails})
        '
        'gridView_Mails
        '
        Me.gridView_Mails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcIcon, Me.gcSubject, Me.gcDate, Me.gcDossier})
        Me.gridView_Mails.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        StyleFormatCondition1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        StyleFormatCondition1.Appearance.Options.UseFont = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.gcIcon
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = 0
        Me.gridView_Mails.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.gridView_Mails.GridControl = Me.gridControl_Mails
        Me.gridView_Mails.GroupCount = 1
        Me.gridView_Mails.GroupFormat = "[#image]{1} {2}"
        Me.gridView_Mails.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "Subject", Nothing, "({0} items)")})
        Me.gridView_Mails.Images = Me.imageList
        Me.gridView_Mails.Name = "gridView_Mails"
        Me.gridView_Mails.OptionsBehavior.AllowFixedGroups = DevExpress.Utils.DefaultBoolean.[True]
        Me.gridView_Mails.OptionsBehavior.AutoExpandAllGroups = True
        Me.gridView_Mails.OptionsFind.AllowFindPanel = False
        Me.gridView_Mails.OptionsMenu.EnableColumnMenu = False
        Me.gridView_Mails.OptionsMenu.EnableFooterMenu = False
        Me.gridView_Mails.OptionsMenu.EnableGroupPanelMenu = False
        Me.gridView_Mails.OptionsPrint.PrintHorzLines = False
        Me.gridView_Mails.OptionsPrint.PrintVertLines = False
        Me.gridView_Mails.OptionsView.GroupDrawMode = DevExpress.XtraGrid.Views.Grid.GroupDrawMode.Office2003
        Me.gridView_Mails.OptionsView.ShowAutoFilterRow = True
        Me.gridView_Mails.OptionsView.ShowGroupPanel = False
        Me.gridView_Mails.OptionsView.ShowIndicator = False
        Me.gridView_Mails.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.gridView_Mails.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcDossier, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'gcSubject
        '
        Me.gcSubject.Caption = "Objet"
        Me.gcSubject.FieldName = "Objet"
        Me.gcSubject.Name = "gcSubject"
        Me.gcSubject.OptionsColumn.AllowFocus = False
        Me.gcSubject.Visible = True
        Me.gcSubject.VisibleIndex = 1
        Me.gcSubject.Width = 439
        '
        'gcDate
        '
        Me.gcDate.Caption = "Date"
        Me.gcDate.FieldName = "DateReception"
        Me.gcDate.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.DateRange
        Me.gcDate.Name = "gcDate"
        Me.gcDate.OptionsColumn.AllowFocus = False
        Me.gcDate.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.Excel
        Me.gcDate.Visible = True
        Me.gcDate.VisibleIndex = 2
        Me.gcDate.Width = 150
        '
        'gcDossier
        '
        Me.gcDossier.Caption = "IdClassement"
        Me.gcDossier.FieldName = "Dossier"
        Me.gcDossier.Name = "gcDossier"
        Me.gcDossier.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.gcDossier.Visible = True
        Me.gcDossier.VisibleIndex = 3
        '
        'imageList
        '
        Me.imageList.ImageStream = CType(resources.GetObject("imageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList.TransparentColor = System.Drawing.Color.Magenta
        Me.imageList.Images.SetKeyName(0, "Importance.png")
        Me.imageList.Images.SetKeyName(1, "Icon.png")
        Me.imageList.Images.SetKeyName(2, "Attach.png")
        Me.imageList.Images.SetKeyName(3, "")
        Me.imageList.Images.SetKeyName(4, "Whatched.png")
        '
        'MarqueeProgressBarControl_Mails
        '
        Me.MarqueeProgressBarControl_Mails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MarqueeProgressBarControl_Mails.EditValue = 0
        Me.MarqueeProgressBarControl_Mails.Location = New System.Drawing.Point(170, 6)
        Me.MarqueeProgressBarControl_Mails.Name = "MarqueeProgressBarControl_Mails"
        Me.MarqueeProgressBarControl_Mails.Size = New System.Drawing.Size(446, 17)
        Me.MarqueeProgressBarControl_Mails.TabIndex = 9
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(8, 8)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(156, 13)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Recherche des mails en cours ..."
        '
        'pan_ProgressBar
        '
        Me.pan_ProgressBar.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pan_ProgressBar.Appearance.Options.UseBackColor = True
        Me.pan_ProgressBar.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_ProgressBar.Controls.Add(Me.MarqueeProgressBarControl_Mails)
        Me.pan_ProgressBar.Controls.Add(Me.LabelControl1)
        Me.pan_ProgressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_ProgressBar.Location = New System.Drawing.Point(0, 304)
        Me.pan_ProgressBar.Name = "pan_ProgressBar"
        Me.pan_ProgressBar.Size = New System.Drawing.Size(624, 28)
        Me.pan_ProgressBar.TabIndex = 11
        '
        'XpServerCollectionSource_Messages
        '
        '
        'Session_Message
        '
        Me.Session_Message.IsObjectModifiedOnNonPersistentPropertyChange = Nothing
        Me.Session_Message.TrackPropertiesModifications = False
        '
        'UnitOfWork_Imap
        '
        Me.UnitOfWork_Imap.IsObjectModifiedOnNonPersistentPropertyChange = Nothing
        Me.UnitOfWork_Imap.TrackPropertiesModifications = False
        '
        'frm_Mails_Expediteur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 332)
        Me.Controls.Add(Me.gridControl_Mails)
        Me.Controls.Add(Me.pan_ProgressBar)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 370)
        Me.Name = "frm_Mails_Expediteur"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mails de <@Expediteur>"
        CType(Me.Repository_Lu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridControl_Mails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView_Mails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarqueeProgressBarControl_Mails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_ProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_ProgressBar.ResumeLayout(False)
        Me.pan_ProgressBar.PerformLayout()
        CType(Me.XpServerCollectionSource_Messages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Session_Message, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitOfWork_Imap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents gridControl_Mails As DevExpress.XtraGrid.GridControl
    Private WithEvents gridView_Mails As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents gcIcon As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents Repository_Lu As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents gcSubject As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents gcDate As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents MarqueeProgressBarControl_Mails As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents imageList As System.Windows.Forms.ImageList
    Private WithEvents pan_ProgressBar As DevExpress.XtraEditors.PanelControl
    Private WithEvents gcDossier As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents XpServerCollectionSource_Messages As DevExpress.Xpo.XPServerCollectionSource
    Private WithEvents Session_Message As DevExpress.Xpo.Session
    Private WithEvents UnitOfWork_Imap As DevExpress.Xpo.UnitOfWork
    Private WithEvents imageList2 As System.Windows.Forms.ImageList
End Class
