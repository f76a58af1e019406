<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Envoyer_Journal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Envoyer_Journal))
        Me.pan_Buttons = New DevExpress.XtraEditors.PanelControl()
        Me.btn_Valider = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.pan_Buttons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Buttons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pan_Buttons
        '
        Me.pan_Buttons.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pan_Buttons.Controls.Add(Me.btn_Valider)
        Me.pan_Buttons.Controls.Add(Me.btn_Annuler)
        Me.pan_Buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_Buttons.Location = New System.Drawing.Point(0, 224)
        Me.pan_Buttons.Name = "pan_Buttons"
        Me.pan_Buttons.Size = New System.Drawing.Size(699, 45)
        Me.pan_Buttons.TabIndex = 0
        '
        'btn_Valider
        '
        Me.btn_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Valider.Image = Global.Messages.My.Resources.Resources.check_24
        Me.btn_Valider.Location = New System.Drawing.Point(612, 7)
        Me.btn_Valider.Name = "btn_Valider"
        Me.btn_Valider.Size = New System.Drawing.Size(82, 31)
        Me.btn_Valider.TabIndex = 2
        Me.btn_Valider.Text = "Envoyer"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.Image = Global.Messages.My.Resources.Resources.delete_24
        Me.btn_Annuler.Location = New System.Drawing.Point(5, 7)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(82, 31)
        Me.btn_Annuler.TabIndex = 1
        Me.btn_Annuler.Text = "Annuler"
        '
        'frm_Envoyer_Journal
        '
        Me.AcceptButton = Me.btn_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Annuler
        Me.ClientSize = New System.Drawing.Size(699, 269)
        Me.Controls.Add(Me.pan_Buttons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Envoyer_Journal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choix pour l'ajout de mail dans le journal de documents"
        CType(Me.pan_Buttons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Buttons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Valider As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents pan_Buttons As DevExpress.XtraEditors.PanelControl
End Class
