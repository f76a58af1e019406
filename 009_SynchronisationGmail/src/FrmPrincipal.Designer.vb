<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrincipal
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrincipal))
        Me.BubbleBarGmail = New DevComponents.DotNetBar.BubbleBar()
        Me.BubbleBarTab1 = New DevComponents.DotNetBar.BubbleBarTab(Me.components)
        Me.BubbleButton_Contacts = New DevComponents.DotNetBar.BubbleButton()
        Me.BubbleButton_Calendrier = New DevComponents.DotNetBar.BubbleButton()
        Me.BubbleButton_Documents = New DevComponents.DotNetBar.BubbleButton()
        Me.BubbleButton_Options = New DevComponents.DotNetBar.BubbleButton()
        Me.XtraTabControlMain = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPageContact = New DevExpress.XtraTab.XtraTabPage()
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblInfosActionContacts = New DevExpress.XtraEditors.LabelControl()
        Me.ProgressBarControl_GmailContacts = New DevExpress.XtraEditors.ProgressBarControl()
        Me.BtnSynchroContact = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPageCalendrier = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ReflectionImage2 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.Dst_Contacts1 = New Dst_Contacts()
        Me.ContactTableAdapter1 = New Synchronisation_Gmail.Dst_ContactsTableAdapters.CONTACTTableAdapter()
        Me.Dst_Synchro_Gmail1 = New Dst_Synchro_Gmail()
        Me.SynchrO_GMAILTableAdapter1 = New Synchronisation_Gmail.Dst_Synchro_GmailTableAdapters.SYNCHRO_GMAILTableAdapter()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.BubbleBarGmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlMain.SuspendLayout()
        Me.XtraTabPageContact.SuspendLayout()
        CType(Me.ProgressBarControl_GmailContacts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageCalendrier.SuspendLayout()
        CType(Me.Dst_Contacts1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dst_Synchro_Gmail1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BubbleBarGmail
        '
        Me.BubbleBarGmail.Alignment = DevComponents.DotNetBar.eBubbleButtonAlignment.Center
        Me.BubbleBarGmail.AntiAlias = True
        Me.BubbleBarGmail.BackColor = System.Drawing.Color.Transparent
        Me.BubbleBarGmail.ButtonBackAreaStyle.BackColor = System.Drawing.Color.Transparent
        Me.BubbleBarGmail.ButtonBackAreaStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BubbleBarGmail.ButtonBackAreaStyle.PaddingBottom = 3
        Me.BubbleBarGmail.ButtonBackAreaStyle.PaddingLeft = 3
        Me.BubbleBarGmail.ButtonBackAreaStyle.PaddingRight = 3
        Me.BubbleBarGmail.ButtonBackAreaStyle.PaddingTop = 3
        Me.BubbleBarGmail.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BubbleBarGmail.ImageSizeLarge = New System.Drawing.Size(150, 150)
        Me.BubbleBarGmail.ImageSizeNormal = New System.Drawing.Size(100, 100)
        Me.BubbleBarGmail.Location = New System.Drawing.Point(0, 398)
        Me.BubbleBarGmail.MouseOverTabColors.BorderColor = System.Drawing.SystemColors.Highlight
        Me.BubbleBarGmail.Name = "BubbleBarGmail"
        Me.BubbleBarGmail.SelectedTab = Me.BubbleBarTab1
        Me.BubbleBarGmail.SelectedTabColors.BorderColor = System.Drawing.Color.Black
        Me.BubbleBarGmail.Size = New System.Drawing.Size(404, 120)
        Me.BubbleBarGmail.TabIndex = 6
        Me.BubbleBarGmail.Tabs.Add(Me.BubbleBarTab1)
        Me.BubbleBarGmail.TabsVisible = False
        Me.BubbleBarGmail.Text = "BubbleBar1"
        '
        'BubbleBarTab1
        '
        Me.BubbleBarTab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.BubbleBarTab1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.BubbleBarTab1.Buttons.AddRange(New DevComponents.DotNetBar.BubbleButton() {Me.BubbleButton_Contacts, Me.BubbleButton_Calendrier, Me.BubbleButton_Documents, Me.BubbleButton_Options})
        Me.BubbleBarTab1.DarkBorderColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.BubbleBarTab1.LightBorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BubbleBarTab1.Name = "BubbleBarTab1"
        Me.BubbleBarTab1.PredefinedColor = DevComponents.DotNetBar.eTabItemColor.Blue
        Me.BubbleBarTab1.Text = "BubbleBarTab1"
        Me.BubbleBarTab1.TextColor = System.Drawing.Color.Black
        '
        'BubbleButton_Contacts
        '
        Me.BubbleButton_Contacts.Image = CType(resources.GetObject("BubbleButton_Contacts.Image"), System.Drawing.Image)
        Me.BubbleButton_Contacts.ImageLarge = CType(resources.GetObject("BubbleButton_Contacts.ImageLarge"), System.Drawing.Image)
        Me.BubbleButton_Contacts.Name = "BubbleButton_Contacts"
        Me.BubbleButton_Contacts.TooltipText = "Synchroniser les Contacts"
        '
        'BubbleButton_Calendrier
        '
        Me.BubbleButton_Calendrier.Image = CType(resources.GetObject("BubbleButton_Calendrier.Image"), System.Drawing.Image)
        Me.BubbleButton_Calendrier.ImageLarge = CType(resources.GetObject("BubbleButton_Calendrier.ImageLarge"), System.Drawing.Image)
        Me.BubbleButton_Calendrier.Name = "BubbleButton_Calendrier"
        Me.BubbleButton_Calendrier.TooltipText = "Synchroniser le Calendrier"
        '
        'BubbleButton_Documents
        '
        Me.BubbleButton_Documents.Image = CType(resources.GetObject("BubbleButton_Documents.Image"), System.Drawing.Image)
        Me.BubbleButton_Documents.ImageLarge = CType(resources.GetObject("BubbleButton_Documents.ImageLarge"), System.Drawing.Image)
        Me.BubbleButton_Documents.Name = "BubbleButton_Documents"
        Me.BubbleButton_Documents.TooltipText = "Synchroniser les Documents"
        Me.BubbleButton_Documents.Visible = False
        '
        'BubbleButton_Options
        '
        Me.BubbleButton_Options.Image = CType(resources.GetObject("BubbleButton_Options.Image"), System.Drawing.Image)
        Me.BubbleButton_Options.ImageLarge = CType(resources.GetObject("BubbleButton_Options.ImageLarge"), System.Drawing.Image)
        Me.BubbleButton_Options.Name = "BubbleButton_Options"
        Me.BubbleButton_Options.Visible = False
        '
        'XtraTabControlMain
        '
        Me.XtraTabControlMain.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.XtraTabControlMain.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.XtraTabControlMain.Appearance.Options.UseBackColor = True
        Me.XtraTabControlMain.AppearancePage.PageClient.BackColor = System.Drawing.Color.Transparent
        Me.XtraTabControlMain.AppearancePage.PageClient.BackColor2 = System.Drawing.Color.Transparent
        Me.XtraTabControlMain.AppearancePage.PageClient.Options.UseBackColor = True
        Me.XtraTabControlMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.XtraTabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControlMain.Name = "XtraTabControlMain"
        Me.XtraTabControlMain.SelectedTabPage = Me.XtraTabPageContact
        Me.XtraTabControlMain.Size = New System.Drawing.Size(404, 398)
        Me.XtraTabControlMain.TabIndex = 9
        Me.XtraTabControlMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageContact, Me.XtraTabPageCalendrier})
        '
        'XtraTabPageContact
        '
        Me.XtraTabPageContact.Appearance.PageClient.BackColor = System.Drawing.Color.Transparent
        Me.XtraTabPageContact.Appearance.PageClient.Options.UseBackColor = True
        Me.XtraTabPageContact.Controls.Add(Me.ReflectionImage1)
        Me.XtraTabPageContact.Controls.Add(Me.LabelControl1)
        Me.XtraTabPageContact.Controls.Add(Me.lblInfosActionContacts)
        Me.XtraTabPageContact.Controls.Add(Me.ProgressBarControl_GmailContacts)
        Me.XtraTabPageContact.Controls.Add(Me.BtnSynchroContact)
        Me.XtraTabPageContact.Name = "XtraTabPageContact"
        Me.XtraTabPageContact.Size = New System.Drawing.Size(397, 370)
        Me.XtraTabPageContact.Text = "Contact"
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.BackColor = System.Drawing.Color.Transparent
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = CType(resources.GetObject("ReflectionImage1.Image"), System.Drawing.Image)
        Me.ReflectionImage1.Location = New System.Drawing.Point(3, 3)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(87, 122)
        Me.ReflectionImage1.TabIndex = 7
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Freestyle Script", 65.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(100, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(190, 102)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Contacts"
        '
        'lblInfosActionContacts
        '
        Me.lblInfosActionContacts.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblInfosActionContacts.Appearance.Options.UseFont = True
        Me.lblInfosActionContacts.Appearance.Options.UseTextOptions = True
        Me.lblInfosActionContacts.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblInfosActionContacts.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblInfosActionContacts.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblInfosActionContacts.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lblInfosActionContacts.Location = New System.Drawing.Point(7, 344)
        Me.lblInfosActionContacts.Name = "lblInfosActionContacts"
        Me.lblInfosActionContacts.Size = New System.Drawing.Size(387, 13)
        Me.lblInfosActionContacts.TabIndex = 9
        Me.lblInfosActionContacts.Text = "infos"
        '
        'ProgressBarControl_GmailContacts
        '
        Me.ProgressBarControl_GmailContacts.Location = New System.Drawing.Point(10, 316)
        Me.ProgressBarControl_GmailContacts.Name = "ProgressBarControl_GmailContacts"
        Me.ProgressBarControl_GmailContacts.Properties.ShowTitle = True
        Me.ProgressBarControl_GmailContacts.Size = New System.Drawing.Size(372, 25)
        Me.ProgressBarControl_GmailContacts.TabIndex = 8
        '
        'BtnSynchroContact
        '
        Me.BtnSynchroContact.Appearance.Options.UseTextOptions = True
        Me.BtnSynchroContact.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.BtnSynchroContact.Location = New System.Drawing.Point(112, 249)
        Me.BtnSynchroContact.Name = "BtnSynchroContact"
        Me.BtnSynchroContact.Size = New System.Drawing.Size(169, 54)
        Me.BtnSynchroContact.TabIndex = 5
        Me.BtnSynchroContact.Text = "Synchroniser les Contacts"
        '
        'XtraTabPageCalendrier
        '
        Me.XtraTabPageCalendrier.Controls.Add(Me.LabelControl2)
        Me.XtraTabPageCalendrier.Controls.Add(Me.ReflectionImage2)
        Me.XtraTabPageCalendrier.Name = "XtraTabPageCalendrier"
        Me.XtraTabPageCalendrier.Size = New System.Drawing.Size(397, 370)
        Me.XtraTabPageCalendrier.Text = "Calendrier"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Freestyle Script", 65.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseBackColor = True
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(100, 0)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(231, 102)
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "Calendrier"
        '
        'ReflectionImage2
        '
        Me.ReflectionImage2.BackColor = System.Drawing.Color.Transparent
        Me.ReflectionImage2.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage2.Image = CType(resources.GetObject("ReflectionImage2.Image"), System.Drawing.Image)
        Me.ReflectionImage2.Location = New System.Drawing.Point(3, 3)
        Me.ReflectionImage2.Name = "ReflectionImage2"
        Me.ReflectionImage2.Size = New System.Drawing.Size(81, 125)
        Me.ReflectionImage2.TabIndex = 8
        '
        'Dst_Contacts1
        '
        Me.Dst_Contacts1.DataSetName = "Dst_Contacts"
        Me.Dst_Contacts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ContactTableAdapter1
        '
        Me.ContactTableAdapter1.ClearBeforeFill = True
        '
        'Dst_Synchro_Gmail1
        '
        Me.Dst_Synchro_Gmail1.DataSetName = "Dst_Synchro_Gmail"
        Me.Dst_Synchro_Gmail1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SynchrO_GMAILTableAdapter1
        '
        Me.SynchrO_GMAILTableAdapter1.ClearBeforeFill = True
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Valentine"
        '
        'FrmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 518)
        Me.Controls.Add(Me.XtraTabControlMain)
        Me.Controls.Add(Me.BubbleBarGmail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrincipal"
        Me.Text = "Synchronisation Gmail"
        CType(Me.BubbleBarGmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlMain.ResumeLayout(False)
        Me.XtraTabPageContact.ResumeLayout(False)
        Me.XtraTabPageContact.PerformLayout()
        CType(Me.ProgressBarControl_GmailContacts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageCalendrier.ResumeLayout(False)
        Me.XtraTabPageCalendrier.PerformLayout()
        CType(Me.Dst_Contacts1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dst_Synchro_Gmail1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents BubbleBarGmail As DevComponents.DotNetBar.BubbleBar
    Friend WithEvents BubbleBarTab1 As DevComponents.DotNetBar.BubbleBarTab
    Private WithEvents BubbleButton_Contacts As DevComponents.DotNetBar.BubbleButton
    Private WithEvents BubbleButton_Calendrier As DevComponents.DotNetBar.BubbleButton
    Private WithEvents BubbleButton_Documents As DevComponents.DotNetBar.BubbleButton
    Private WithEvents BubbleButton_Options As DevComponents.DotNetBar.BubbleButton
    Friend WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents ReflectionImage2 As DevComponents.DotNetBar.Controls.ReflectionImage
    Private WithEvents XtraTabControlMain As DevExpress.XtraTab.XtraTabControl
    Private WithEvents XtraTabPageContact As DevExpress.XtraTab.XtraTabPage
    Private WithEvents XtraTabPageCalendrier As DevExpress.XtraTab.XtraTabPage
    Private WithEvents BtnSynchroContact As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Dst_Contacts1 As Dst_Contacts
    Friend WithEvents ContactTableAdapter1 As Dst_ContactsTableAdapters.CONTACTTableAdapter
    Friend WithEvents Dst_Synchro_Gmail1 As Dst_Synchro_Gmail
    Friend WithEvents SynchrO_GMAILTableAdapter1 As Dst_Synchro_GmailTableAdapters.SYNCHRO_GMAILTableAdapter
    Private WithEvents ProgressBarControl_GmailContacts As DevExpress.XtraEditors.ProgressBarControl
    Private WithEvents lblInfosActionContacts As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
End Class
