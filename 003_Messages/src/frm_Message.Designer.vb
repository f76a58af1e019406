<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Message
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ts_Actions = New System.Windows.Forms.ToolStrip()
        Me.btn_Envoyer = New System.Windows.Forms.ToolStripButton()
        Me.btn_Enregistrer = New System.Windows.Forms.ToolStripButton()
        Me.btn_Joindre = New System.Windows.Forms.ToolStripButton()
        Me.btn_Repondre = New System.Windows.Forms.ToolStripButton()
        Me.btn_RepondreTous = New System.Windows.Forms.ToolStripButton()
        Me.btn_Transferer = New System.Windows.Forms.ToolStripButton()
        Me.btn_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_Imprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ReproduireMiseEnForme = New System.Windows.Forms.ToolStripButton()
        Me.tlp_Entete = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_De = New DevExpress.XtraEditors.LabelControl()
        Me.txt_De = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_A = New DevExpress.XtraEditors.LabelControl()
        Me.txt_A = New Messages.ChampAdresseDestinataire()
        Me.lbl_Cc = New DevExpress.XtraEditors.LabelControl()
        Me.txt_Cc = New Messages.ChampAdresseDestinataire()
        Me.lbl_Cci = New DevExpress.XtraEditors.LabelControl()
        Me.txt_Cci = New Messages.ChampAdresseDestinataire()
        Me.lbl_Objet = New DevExpress.XtraEditors.LabelControl()
        Me.txt_Objet = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_PJ = New DevExpress.XtraEditors.LabelControl()
        Me.lst_PJ = New System.Windows.Forms.ListBox()
        Me.txt_Message = New Messages.MyRichTextBox()
        Me.ts_Actions.SuspendLayout()
        Me.tlp_Entete.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts_Actions
        '
        Me.ts_Actions.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Actions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Envoyer, Me.btn_Enregistrer, Me.btn_Joindre, Me.btn_Repondre, Me.btn_RepondreTous, Me.btn_Transferer, Me.btn_Supprimer, Me.btn_Imprimer, Me.btn_ReproduireMiseEnForme})
        Me.ts_Actions.Name = "ts_Actions"
        Me.btn_Envoyer.Name = "btn_Envoyer"
        Me.btn_Envoyer.Text = "Envoyer"
        Me.btn_Enregistrer.Name = "btn_Enregistrer"
        Me.btn_Enregistrer.Text = "Enregistrer"
        Me.btn_Joindre.Name = "btn_Joindre"
        Me.btn_Joindre.Text = "Joindre un fichier"
        Me.btn_Repondre.Name = "btn_Repondre"
        Me.btn_Repondre.Text = "Répondre"
        Me.btn_RepondreTous.Name = "btn_RepondreTous"
        Me.btn_RepondreTous.Text = "Répondre à tous"
        Me.btn_Transferer.Name = "btn_Transferer"
        Me.btn_Transferer.Text = "Transférer"
        Me.btn_Supprimer.Name = "btn_Supprimer"
        Me.btn_Supprimer.Text = "Supprimer"
        Me.btn_Imprimer.Name = "btn_Imprimer"
        Me.btn_Imprimer.Text = "Imprimer"
        Me.btn_ReproduireMiseEnForme.CheckOnClick = True
        Me.btn_ReproduireMiseEnForme.Name = "btn_ReproduireMiseEnForme"
        Me.btn_ReproduireMiseEnForme.Text = "Reproduire la mise en forme"
        '
        'tlp_Entete
        '
        Me.tlp_Entete.ColumnCount = 2
        Me.tlp_Entete.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlp_Entete.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_Entete.Controls.Add(Me.lbl_De, 0, 0)
        Me.tlp_Entete.Controls.Add(Me.txt_De, 1, 0)
        Me.tlp_Entete.Controls.Add(Me.lbl_A, 0, 1)
        Me.tlp_Entete.Controls.Add(Me.txt_A, 1, 1)
        Me.tlp_Entete.Controls.Add(Me.lbl_Cc, 0, 2)
        Me.tlp_Entete.Controls.Add(Me.txt_Cc, 1, 2)
        Me.tlp_Entete.Controls.Add(Me.lbl_Cci, 0, 3)
        Me.tlp_Entete.Controls.Add(Me.txt_Cci, 1, 3)
        Me.tlp_Entete.Controls.Add(Me.lbl_Objet, 0, 4)
        Me.tlp_Entete.Controls.Add(Me.txt_Objet, 1, 4)
        Me.tlp_Entete.Controls.Add(Me.lbl_PJ, 0, 5)
        Me.tlp_Entete.Controls.Add(Me.lst_PJ, 1, 5)
        Me.tlp_Entete.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp_Entete.Height = 200
        Me.tlp_Entete.Name = "tlp_Entete"
        Me.tlp_Entete.RowCount = 6
        For i As Integer = 0 To 4
            Me.tlp_Entete.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Next
        Me.tlp_Entete.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.lbl_De.Text = "De :"
        Me.lbl_A.Text = "À :"
        Me.lbl_Cc.Text = "Cc :"
        Me.lbl_Cci.Text = "Cci :"
        Me.lbl_Objet.Text = "Objet :"
        Me.lbl_PJ.Text = "Pièces jointes :"
        Me.txt_De.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_De.Name = "txt_De"
        Me.txt_De.Properties.ReadOnly = True
        Me.txt_A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_A.Name = "txt_A"
        Me.txt_Cc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Cc.Name = "txt_Cc"
        Me.txt_Cci.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Cci.Name = "txt_Cci"
        Me.txt_Objet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Objet.Name = "txt_Objet"
        Me.lst_PJ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_PJ.Name = "lst_PJ"
        '
        'txt_Message
        '
        Me.txt_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Message.Name = "txt_Message"
        '
        'frm_Message
        '
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Controls.Add(Me.txt_Message)
        Me.Controls.Add(Me.tlp_Entete)
        Me.Controls.Add(Me.ts_Actions)
        Me.Name = "frm_Message"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Message"
        Me.ts_Actions.ResumeLayout(False)
        Me.ts_Actions.PerformLayout()
        Me.tlp_Entete.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private WithEvents ts_Actions As System.Windows.Forms.ToolStrip
    Private WithEvents btn_Envoyer As System.Windows.Forms.ToolStripButton
    Private WithEvents btn_Enregistrer As System.Windows.Forms.ToolStripButton
    Private WithEvents btn_Joindre As System.Windows.Forms.ToolStripButton
    Private WithEvents btn_Repondre As System.Windows.Forms.ToolStripButton
    Private WithEvents btn_RepondreTous As System.Windows.Forms.ToolStripButton
    Private WithEvents btn_Transferer As System.Windows.Forms.ToolStripButton
    Private WithEvents btn_Supprimer As System.Windows.Forms.ToolStripButton
    Private WithEvents btn_Imprimer As System.Windows.Forms.ToolStripButton
    Private WithEvents btn_ReproduireMiseEnForme As System.Windows.Forms.ToolStripButton
    Private WithEvents tlp_Entete As System.Windows.Forms.TableLayoutPanel
    Private WithEvents lbl_De As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_De As DevExpress.XtraEditors.TextEdit
    Private WithEvents lbl_A As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_A As Messages.ChampAdresseDestinataire
    Private WithEvents lbl_Cc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_Cc As Messages.ChampAdresseDestinataire
    Private WithEvents lbl_Cci As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_Cci As Messages.ChampAdresseDestinataire
    Private WithEvents lbl_Objet As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_Objet As DevExpress.XtraEditors.TextEdit
    Private WithEvents lbl_PJ As DevExpress.XtraEditors.LabelControl
    Private WithEvents lst_PJ As System.Windows.Forms.ListBox
    Friend WithEvents txt_Message As Messages.MyRichTextBox
End Class
