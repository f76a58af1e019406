<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_RechercheMaJ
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_RechercheMaJ))
    Me.hle_PlusInformations = New DevExpress.XtraEditors.HyperLinkEdit()
    Me.lbl_TEXTE = New DevExpress.XtraEditors.LabelControl()
    Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
    Me.btn_OK = New DevExpress.XtraEditors.SimpleButton()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.Image_Logo = New DevExpress.XtraEditors.PictureEdit()
    CType(Me.hle_PlusInformations.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel1.SuspendLayout()
    CType(Me.Image_Logo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'hle_PlusInformations
    '
    Me.hle_PlusInformations.CausesValidation = False
    Me.hle_PlusInformations.Dock = System.Windows.Forms.DockStyle.Fill
    Me.hle_PlusInformations.EditValue = "http://www.editeur.example/2015/doc_logiciel/APropos/ValneNia5/Historique.xml"
    Me.hle_PlusInformations.Location = New System.Drawing.Point(63, 59)
    Me.hle_PlusInformations.Name = "hle_PlusInformations"
    Me.hle_PlusInformations.Properties.AllowFocused = False
    Me.hle_PlusInformations.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.hle_PlusInformations.Properties.Appearance.Options.UseBackColor = True
    Me.hle_PlusInformations.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.hle_PlusInformations.Properties.Caption = "Plus d'informations..."
    Me.hle_PlusInformations.Properties.Image = CType(resources.GetObject("hle_PlusInformations.Properties.Image"), System.Drawing.Image)
    Me.hle_PlusInformations.Size = New System.Drawing.Size(279, 22)
    Me.hle_PlusInformations.TabIndex = 10
    Me.hle_PlusInformations.TabStop = False
    Me.hle_PlusInformations.Tag = ""
    '
    'lbl_TEXTE
    '
    Me.lbl_TEXTE.Appearance.Options.UseTextOptions = True
    Me.lbl_TEXTE.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
    Me.lbl_TEXTE.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
    Me.lbl_TEXTE.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.lbl_TEXTE.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.lbl_TEXTE.Dock = System.Windows.Forms.DockStyle.Top
    Me.lbl_TEXTE.Location = New System.Drawing.Point(63, 0)
    Me.lbl_TEXTE.Name = "lbl_TEXTE"
    Me.lbl_TEXTE.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
    Me.lbl_TEXTE.Size = New System.Drawing.Size(279, 59)
    Me.lbl_TEXTE.TabIndex = 8
    Me.lbl_TEXTE.Text = "La version {0} de {1} est disponible." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Souhaitez-vous la télécharger ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    '
    'btn_Annuler
    '
    Me.btn_Annuler.Location = New System.Drawing.Point(265, 6)
    Me.btn_Annuler.Name = "btn_Annuler"
    Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
    Me.btn_Annuler.TabIndex = 7
    Me.btn_Annuler.Text = "Plus tard"
    '
    'btn_OK
    '
    Me.btn_OK.Location = New System.Drawing.Point(184, 6)
    Me.btn_OK.Name = "btn_OK"
    Me.btn_OK.Size = New System.Drawing.Size(75, 23)
    Me.btn_OK.TabIndex = 6
    Me.btn_OK.Text = "Télécharger"
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.btn_Annuler)
    Me.Panel1.Controls.Add(Me.btn_OK)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel1.Location = New System.Drawing.Point(0, 86)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(342, 33)
    Me.Panel1.TabIndex = 11
    '
    'Image_Logo
    '
    Me.Image_Logo.Dock = System.Windows.Forms.DockStyle.Left
    Me.Image_Logo.EditValue = resources.GetObject("Image_Logo.EditValue")
    Me.Image_Logo.Location = New System.Drawing.Point(0, 0)
    Me.Image_Logo.Name = "Image_Logo"
    Me.Image_Logo.Properties.AllowFocused = False
    Me.Image_Logo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.Image_Logo.Properties.Appearance.Options.UseBackColor = True
    Me.Image_Logo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.Image_Logo.Properties.ShowMenu = False
    Me.Image_Logo.Size = New System.Drawing.Size(63, 86)
    Me.Image_Logo.TabIndex = 9
    '
    'frm_RechercheMaJ
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(342, 119)
    Me.Controls.Add(Me.hle_PlusInformations)
    Me.Controls.Add(Me.lbl_TEXTE)
    Me.Controls.Add(Me.Image_Logo)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frm_RechercheMaJ"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Mise à jour {0}"
    CType(Me.hle_PlusInformations.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    CType(Me.Image_Logo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Private WithEvents hle_PlusInformations As DevExpress.XtraEditors.HyperLinkEdit
  Private WithEvents Image_Logo As DevExpress.XtraEditors.PictureEdit
  Private WithEvents lbl_TEXTE As DevExpress.XtraEditors.LabelControl
  Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
  Private WithEvents btn_OK As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
