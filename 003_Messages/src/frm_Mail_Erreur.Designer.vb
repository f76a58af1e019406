<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Mail_Erreur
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Mail_Erreur))
        Me.Memo_Erreur = New DevExpress.XtraEditors.MemoEdit()
        Me.lblErreur = New DevExpress.XtraEditors.LabelControl()
        CType(Me.Memo_Erreur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Memo_Erreur
        '
        Me.Memo_Erreur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Memo_Erreur.Location = New System.Drawing.Point(0, 38)
        Me.Memo_Erreur.Name = "Memo_Erreur"
        Me.Memo_Erreur.Properties.ReadOnly = True
        Me.Memo_Erreur.Size = New System.Drawing.Size(585, 393)
        Me.Memo_Erreur.TabIndex = 0
        '
        'lblErreur
        '
        Me.lblErreur.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErreur.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisWord
        Me.lblErreur.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lblErreur.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblErreur.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblErreur.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lblErreur.LineVisible = True
        Me.lblErreur.Location = New System.Drawing.Point(0, 0)
        Me.lblErreur.Name = "lblErreur"
        Me.lblErreur.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lblErreur.Size = New System.Drawing.Size(585, 38)
        Me.lblErreur.TabIndex = 2
        Me.lblErreur.Text = "LabelControl1"
        '
        'frm_Mail_Erreur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 431)
        Me.Controls.Add(Me.Memo_Erreur)
        Me.Controls.Add(Me.lblErreur)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Mail_Erreur"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rapport d'envoi et de réception des mails"
        CType(Me.Memo_Erreur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Memo_Erreur As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lblErreur As DevExpress.XtraEditors.LabelControl

End Class
