<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Options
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Options))
        Me.txt_login = New DevExpress.XtraEditors.TextEdit()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Valider = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_login = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_MdP = New DevExpress.XtraEditors.LabelControl()
        Me.txt_password = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_Group_General = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_proxypassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_proxyusername = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_proxyport = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_proxyname = New DevExpress.XtraEditors.TextEdit()
        Me.CheckEditProxy = New DevExpress.XtraEditors.CheckEdit()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        CType(Me.txt_login.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_proxypassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_proxyusername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_proxyport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_proxyname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditProxy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_login
        '
        Me.txt_login.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_login.Location = New System.Drawing.Point(88, 7)
        Me.txt_login.Name = "txt_login"
        Me.txt_login.Size = New System.Drawing.Size(143, 20)
        Me.txt_login.TabIndex = 0
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Image = CType(resources.GetObject("btn_Annuler.Image"), System.Drawing.Image)
        Me.btn_Annuler.Location = New System.Drawing.Point(171, 262)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 3
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_Valider
        '
        Me.btn_Valider.Image = CType(resources.GetObject("btn_Valider.Image"), System.Drawing.Image)
        Me.btn_Valider.Location = New System.Drawing.Point(90, 262)
        Me.btn_Valider.Name = "btn_Valider"
        Me.btn_Valider.Size = New System.Drawing.Size(75, 23)
        Me.btn_Valider.TabIndex = 2
        Me.btn_Valider.Text = "Valider"
        '
        'lbl_login
        '
        Me.lbl_login.Location = New System.Drawing.Point(7, 9)
        Me.lbl_login.Name = "lbl_login"
        Me.lbl_login.Size = New System.Drawing.Size(79, 13)
        Me.lbl_login.TabIndex = 3
        Me.lbl_login.Text = "Nom d'utilisateur"
        '
        'lbl_MdP
        '
        Me.lbl_MdP.Location = New System.Drawing.Point(7, 35)
        Me.lbl_MdP.Name = "lbl_MdP"
        Me.lbl_MdP.Size = New System.Drawing.Size(64, 13)
        Me.lbl_MdP.TabIndex = 5
        Me.lbl_MdP.Text = "Mot de passe"
        '
        'txt_password
        '
        Me.txt_password.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_password.Location = New System.Drawing.Point(88, 32)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(143, 20)
        Me.txt_password.TabIndex = 1
        '
        'lbl_Group_General
        '
        Me.lbl_Group_General.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Group_General.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Group_General.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_Group_General.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Group_General.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Group_General.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Group_General.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbl_Group_General.LineVisible = True
        Me.lbl_Group_General.Location = New System.Drawing.Point(10, 5)
        Me.lbl_Group_General.Name = "lbl_Group_General"
        Me.lbl_Group_General.Size = New System.Drawing.Size(234, 28)
        Me.lbl_Group_General.TabIndex = 9
        Me.lbl_Group_General.Text = "Identifiants TALSAVAN"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(2, 16)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(272, 23)
        Me.LabelControl1.TabIndex = 14
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(7, 88)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl2.TabIndex = 13
        Me.LabelControl2.Text = "Mot de passe"
        '
        'txt_proxypassword
        '
        Me.txt_proxypassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_proxypassword.Location = New System.Drawing.Point(88, 85)
        Me.txt_proxypassword.Name = "txt_proxypassword"
        Me.txt_proxypassword.Size = New System.Drawing.Size(143, 20)
        Me.txt_proxypassword.TabIndex = 11
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(7, 62)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Utilisateur"
        '
        'txt_proxyusername
        '
        Me.txt_proxyusername.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_proxyusername.Location = New System.Drawing.Point(88, 59)
        Me.txt_proxyusername.Name = "txt_proxyusername"
        Me.txt_proxyusername.Size = New System.Drawing.Size(143, 20)
        Me.txt_proxyusername.TabIndex = 10
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(7, 36)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl4.TabIndex = 18
        Me.LabelControl4.Text = "Port"
        '
        'txt_proxyport
        '
        Me.txt_proxyport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_proxyport.Location = New System.Drawing.Point(88, 33)
        Me.txt_proxyport.Name = "txt_proxyport"
        Me.txt_proxyport.Properties.Mask.EditMask = "f0"
        Me.txt_proxyport.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txt_proxyport.Size = New System.Drawing.Size(143, 20)
        Me.txt_proxyport.TabIndex = 16
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(7, 10)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(39, 13)
        Me.LabelControl5.TabIndex = 17
        Me.LabelControl5.Text = "Adresse"
        '
        'txt_proxyname
        '
        Me.txt_proxyname.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_proxyname.Location = New System.Drawing.Point(88, 7)
        Me.txt_proxyname.Name = "txt_proxyname"
        Me.txt_proxyname.Size = New System.Drawing.Size(143, 20)
        Me.txt_proxyname.TabIndex = 15
        '
        'CheckEditProxy
        '
        Me.CheckEditProxy.Location = New System.Drawing.Point(0, 14)
        Me.CheckEditProxy.Name = "CheckEditProxy"
        Me.CheckEditProxy.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CheckEditProxy.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.CheckEditProxy.Properties.Appearance.Options.UseFont = True
        Me.CheckEditProxy.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEditProxy.Properties.Caption = "Proxy"
        Me.CheckEditProxy.Size = New System.Drawing.Size(96, 19)
        Me.CheckEditProxy.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbl_MdP)
        Me.Panel1.Controls.Add(Me.txt_password)
        Me.Panel1.Controls.Add(Me.lbl_login)
        Me.Panel1.Controls.Add(Me.txt_login)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(10, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 66)
        Me.Panel1.TabIndex = 20
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelControl4)
        Me.Panel2.Controls.Add(Me.txt_proxyport)
        Me.Panel2.Controls.Add(Me.LabelControl5)
        Me.Panel2.Controls.Add(Me.txt_proxyname)
        Me.Panel2.Controls.Add(Me.LabelControl2)
        Me.Panel2.Controls.Add(Me.txt_proxypassword)
        Me.Panel2.Controls.Add(Me.LabelControl3)
        Me.Panel2.Controls.Add(Me.txt_proxyusername)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(10, 142)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(234, 114)
        Me.Panel2.TabIndex = 21
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CheckEditProxy)
        Me.Panel3.Controls.Add(Me.LabelControl1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(10, 99)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(234, 43)
        Me.Panel3.TabIndex = 22
        '
        'frm_Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 292)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_Group_General)
        Me.Controls.Add(Me.btn_Valider)
        Me.Controls.Add(Me.btn_Annuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(260, 164)
        Me.Name = "frm_Options"
        Me.Padding = New System.Windows.Forms.Padding(10, 5, 10, 10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options de connexion"
        CType(Me.txt_login.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_proxypassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_proxyusername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_proxyport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_proxyname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditProxy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lbl_login As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_Group_General As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_MdP As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_Valider As DevExpress.XtraEditors.SimpleButton
    Private WithEvents txt_login As DevExpress.XtraEditors.TextEdit
    Private WithEvents txt_password As DevExpress.XtraEditors.TextEdit
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_proxypassword As DevExpress.XtraEditors.TextEdit
    Private WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_proxyusername As DevExpress.XtraEditors.TextEdit
    Private WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_proxyport As DevExpress.XtraEditors.TextEdit
    Private WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_proxyname As DevExpress.XtraEditors.TextEdit
    Private WithEvents CheckEditProxy As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents Panel2 As Windows.Forms.Panel
    Friend WithEvents Panel3 As Windows.Forms.Panel
End Class
