<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_AjouterMembre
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
        Me.txt_NomComplet = New DevExpress.XtraEditors.TextEdit()
        Me.btn_OK = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_Nom = New DevExpress.XtraEditors.LabelControl()
        Me.chk_Ajouter = New DevExpress.XtraEditors.CheckEdit()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_Adresse = New DevExpress.XtraEditors.LabelControl()
        Me.txt_Adresse = New DevExpress.XtraEditors.TextEdit()
        Me.pe_Image = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.txt_NomComplet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_Ajouter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Adresse.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pe_Image.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_NomComplet
        '
        Me.txt_NomComplet.Location = New System.Drawing.Point(217, 12)
        Me.txt_NomComplet.Name = "txt_NomComplet"
        Me.txt_NomComplet.Size = New System.Drawing.Size(225, 20)
        Me.txt_NomComplet.TabIndex = 0
        '
        'btn_OK
        '
        Me.btn_OK.Enabled = False
        Me.btn_OK.Location = New System.Drawing.Point(286, 105)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 3
        Me.btn_OK.Text = "OK"
        '
        'lbl_Nom
        '
        Me.lbl_Nom.Location = New System.Drawing.Point(95, 15)
        Me.lbl_Nom.Name = "lbl_Nom"
        Me.lbl_Nom.Size = New System.Drawing.Size(68, 13)
        Me.lbl_Nom.TabIndex = 2
        Me.lbl_Nom.Text = "Nom complet :"
        '
        'chk_Ajouter
        '
        Me.chk_Ajouter.Location = New System.Drawing.Point(93, 80)
        Me.chk_Ajouter.Name = "chk_Ajouter"
        Me.chk_Ajouter.Properties.Caption = "Ajouter aux contacts"
        Me.chk_Ajouter.Size = New System.Drawing.Size(216, 19)
        Me.chk_Ajouter.TabIndex = 2
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Location = New System.Drawing.Point(367, 105)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 4
        Me.btn_Annuler.Text = "Annuler"
        '
        'lbl_Adresse
        '
        Me.lbl_Adresse.Location = New System.Drawing.Point(95, 48)
        Me.lbl_Adresse.Name = "lbl_Adresse"
        Me.lbl_Adresse.Size = New System.Drawing.Size(118, 13)
        Me.lbl_Adresse.TabIndex = 5
        Me.lbl_Adresse.Text = "Adresse de messagerie :"
        '
        'txt_Adresse
        '
        Me.txt_Adresse.Location = New System.Drawing.Point(217, 45)
        Me.txt_Adresse.Name = "txt_Adresse"
        Me.txt_Adresse.Size = New System.Drawing.Size(225, 20)
        Me.txt_Adresse.TabIndex = 1
        '
        'pe_Image
        '
        Me.pe_Image.EditValue = Global.Messages.My.Resources.Resources.businessperson_add_48
        Me.pe_Image.Location = New System.Drawing.Point(12, 11)
        Me.pe_Image.Name = "pe_Image"
        Me.pe_Image.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pe_Image.Properties.Appearance.Options.UseBackColor = True
        Me.pe_Image.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pe_Image.Properties.ReadOnly = True
        Me.pe_Image.Size = New System.Drawing.Size(77, 77)
        Me.pe_Image.TabIndex = 7
        '
        'frm_AjouterMembre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 135)
        Me.Controls.Add(Me.pe_Image)
        Me.Controls.Add(Me.txt_Adresse)
        Me.Controls.Add(Me.lbl_Adresse)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.chk_Ajouter)
        Me.Controls.Add(Me.lbl_Nom)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_NomComplet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_AjouterMembre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ajouter un nouveau membre"
        CType(Me.txt_NomComplet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_Ajouter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Adresse.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pe_Image.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pe_Image As DevExpress.XtraEditors.PictureEdit
    Private WithEvents btn_OK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents chk_Ajouter As DevExpress.XtraEditors.CheckEdit
    Private WithEvents lbl_Adresse As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_Adresse As DevExpress.XtraEditors.TextEdit
    Private WithEvents txt_NomComplet As DevExpress.XtraEditors.TextEdit
    Private WithEvents lbl_Nom As DevExpress.XtraEditors.LabelControl
End Class
