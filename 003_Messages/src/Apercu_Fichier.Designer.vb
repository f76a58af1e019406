<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Apercu_Fichier
	Inherits DevExpress.XtraEditors.XtraUserControl

	'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.chk_Avertir = New DevExpress.XtraEditors.CheckEdit()
        Me.btn_AfficherApercu = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_Titre = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_Resume = New DevExpress.XtraEditors.LabelControl()
        Me.pan_Controles = New DevExpress.XtraEditors.PanelControl()
        Me.Pan_Textes = New DevExpress.XtraEditors.PanelControl()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.lbl_AucunApercu = New DevExpress.XtraEditors.LabelControl()
        Me.PorgressPan_Patienter = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.MarqueeProgressBarControl1 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.Pan_Patienter = New DevExpress.XtraEditors.PanelControl()
        CType(Me.chk_Avertir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pan_Controles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Controles.SuspendLayout()
        CType(Me.Pan_Textes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Textes.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pan_Patienter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Patienter.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk_Avertir
        '
        Me.chk_Avertir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Avertir.EditValue = True
        Me.chk_Avertir.Location = New System.Drawing.Point(60, 56)
        Me.chk_Avertir.Name = "chk_Avertir"
        Me.chk_Avertir.Properties.Appearance.Options.UseTextOptions = True
        Me.chk_Avertir.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.chk_Avertir.Properties.Caption = "Toujours m'avertir avant d'afficher l'aperçu d'un fichier."
        Me.chk_Avertir.Size = New System.Drawing.Size(413, 19)
        Me.chk_Avertir.TabIndex = 0
        '
        'btn_AfficherApercu
        '
        Me.btn_AfficherApercu.Location = New System.Drawing.Point(60, 15)
        Me.btn_AfficherApercu.Name = "btn_AfficherApercu"
        Me.btn_AfficherApercu.Size = New System.Drawing.Size(156, 23)
        Me.btn_AfficherApercu.TabIndex = 1
        Me.btn_AfficherApercu.Text = "Afficher l'aperçu du fichier"
        '
        'lbl_Titre
        '
        Me.lbl_Titre.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Titre.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lbl_Titre.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Titre.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Titre.Location = New System.Drawing.Point(49, 0)
        Me.lbl_Titre.Name = "lbl_Titre"
        Me.lbl_Titre.Padding = New System.Windows.Forms.Padding(15, 5, 0, 0)
        Me.lbl_Titre.Size = New System.Drawing.Size(449, 31)
        Me.lbl_Titre.TabIndex = 3
        Me.lbl_Titre.Text = "Il est recommandé de n'afficher l'aperçu que des fichiers dont la source est fiab" &
    "le."
        '
        'lbl_Resume
        '
        Me.lbl_Resume.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Resume.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lbl_Resume.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Resume.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Resume.Location = New System.Drawing.Point(49, 31)
        Me.lbl_Resume.Name = "lbl_Resume"
        Me.lbl_Resume.Padding = New System.Windows.Forms.Padding(15, 15, 0, 5)
        Me.lbl_Resume.Size = New System.Drawing.Size(449, 46)
        Me.lbl_Resume.TabIndex = 4
        Me.lbl_Resume.Text = "Il se peut que l'aperçu du fichier n'affiche pas l'ensemble du contenu du fichier" &
    ". Pour afficher le contenu le plus complet et à jour possible, ouvrez le fichier" &
    "."
        '
        'pan_Controles
        '
        Me.pan_Controles.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pan_Controles.Appearance.Options.UseBackColor = True
        Me.pan_Controles.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_Controles.Controls.Add(Me.btn_AfficherApercu)
        Me.pan_Controles.Controls.Add(Me.chk_Avertir)
        Me.pan_Controles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_Controles.Location = New System.Drawing.Point(0, 77)
        Me.pan_Controles.Name = "pan_Controles"
        Me.pan_Controles.Size = New System.Drawing.Size(498, 364)
        Me.pan_Controles.TabIndex = 5
        '
        'Pan_Textes
        '
        Me.Pan_Textes.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Textes.Appearance.Options.UseBackColor = True
        Me.Pan_Textes.AutoSize = True
        Me.Pan_Textes.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Pan_Textes.Controls.Add(Me.lbl_Resume)
        Me.Pan_Textes.Controls.Add(Me.lbl_Titre)
        Me.Pan_Textes.Controls.Add(Me.PictureEdit1)
        Me.Pan_Textes.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Textes.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Textes.Name = "Pan_Textes"
        Me.Pan_Textes.Size = New System.Drawing.Size(498, 77)
        Me.Pan_Textes.TabIndex = 6
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureEdit1.EditValue = My.Resources.sign_warning_48
        Me.PictureEdit1.Location = New System.Drawing.Point(0, 0)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Size = New System.Drawing.Size(49, 77)
        Me.PictureEdit1.TabIndex = 2
        '
        'lbl_AucunApercu
        '
        Me.lbl_AucunApercu.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AucunApercu.Appearance.ForeColor = System.Drawing.Color.DarkGray
        Me.lbl_AucunApercu.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_AucunApercu.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lbl_AucunApercu.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lbl_AucunApercu.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbl_AucunApercu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_AucunApercu.Location = New System.Drawing.Point(0, 0)
        Me.lbl_AucunApercu.Name = "lbl_AucunApercu"
        Me.lbl_AucunApercu.Size = New System.Drawing.Size(498, 441)
        Me.lbl_AucunApercu.TabIndex = 2
        Me.lbl_AucunApercu.Text = "Aucun aperçu n'est disponible."
        '
        'PorgressPan_Patienter
        '
        Me.PorgressPan_Patienter.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PorgressPan_Patienter.Appearance.Options.UseBackColor = True
        Me.PorgressPan_Patienter.Appearance.Options.UseTextOptions = True
        Me.PorgressPan_Patienter.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PorgressPan_Patienter.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.PorgressPan_Patienter.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.PorgressPan_Patienter.AppearanceCaption.Options.UseFont = True
        Me.PorgressPan_Patienter.AppearanceCaption.Options.UseTextOptions = True
        Me.PorgressPan_Patienter.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PorgressPan_Patienter.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.PorgressPan_Patienter.AppearanceDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.PorgressPan_Patienter.AppearanceDescription.Options.UseFont = True
        Me.PorgressPan_Patienter.AppearanceDescription.Options.UseTextOptions = True
        Me.PorgressPan_Patienter.AppearanceDescription.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PorgressPan_Patienter.AppearanceDescription.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.PorgressPan_Patienter.Caption = "Veuillez patientez"
        Me.PorgressPan_Patienter.Cursor = System.Windows.Forms.Cursors.Default
        Me.PorgressPan_Patienter.Description = "Chargement de l'aperçu du fichier en cours ..."
        Me.PorgressPan_Patienter.Location = New System.Drawing.Point(15, 5)
        Me.PorgressPan_Patienter.Name = "PorgressPan_Patienter"
        Me.PorgressPan_Patienter.Size = New System.Drawing.Size(262, 47)
        Me.PorgressPan_Patienter.TabIndex = 2
        '
        'MarqueeProgressBarControl1
        '
        Me.MarqueeProgressBarControl1.EditValue = 0
        Me.MarqueeProgressBarControl1.Location = New System.Drawing.Point(15, 77)
        Me.MarqueeProgressBarControl1.Name = "MarqueeProgressBarControl1"
        Me.MarqueeProgressBarControl1.Size = New System.Drawing.Size(262, 18)
        Me.MarqueeProgressBarControl1.TabIndex = 3
        '
        'Pan_Patienter
        '
        Me.Pan_Patienter.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Patienter.Appearance.Options.UseBackColor = True
        Me.Pan_Patienter.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Pan_Patienter.Controls.Add(Me.PorgressPan_Patienter)
        Me.Pan_Patienter.Controls.Add(Me.MarqueeProgressBarControl1)
        Me.Pan_Patienter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pan_Patienter.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Patienter.Name = "Pan_Patienter"
        Me.Pan_Patienter.Size = New System.Drawing.Size(498, 441)
        Me.Pan_Patienter.TabIndex = 4
        Me.Pan_Patienter.Visible = False
        '
        'Apercu_Fichier
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pan_Controles)
        Me.Controls.Add(Me.Pan_Textes)
        Me.Controls.Add(Me.lbl_AucunApercu)
        Me.Controls.Add(Me.Pan_Patienter)
        Me.Name = "Apercu_Fichier"
        Me.Size = New System.Drawing.Size(498, 441)
        CType(Me.chk_Avertir.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pan_Controles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Controles.ResumeLayout(False)
        CType(Me.Pan_Textes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Textes.ResumeLayout(False)
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pan_Patienter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Patienter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btn_AfficherApercu As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lbl_Titre As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_Resume As DevExpress.XtraEditors.LabelControl
    Private WithEvents chk_Avertir As DevExpress.XtraEditors.CheckEdit
    Private WithEvents pan_Controles As DevExpress.XtraEditors.PanelControl
    Private WithEvents Pan_Textes As DevExpress.XtraEditors.PanelControl
    Private WithEvents lbl_AucunApercu As DevExpress.XtraEditors.LabelControl
    Private WithEvents PorgressPan_Patienter As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents MarqueeProgressBarControl1 As DevExpress.XtraEditors.MarqueeProgressBarControl
    Private WithEvents Pan_Patienter As DevExpress.XtraEditors.PanelControl
    Private WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
End Class
