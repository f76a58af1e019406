<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Calendrier_ProposerNouvelHoraire
    Inherits DevExpress.XtraEditors.XtraForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Calendrier_ProposerNouvelHoraire))
        Me.lbl_DateDebut = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Valider = New DevExpress.XtraEditors.SimpleButton()
        Me.group_Infos = New DevExpress.XtraEditors.GroupControl()
        Me.lbl_Infos = New DevExpress.XtraEditors.LabelControl()
        Me.DateHeure_Fin = New Messages.MyDateEdit()
        Me.DateHeure_Debut = New Messages.MyDateEdit()
        CType(Me.group_Infos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_Infos.SuspendLayout()
        CType(Me.DateHeure_Fin.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateHeure_Fin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateHeure_Debut.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateHeure_Debut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_DateDebut
        '
        Me.lbl_DateDebut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_DateDebut.Location = New System.Drawing.Point(12, 88)
        Me.lbl_DateDebut.Name = "lbl_DateDebut"
        Me.lbl_DateDebut.Size = New System.Drawing.Size(125, 13)
        Me.lbl_DateDebut.TabIndex = 4
        Me.lbl_DateDebut.Text = "Nouvelle heure de début :"
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl2.Location = New System.Drawing.Point(12, 114)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(109, 13)
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "Nouvelle heure de fin :"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.Image = My.Resources.Resources.delete_16
        Me.btn_Annuler.Location = New System.Drawing.Point(184, 137)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 3
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_Valider
        '
        Me.btn_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Valider.Image = My.Resources.Resources.clock_forward_16
        Me.btn_Valider.Location = New System.Drawing.Point(46, 137)
        Me.btn_Valider.Name = "btn_Valider"
        Me.btn_Valider.Size = New System.Drawing.Size(132, 23)
        Me.btn_Valider.TabIndex = 2
        Me.btn_Valider.Text = "Proposer une heure"
        '
        'group_Infos
        '
        Me.group_Infos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.group_Infos.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.group_Infos.Appearance.Options.UseFont = True
        Me.group_Infos.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.group_Infos.AppearanceCaption.Options.UseFont = True
        Me.group_Infos.CaptionImage = My.Resources.Resources.clock_16
        Me.group_Infos.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.group_Infos.CaptionImagePadding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.group_Infos.Controls.Add(Me.lbl_Infos)
        Me.group_Infos.Location = New System.Drawing.Point(12, 12)
        Me.group_Infos.Name = "group_Infos"
        Me.group_Infos.Size = New System.Drawing.Size(247, 67)
        Me.group_Infos.TabIndex = 8
        Me.group_Infos.Text = "Heure de la réunion actuelle"
        '
        'lbl_Infos
        '
        Me.lbl_Infos.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lbl_Infos.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Infos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_Infos.Location = New System.Drawing.Point(2, 23)
        Me.lbl_Infos.Name = "lbl_Infos"
        Me.lbl_Infos.Padding = New System.Windows.Forms.Padding(3)
        Me.lbl_Infos.Size = New System.Drawing.Size(243, 19)
        Me.lbl_Infos.TabIndex = 5
        Me.lbl_Infos.Text = "[DateOrigine]"
        '
        'DateHeure_Fin
        '
        Me.DateHeure_Fin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateHeure_Fin.Annule = False
        Me.DateHeure_Fin.EditValue = Nothing
        Me.DateHeure_Fin.Location = New System.Drawing.Point(143, 111)
        Me.DateHeure_Fin.Name = "DateHeure_Fin"
        Me.DateHeure_Fin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateHeure_Fin.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DateHeure_Fin.Properties.DisplayFormat.FormatString = "g"
        Me.DateHeure_Fin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateHeure_Fin.Properties.EditFormat.FormatString = "g"
        Me.DateHeure_Fin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateHeure_Fin.Properties.Mask.EditMask = "g"
        Me.DateHeure_Fin.Size = New System.Drawing.Size(116, 20)
        Me.DateHeure_Fin.TabIndex = 1
        '
        'DateHeure_Debut
        '
        Me.DateHeure_Debut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateHeure_Debut.Annule = False
        Me.DateHeure_Debut.EditValue = Nothing
        Me.DateHeure_Debut.Location = New System.Drawing.Point(143, 85)
        Me.DateHeure_Debut.Name = "DateHeure_Debut"
        Me.DateHeure_Debut.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.DateHeure_Debut.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateHeure_Debut.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DateHeure_Debut.Properties.DisplayFormat.FormatString = "g"
        Me.DateHeure_Debut.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateHeure_Debut.Properties.EditFormat.FormatString = "g"
        Me.DateHeure_Debut.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateHeure_Debut.Properties.Mask.EditMask = "g"
        Me.DateHeure_Debut.Size = New System.Drawing.Size(116, 20)
        Me.DateHeure_Debut.TabIndex = 0
        '
        'frm_Calendrier_ProposerNouvelHoraire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(271, 169)
        Me.Controls.Add(Me.group_Infos)
        Me.Controls.Add(Me.btn_Valider)
        Me.Controls.Add(Me.DateHeure_Fin)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.DateHeure_Debut)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.lbl_DateDebut)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(287, 207)
        Me.Name = "frm_Calendrier_ProposerNouvelHoraire"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Proposer une nouvelle heure : [Objet]"
        CType(Me.group_Infos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_Infos.ResumeLayout(False)
        CType(Me.DateHeure_Fin.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateHeure_Fin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateHeure_Debut.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateHeure_Debut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lbl_DateDebut As DevExpress.XtraEditors.LabelControl
    Private WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Valider As DevExpress.XtraEditors.SimpleButton
    Private WithEvents group_Infos As DevExpress.XtraEditors.GroupControl
    Private WithEvents lbl_Infos As DevExpress.XtraEditors.LabelControl
    Private WithEvents DateHeure_Debut As Messages.MyDateEdit
    Private WithEvents DateHeure_Fin As Messages.MyDateEdit
End Class
