<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CreerListe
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
        Me.lbl_Libelle = New DevExpress.XtraEditors.LabelControl()
        Me.chk_Prive = New DevExpress.XtraEditors.CheckEdit()
        Me.txt_Edit = New DevExpress.XtraEditors.TextEdit()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Valider = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.chk_Prive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Edit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Libelle
        '
        Me.lbl_Libelle.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Libelle.Name = "lbl_Libelle"
        Me.lbl_Libelle.Size = New System.Drawing.Size(77, 13)
        Me.lbl_Libelle.TabIndex = 0
        Me.lbl_Libelle.Text = "Libellé de la liste"
        '
        'chk_Prive
        '
        Me.chk_Prive.Location = New System.Drawing.Point(346, 12)
        Me.chk_Prive.Name = "chk_Prive"
        Me.chk_Prive.Properties.Caption = "Privé"
        Me.chk_Prive.Size = New System.Drawing.Size(54, 19)
        Me.chk_Prive.TabIndex = 1
        '
        'txt_Edit
        '
        Me.txt_Edit.Location = New System.Drawing.Point(95, 11)
        Me.txt_Edit.Name = "txt_Edit"
        Me.txt_Edit.Properties.MaxLength = 255
        Me.txt_Edit.Size = New System.Drawing.Size(245, 20)
        Me.txt_Edit.TabIndex = 0
        '
        'btn_Annuler
        '
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.Image = My.Resources.Resources.delete_16
        Me.btn_Annuler.Location = New System.Drawing.Point(316, 38)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 3
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_Valider
        '
        Me.btn_Valider.Enabled = False
        Me.btn_Valider.Image = My.Resources.Resources.check_16
        Me.btn_Valider.Location = New System.Drawing.Point(235, 38)
        Me.btn_Valider.Name = "btn_Valider"
        Me.btn_Valider.Size = New System.Drawing.Size(75, 23)
        Me.btn_Valider.TabIndex = 2
        Me.btn_Valider.Text = "Valider"
        '
        'frm_CreerListe
        '
        Me.AcceptButton = Me.btn_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Annuler
        Me.ClientSize = New System.Drawing.Size(403, 69)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Valider)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.txt_Edit)
        Me.Controls.Add(Me.chk_Prive)
        Me.Controls.Add(Me.lbl_Libelle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_CreerListe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Création d'une nouvelle liste de diffusion"
        CType(Me.chk_Prive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Edit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents txt_Edit As DevExpress.XtraEditors.TextEdit
    Private WithEvents chk_Prive As DevExpress.XtraEditors.CheckEdit
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Valider As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lbl_Libelle As DevExpress.XtraEditors.LabelControl
End Class
