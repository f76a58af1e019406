<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Synchronisation_Calendrier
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Synchronisation_Calendrier))
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.lblInfosActionContacts = New DevExpress.XtraEditors.LabelControl()
        Me.ProgressBarControl_GmailCalendrier = New DevExpress.XtraEditors.ProgressBarControl()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.TimerdebutSync = New System.Windows.Forms.Timer(Me.components)
        Me.LabelControlTitre = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControlInfosCompteGmail = New DevExpress.XtraEditors.LabelControl()
        Me.UTILISATEURSBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DST_UTILISATEURS = New Synchronisation_Gmail.DST_UTILISATEURS()
        Me.UTILISATEURSTableAdapter = New Synchronisation_Gmail.DST_UTILISATEURSTableAdapters.UTILISATEURSTableAdapter()
        Me.SynchrO_GMAIL_CALENDAR1 = New Synchronisation_Gmail.SYNCHRO_GMAIL_CALENDAR()
        Me.SynchrO_GMAIL_CALENDARTableAdapter1 = New Synchronisation_Gmail.SYNCHRO_GMAIL_CALENDARTableAdapters.SYNCHRO_GMAIL_CALENDARTableAdapter()
        Me.RendezvouS_CATEGORIESTableAdapter1 = New Synchronisation_Gmail.Dst_RDVTableAdapters.RENDEZVOUS_CATEGORIESTableAdapter()
        Me.Dst_RDV1 = New Synchronisation_Gmail.Dst_RDV()
        CType(Me.ProgressBarControl_GmailCalendrier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTILISATEURSBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DST_UTILISATEURS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SynchrO_GMAIL_CALENDAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dst_RDV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.BackColor = System.Drawing.Color.Transparent
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ReflectionImage1.Image = CType(resources.GetObject("ReflectionImage1.Image"), System.Drawing.Image)
        Me.ReflectionImage1.Location = New System.Drawing.Point(0, 0)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(87, 136)
        Me.ReflectionImage1.TabIndex = 8
        '
        'lblInfosActionContacts
        '
        Me.lblInfosActionContacts.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblInfosActionContacts.Appearance.Options.UseFont = True
        Me.lblInfosActionContacts.Appearance.Options.UseTextOptions = True
        Me.lblInfosActionContacts.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblInfosActionContacts.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblInfosActionContacts.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblInfosActionContacts.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.lblInfosActionContacts.Location = New System.Drawing.Point(125, 101)
        Me.lblInfosActionContacts.Name = "lblInfosActionContacts"
        Me.lblInfosActionContacts.Size = New System.Drawing.Size(464, 13)
        Me.lblInfosActionContacts.TabIndex = 11
        Me.lblInfosActionContacts.Text = "Initialisation de la connexion ..."
        '
        'ProgressBarControl_GmailCalendrier
        '
        Me.ProgressBarControl_GmailCalendrier.Location = New System.Drawing.Point(125, 70)
        Me.ProgressBarControl_GmailCalendrier.Name = "ProgressBarControl_GmailCalendrier"
        Me.ProgressBarControl_GmailCalendrier.Properties.ShowTitle = True
        Me.ProgressBarControl_GmailCalendrier.Size = New System.Drawing.Size(464, 25)
        Me.ProgressBarControl_GmailCalendrier.TabIndex = 10
        '
        'TimerdebutSync
        '
        '
        'LabelControlTitre
        '
        Me.LabelControlTitre.Appearance.Font = New System.Drawing.Font("Tahoma", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControlTitre.Appearance.Options.UseFont = True
        Me.LabelControlTitre.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControlTitre.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControlTitre.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControlTitre.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.LabelControlTitre.LineVisible = True
        Me.LabelControlTitre.Location = New System.Drawing.Point(87, 0)
        Me.LabelControlTitre.Name = "LabelControlTitre"
        Me.LabelControlTitre.Size = New System.Drawing.Size(536, 34)
        Me.LabelControlTitre.TabIndex = 13
        Me.LabelControlTitre.Text = "Synchronisation du Calendrier Gmail  ..."
        '
        'LabelControlInfosCompteGmail
        '
        Me.LabelControlInfosCompteGmail.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControlInfosCompteGmail.Appearance.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelControlInfosCompteGmail.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelControlInfosCompteGmail.Appearance.Options.UseFont = True
        Me.LabelControlInfosCompteGmail.Appearance.Options.UseForeColor = True
        Me.LabelControlInfosCompteGmail.Appearance.Options.UseTextOptions = True
        Me.LabelControlInfosCompteGmail.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControlInfosCompteGmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelControlInfosCompteGmail.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelControlInfosCompteGmail.Location = New System.Drawing.Point(548, 34)
        Me.LabelControlInfosCompteGmail.Margin = New System.Windows.Forms.Padding(10)
        Me.LabelControlInfosCompteGmail.Name = "LabelControlInfosCompteGmail"
        Me.LabelControlInfosCompteGmail.Size = New System.Drawing.Size(75, 13)
        Me.LabelControlInfosCompteGmail.TabIndex = 15
        Me.LabelControlInfosCompteGmail.Text = "Compte Gmail : "
        '
        'UTILISATEURSBindingSource
        '
        Me.UTILISATEURSBindingSource.DataMember = "UTILISATEURS"
        Me.UTILISATEURSBindingSource.DataSource = Me.DST_UTILISATEURS
        '
        'DST_UTILISATEURS
        '
        Me.DST_UTILISATEURS.DataSetName = "DST_UTILISATEURS"
        Me.DST_UTILISATEURS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UTILISATEURSTableAdapter
        '
        Me.UTILISATEURSTableAdapter.ClearBeforeFill = True
        '
        'SynchrO_GMAIL_CALENDAR1
        '
        Me.SynchrO_GMAIL_CALENDAR1.DataSetName = "SYNCHRO_GMAIL_CALENDAR"
        Me.SynchrO_GMAIL_CALENDAR1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SynchrO_GMAIL_CALENDARTableAdapter1
        '
        Me.SynchrO_GMAIL_CALENDARTableAdapter1.ClearBeforeFill = True
        '
        'RendezvouS_CATEGORIESTableAdapter1
        '
        Me.RendezvouS_CATEGORIESTableAdapter1.ClearBeforeFill = True
        '
        'Dst_RDV1
        '
        Me.Dst_RDV1.DataSetName = "Dst_RDV"
        Me.Dst_RDV1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Synchronisation_Calendrier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 136)
        Me.Controls.Add(Me.LabelControlInfosCompteGmail)
        Me.Controls.Add(Me.LabelControlTitre)
        Me.Controls.Add(Me.lblInfosActionContacts)
        Me.Controls.Add(Me.ProgressBarControl_GmailCalendrier)
        Me.Controls.Add(Me.ReflectionImage1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Synchronisation_Calendrier"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Synchronisation du Calendrier"
        CType(Me.ProgressBarControl_GmailCalendrier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTILISATEURSBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DST_UTILISATEURS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SynchrO_GMAIL_CALENDAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dst_RDV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblInfosActionContacts As DevExpress.XtraEditors.LabelControl
    Private WithEvents ProgressBarControl_GmailCalendrier As DevExpress.XtraEditors.ProgressBarControl
    Private WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private WithEvents TimerdebutSync As System.Windows.Forms.Timer
    Private WithEvents LabelControlTitre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControlInfosCompteGmail As DevExpress.XtraEditors.LabelControl
    Private WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents UTILISATEURSTableAdapter As Synchronisation_Gmail.DST_UTILISATEURSTableAdapters.UTILISATEURSTableAdapter
    Friend WithEvents SynchrO_GMAIL_CALENDAR1 As Synchronisation_Gmail.SYNCHRO_GMAIL_CALENDAR
    Friend WithEvents SynchrO_GMAIL_CALENDARTableAdapter1 As Synchronisation_Gmail.SYNCHRO_GMAIL_CALENDARTableAdapters.SYNCHRO_GMAIL_CALENDARTableAdapter
    Friend WithEvents UTILISATEURSBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DST_UTILISATEURS As Synchronisation_Gmail.DST_UTILISATEURS
    Friend WithEvents RendezvouS_CATEGORIESTableAdapter1 As Synchronisation_Gmail.Dst_RDVTableAdapters.RENDEZVOUS_CATEGORIESTableAdapter
    Friend WithEvents Dst_RDV1 As Synchronisation_Gmail.Dst_RDV

End Class
