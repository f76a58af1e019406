<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CalendrierRepondre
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
        Me.btn_OK = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.rg_Commande = New DevExpress.XtraEditors.RadioGroup()
        Me.pic_Warning = New DevExpress.XtraEditors.PictureEdit()
        Me.lbl_Resume = New DevExpress.XtraEditors.LabelControl()
        CType(Me.rg_Commande.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Warning.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Image = Global.Messages.My.Resources.Resources.check_16
        Me.btn_OK.Location = New System.Drawing.Point(82, 173)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Image = Global.Messages.My.Resources.Resources.delete_16
        Me.btn_Annuler.Location = New System.Drawing.Point(163, 173)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 1
        Me.btn_Annuler.Text = "Annuler"
        '
        'rg_Commande
        '
        Me.rg_Commande.EditValue = CShort(1)
        Me.rg_Commande.Location = New System.Drawing.Point(70, 70)
        Me.rg_Commande.Name = "rg_Commande"
        Me.rg_Commande.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rg_Commande.Properties.Appearance.Options.UseBackColor = True
        Me.rg_Commande.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rg_Commande.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Modifier la réponse avant de l'envoyer."), New DevExpress.XtraEditors.Controls.RadioGroupItem(CShort(1), "Envoyer une réponse maintenant."), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Ne pas envoyer de réponse.")})
        Me.rg_Commande.Size = New System.Drawing.Size(238, 96)
        Me.rg_Commande.TabIndex = 2
        '
        'pic_Warning
        '
        Me.pic_Warning.EditValue = Global.Messages.My.Resources.Resources.sign_warning_48
        Me.pic_Warning.Location = New System.Drawing.Point(12, 12)
        Me.pic_Warning.Name = "pic_Warning"
        Me.pic_Warning.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pic_Warning.Properties.Appearance.Options.UseBackColor = True
        Me.pic_Warning.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic_Warning.Size = New System.Drawing.Size(52, 52)
        Me.pic_Warning.TabIndex = 3
        '
        'lbl_Resume
        '
        Me.lbl_Resume.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lbl_Resume.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Resume.Location = New System.Drawing.Point(70, 12)
        Me.lbl_Resume.Name = "lbl_Resume"
        Me.lbl_Resume.Size = New System.Drawing.Size(238, 52)
        Me.lbl_Resume.TabIndex = 4
        Me.lbl_Resume.Text = "Cette réunion sera acceptée et sera placée dans votre calendrier. Voulez-vous inc" &
    "lure les commentaires dans la réponse ?"
        '
        'frm_CalendrierRepondre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 206)
        Me.Controls.Add(Me.lbl_Resume)
        Me.Controls.Add(Me.pic_Warning)
        Me.Controls.Add(Me.rg_Commande)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_CalendrierRepondre"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "[Intitulé fenêtre]"
        CType(Me.rg_Commande.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Warning.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lbl_Resume As DevExpress.XtraEditors.LabelControl
    Private WithEvents pic_Warning As DevExpress.XtraEditors.PictureEdit
    Private WithEvents rg_Commande As DevExpress.XtraEditors.RadioGroup
    Private WithEvents btn_OK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
End Class
