<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Regles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Regles))
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Valider = New DevExpress.XtraEditors.SimpleButton()
        Me.txt_TitreRegle = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_TitreRegle = New DevExpress.XtraEditors.LabelControl()
        Me.Editeur_Regle = New Global.Messages.Editeur_Regle()
        CType(Me.txt_TitreRegle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.Image = My.Resources.Resources.delete_16
        Me.btn_Annuler.Location = New System.Drawing.Point(366, 397)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 0
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_Valider
        '
        Me.btn_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Valider.Image = My.Resources.Resources.check_16
        Me.btn_Valider.Location = New System.Drawing.Point(285, 397)
        Me.btn_Valider.Name = "btn_Valider"
        Me.btn_Valider.Size = New System.Drawing.Size(75, 23)
        Me.btn_Valider.TabIndex = 1
        Me.btn_Valider.Text = "Valider"
        '
        'txt_TitreRegle
        '
        Me.txt_TitreRegle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_TitreRegle.Location = New System.Drawing.Point(92, 9)
        Me.txt_TitreRegle.Name = "txt_TitreRegle"
        Me.txt_TitreRegle.Size = New System.Drawing.Size(349, 20)
        Me.txt_TitreRegle.TabIndex = 3
        '
        'lbl_TitreRegle
        '
        Me.lbl_TitreRegle.Location = New System.Drawing.Point(12, 12)
        Me.lbl_TitreRegle.Name = "lbl_TitreRegle"
        Me.lbl_TitreRegle.Size = New System.Drawing.Size(74, 13)
        Me.lbl_TitreRegle.TabIndex = 4
        Me.lbl_TitreRegle.Text = "Nom de la régle"
        '
        'Editeur_Regle
        '
        Me.Editeur_Regle.Action = Global.Messages.Editeur_Regle.tTypeAction.Deplacer_Copie_Dans_Dossier
        Me.Editeur_Regle.Action_Valeur = ""
        Me.Editeur_Regle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Editeur_Regle.Filtre = ""
        Me.Editeur_Regle.LectureSeule = False
        Me.Editeur_Regle.Location = New System.Drawing.Point(12, 35)
        Me.Editeur_Regle.Name = "Editeur_Regle"
        Me.Editeur_Regle.Size = New System.Drawing.Size(436, 356)
        Me.Editeur_Regle.TabIndex = 2
        '
        'frm_Regles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 428)
        Me.Controls.Add(Me.lbl_TitreRegle)
        Me.Controls.Add(Me.txt_TitreRegle)
        Me.Controls.Add(Me.Editeur_Regle)
        Me.Controls.Add(Me.btn_Valider)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Regles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Editeur de règle"
        CType(Me.txt_TitreRegle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lbl_TitreRegle As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_TitreRegle As DevExpress.XtraEditors.TextEdit
    Private WithEvents Editeur_Regle As Global.Messages.Editeur_Regle
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Valider As DevExpress.XtraEditors.SimpleButton
End Class
