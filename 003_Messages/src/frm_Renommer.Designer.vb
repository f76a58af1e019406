<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frm_Renommer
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
        Me.btn_OK = New DevExpress.XtraEditors.SimpleButton()
        Me.txt_Libelle = New DevExpress.XtraEditors.TextEdit()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txt_Libelle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Libelle
        '
        Me.lbl_Libelle.Location = New System.Drawing.Point(7, 12)
        Me.lbl_Libelle.Name = "lbl_Libelle"
        Me.lbl_Libelle.Size = New System.Drawing.Size(126, 13)
        Me.lbl_Libelle.TabIndex = 0
        Me.lbl_Libelle.Text = "Nouveau nom de la règle :"
        '
        'btn_OK
        '
        Me.btn_OK.Image = My.Resources.Resources.check_16
        Me.btn_OK.Location = New System.Drawing.Point(90, 57)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 1
        Me.btn_OK.Text = "OK"
        '
        'txt_Libelle
        '
        Me.txt_Libelle.Location = New System.Drawing.Point(7, 31)
        Me.txt_Libelle.Name = "txt_Libelle"
        Me.txt_Libelle.Size = New System.Drawing.Size(246, 20)
        Me.txt_Libelle.TabIndex = 0
        '
        'btn_Annuler
        '
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.Image = My.Resources.Resources.delete_16
        Me.btn_Annuler.Location = New System.Drawing.Point(177, 57)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 2
        Me.btn_Annuler.Text = "Annuler"
        '
        'frm_Renommer
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Annuler
        Me.ClientSize = New System.Drawing.Size(260, 89)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.txt_Libelle)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lbl_Libelle)
        Me.Name = "frm_Renommer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Renommer la règle {0}"
        CType(Me.txt_Libelle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lbl_Libelle As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_OK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents txt_Libelle As DevExpress.XtraEditors.TextEdit
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
End Class
