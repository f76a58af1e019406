<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Installation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Installation))
        Me.btn_Installer = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.ilbc_ListeLogiciel = New DevExpress.XtraEditors.ImageListBoxControl()
        Me.ImageListLogiciel = New System.Windows.Forms.ImageList()
        Me.lbl_TitreFenetre = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_InformationsProgrammes = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_LancerInstallation = New DevExpress.XtraEditors.LabelControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Image_Logo = New DevExpress.XtraEditors.PictureEdit()
        Me.pan_cbo_Image = New System.Windows.Forms.Panel()
        CType(Me.ilbc_ListeLogiciel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Image_Logo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_cbo_Image.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Installer
        '
        Me.btn_Installer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Installer.Location = New System.Drawing.Point(170, 27)
        Me.btn_Installer.Name = "btn_Installer"
        Me.btn_Installer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Installer.TabIndex = 0
        Me.btn_Installer.Text = "Installer"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.Location = New System.Drawing.Point(251, 27)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 1
        Me.btn_Annuler.Text = "Annuler"
        '
        'ilbc_ListeLogiciel
        '
        Me.ilbc_ListeLogiciel.Appearance.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilbc_ListeLogiciel.Appearance.Options.UseFont = True
        Me.ilbc_ListeLogiciel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ilbc_ListeLogiciel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ilbc_ListeLogiciel.ImageList = Me.ImageListLogiciel
        Me.ilbc_ListeLogiciel.Location = New System.Drawing.Point(5, 5)
        Me.ilbc_ListeLogiciel.Name = "ilbc_ListeLogiciel"
        Me.ilbc_ListeLogiciel.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ilbc_ListeLogiciel.Size = New System.Drawing.Size(319, 93)
        Me.ilbc_ListeLogiciel.TabIndex = 2
        '
        'ImageListLogiciel
        '
        Me.ImageListLogiciel.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListLogiciel.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageListLogiciel.TransparentColor = System.Drawing.Color.Transparent
        '
        'lbl_TitreFenetre
        '
        Me.lbl_TitreFenetre.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TitreFenetre.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lbl_TitreFenetre.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_TitreFenetre.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_TitreFenetre.Location = New System.Drawing.Point(0, 0)
        Me.lbl_TitreFenetre.Name = "lbl_TitreFenetre"
        Me.lbl_TitreFenetre.Padding = New System.Windows.Forms.Padding(3)
        Me.lbl_TitreFenetre.Size = New System.Drawing.Size(329, 29)
        Me.lbl_TitreFenetre.TabIndex = 3
        Me.lbl_TitreFenetre.Text = "L'installation de la mise à jour de {0} est prête"
        '
        'lbl_InformationsProgrammes
        '
        Me.lbl_InformationsProgrammes.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lbl_InformationsProgrammes.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_InformationsProgrammes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_InformationsProgrammes.Location = New System.Drawing.Point(0, 29)
        Me.lbl_InformationsProgrammes.Name = "lbl_InformationsProgrammes"
        Me.lbl_InformationsProgrammes.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.lbl_InformationsProgrammes.Size = New System.Drawing.Size(329, 35)
        Me.lbl_InformationsProgrammes.TabIndex = 4
        Me.lbl_InformationsProgrammes.Text = "Pour installer la mise à jour, vous devez fermer les programmes ci-dessous :"
        '
        'lbl_LancerInstallation
        '
        Me.lbl_LancerInstallation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_LancerInstallation.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lbl_LancerInstallation.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_LancerInstallation.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lbl_LancerInstallation.Location = New System.Drawing.Point(86, 3)
        Me.lbl_LancerInstallation.Name = "lbl_LancerInstallation"
        Me.lbl_LancerInstallation.Size = New System.Drawing.Size(238, 13)
        Me.lbl_LancerInstallation.TabIndex = 5
        Me.lbl_LancerInstallation.Text = "Cliquez sur 'Installer' pour commencer l'installation "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Image_Logo)
        Me.Panel1.Controls.Add(Me.btn_Annuler)
        Me.Panel1.Controls.Add(Me.btn_Installer)
        Me.Panel1.Controls.Add(Me.lbl_LancerInstallation)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 111)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(329, 56)
        Me.Panel1.TabIndex = 6
        '
        'Image_Logo
        '
        Me.Image_Logo.Dock = System.Windows.Forms.DockStyle.Left
        Me.Image_Logo.EditValue = CType(resources.GetObject("Image_Logo.EditValue"), Object)
        Me.Image_Logo.Location = New System.Drawing.Point(0, 0)
        Me.Image_Logo.Name = "Image_Logo"
        Me.Image_Logo.Properties.AllowFocused = False
        Me.Image_Logo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Image_Logo.Properties.Appearance.Options.UseBackColor = True
        Me.Image_Logo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Image_Logo.Properties.ShowMenu = False
        Me.Image_Logo.Size = New System.Drawing.Size(63, 56)
        Me.Image_Logo.TabIndex = 10
        '
        'pan_cbo_Image
        '
        Me.pan_cbo_Image.Controls.Add(Me.ilbc_ListeLogiciel)
        Me.pan_cbo_Image.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_cbo_Image.Location = New System.Drawing.Point(0, 64)
        Me.pan_cbo_Image.Name = "pan_cbo_Image"
        Me.pan_cbo_Image.Padding = New System.Windows.Forms.Padding(5)
        Me.pan_cbo_Image.Size = New System.Drawing.Size(329, 103)
        Me.pan_cbo_Image.TabIndex = 7
        '
        'frm_Installation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(329, 167)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pan_cbo_Image)
        Me.Controls.Add(Me.lbl_InformationsProgrammes)
        Me.Controls.Add(Me.lbl_TitreFenetre)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Installation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mise à jour PRIVILIX-BAT - Installation de la mise à jour"
        CType(Me.ilbc_ListeLogiciel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Image_Logo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_cbo_Image.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btn_Installer As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents ilbc_ListeLogiciel As DevExpress.XtraEditors.ImageListBoxControl
    Private WithEvents lbl_TitreFenetre As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_InformationsProgrammes As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_LancerInstallation As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Panel1 As Panel
    Private WithEvents pan_cbo_Image As Panel
    Private WithEvents ImageListLogiciel As ImageList
    Private WithEvents Image_Logo As DevExpress.XtraEditors.PictureEdit
End Class
