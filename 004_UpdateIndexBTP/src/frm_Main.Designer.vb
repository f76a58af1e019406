<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.RichEditControl1 = New DevExpress.XtraRichEdit.RichEditControl()
        Me.btn_Deployer = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chk_First_Line = New System.Windows.Forms.CheckBox()
        Me.txt_Fichier_Export = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SpreadsheetControl1 = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GridControl_Mappage = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Mappage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_Colonne = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Index = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txt_dossier_ftp = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_ftp_Password = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_ftp_Login = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_ftp_serveur = New System.Windows.Forms.TextBox()
        Me.btn_Fichier_xls = New DevExpress.XtraEditors.ButtonEdit()
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txt_Fichier_Export.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControl_Mappage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_Mappage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.btn_Fichier_xls.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.RichEditControl1)
        Me.PanelControl1.Controls.Add(Me.btn_Deployer)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 439)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(838, 136)
        Me.PanelControl1.TabIndex = 1
        '
        'RichEditControl1
        '
        Me.RichEditControl1.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.RichEditControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichEditControl1.Location = New System.Drawing.Point(5, 5)
        Me.RichEditControl1.Name = "RichEditControl1"
        Me.RichEditControl1.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.RichEditControl1.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.RichEditControl1.ReadOnly = True
        Me.RichEditControl1.Size = New System.Drawing.Size(697, 126)
        Me.RichEditControl1.TabIndex = 1
        Me.RichEditControl1.Text = "RichEditControl1"
        '
        'btn_Deployer
        '
        Me.btn_Deployer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Deployer.Image = CType(resources.GetObject("btn_Deployer.Image"), System.Drawing.Image)
        Me.btn_Deployer.Location = New System.Drawing.Point(708, 96)
        Me.btn_Deployer.Name = "btn_Deployer"
        Me.btn_Deployer.Size = New System.Drawing.Size(125, 35)
        Me.btn_Deployer.TabIndex = 0
        Me.btn_Deployer.Text = "Déployer XML"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Location = New System.Drawing.Point(14, 9)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(148, 13)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Fichier XLSX des index BTP"
        '
        'chk_First_Line
        '
        Me.chk_First_Line.AutoSize = True
        Me.chk_First_Line.Checked = True
        Me.chk_First_Line.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_First_Line.Location = New System.Drawing.Point(5, 28)
        Me.chk_First_Line.Name = "chk_First_Line"
        Me.chk_First_Line.Size = New System.Drawing.Size(161, 17)
        Me.chk_First_Line.TabIndex = 5
        Me.chk_First_Line.Text = "La 1ère ligne est une entête"
        Me.chk_First_Line.UseVisualStyleBackColor = True
        '
        'txt_Fichier_Export
        '
        Me.txt_Fichier_Export.EditValue = "IndexBTP"
        Me.txt_Fichier_Export.Location = New System.Drawing.Point(308, 26)
        Me.txt_Fichier_Export.Name = "txt_Fichier_Export"
        Me.txt_Fichier_Export.Size = New System.Drawing.Size(135, 20)
        Me.txt_Fichier_Export.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(207, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Nom du fichier XML"
        '
        'SpreadsheetControl1
        '
        Me.SpreadsheetControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetControl1.Location = New System.Drawing.Point(0, 211)
        Me.SpreadsheetControl1.Name = "SpreadsheetControl1"
        Me.SpreadsheetControl1.Size = New System.Drawing.Size(838, 228)
        Me.SpreadsheetControl1.TabIndex = 9
        Me.SpreadsheetControl1.Text = "SpreadsheetControl1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.SplitContainerControl1)
        Me.PanelControl2.Controls.Add(Me.btn_Fichier_xls)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(838, 211)
        Me.PanelControl2.TabIndex = 10
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl1.IsSplitterFixed = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(14, 56)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Padding = New System.Windows.Forms.Padding(2)
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(812, 152)
        Me.SplitContainerControl1.SplitterPosition = 448
        Me.SplitContainerControl1.TabIndex = 12
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.chk_First_Line)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Controls.Add(Me.Label1)
        Me.GroupControl2.Controls.Add(Me.GridControl_Mappage)
        Me.GroupControl2.Controls.Add(Me.txt_Fichier_Export)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(448, 148)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Informations XLSX"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Mappage"
        '
        'GridControl_Mappage
        '
        Me.GridControl_Mappage.Location = New System.Drawing.Point(60, 48)
        Me.GridControl_Mappage.MainView = Me.GridView_Mappage
        Me.GridControl_Mappage.Name = "GridControl_Mappage"
        Me.GridControl_Mappage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1, Me.RepositoryItemTextEdit1})
        Me.GridControl_Mappage.Size = New System.Drawing.Size(383, 94)
        Me.GridControl_Mappage.TabIndex = 1
        Me.GridControl_Mappage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Mappage})
        '
        'GridView_Mappage
        '
        Me.GridView_Mappage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_Colonne, Me.col_Index})
        Me.GridView_Mappage.GridControl = Me.GridControl_Mappage
        Me.GridView_Mappage.Name = "GridView_Mappage"
        Me.GridView_Mappage.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridView_Mappage.OptionsView.ShowColumnHeaders = False
        Me.GridView_Mappage.OptionsView.ShowDetailButtons = False
        Me.GridView_Mappage.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.GridView_Mappage.OptionsView.ShowGroupPanel = False
        Me.GridView_Mappage.OptionsView.ShowIndicator = False
        '
        'col_Colonne
        '
        Me.col_Colonne.Caption = "GridColumn1"
        Me.col_Colonne.FieldName = "Colonne"
        Me.col_Colonne.Name = "col_Colonne"
        Me.col_Colonne.OptionsColumn.AllowEdit = False
        Me.col_Colonne.Visible = True
        Me.col_Colonne.VisibleIndex = 0
        Me.col_Colonne.Width = 253
        '
        'col_Index
        '
        Me.col_Index.Caption = "GridColumn1"
        Me.col_Index.ColumnEdit = Me.RepositoryItemSpinEdit1
        Me.col_Index.FieldName = "Index"
        Me.col_Index.Name = "col_Index"
        Me.col_Index.Visible = True
        Me.col_Index.VisibleIndex = 1
        Me.col_Index.Width = 50
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSpinEdit1.Mask.EditMask = "n0"
        Me.RepositoryItemSpinEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txt_dossier_ftp)
        Me.GroupControl1.Controls.Add(Me.Label12)
        Me.GroupControl1.Controls.Add(Me.txt_ftp_Password)
        Me.GroupControl1.Controls.Add(Me.Label9)
        Me.GroupControl1.Controls.Add(Me.Label10)
        Me.GroupControl1.Controls.Add(Me.txt_ftp_Login)
        Me.GroupControl1.Controls.Add(Me.Label8)
        Me.GroupControl1.Controls.Add(Me.txt_ftp_serveur)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(355, 148)
        Me.GroupControl1.TabIndex = 11
        Me.GroupControl1.Text = "Informations FTP"
        '
        'txt_dossier_ftp
        '
        Me.txt_dossier_ftp.Location = New System.Drawing.Point(58, 79)
        Me.txt_dossier_ftp.Name = "txt_dossier_ftp"
        Me.txt_dossier_ftp.Size = New System.Drawing.Size(240, 21)
        Me.txt_dossier_ftp.TabIndex = 27
        Me.txt_dossier_ftp.Text = "/www/2015/IndexBTP"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Dossier"
        '
        'txt_ftp_Password
        '
        Me.txt_ftp_Password.Location = New System.Drawing.Point(154, 52)
        Me.txt_ftp_Password.Name = "txt_ftp_Password"
        Me.txt_ftp_Password.Size = New System.Drawing.Size(92, 21)
        Me.txt_ftp_Password.TabIndex = 24
        Me.txt_ftp_Password.Text = "MOT_DE_PASSE"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Login"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(115, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "mdp"
        '
        'txt_ftp_Login
        '
        Me.txt_ftp_Login.Location = New System.Drawing.Point(58, 52)
        Me.txt_ftp_Login.Name = "txt_ftp_Login"
        Me.txt_ftp_Login.Size = New System.Drawing.Size(51, 21)
        Me.txt_ftp_Login.TabIndex = 22
        Me.txt_ftp_Login.Text = "ftpuser"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "ftp"
        '
        'txt_ftp_serveur
        '
        Me.txt_ftp_serveur.Location = New System.Drawing.Point(58, 25)
        Me.txt_ftp_serveur.Name = "txt_ftp_serveur"
        Me.txt_ftp_serveur.Size = New System.Drawing.Size(185, 21)
        Me.txt_ftp_serveur.TabIndex = 18
        Me.txt_ftp_serveur.Text = "ftp.cluster002.hosting.ovh.net"
        '
        'btn_Fichier_xls
        '
        Me.btn_Fichier_xls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Fichier_xls.Location = New System.Drawing.Point(12, 28)
        Me.btn_Fichier_xls.Name = "btn_Fichier_xls"
        Me.btn_Fichier_xls.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "chercher", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "charger", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btn_Fichier_xls.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "save", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.floppy_disk_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.btn_Fichier_xls.Size = New System.Drawing.Size(814, 22)
        Me.btn_Fichier_xls.TabIndex = 9
        '
        'SplashScreenManager1
        '
        Me.SplashScreenManager1.ClosingDelay = 500
        '
        'frm_Main
        '
        Me.ClientSize = New System.Drawing.Size(838, 575)
        Me.Controls.Add(Me.SpreadsheetControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Update des Index BTP pour ValneNia"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.txt_Fichier_Export.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.GridControl_Mappage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_Mappage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.btn_Fichier_xls.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Private WithEvents btn_Deployer As DevExpress.XtraEditors.SimpleButton
    Private WithEvents chk_First_Line As System.Windows.Forms.CheckBox
    Private WithEvents txt_Fichier_Export As DevExpress.XtraEditors.TextEdit
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents SpreadsheetControl1 As DevExpress.XtraSpreadsheet.SpreadsheetControl
    Private WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Private WithEvents btn_Fichier_xls As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents col_Colonne As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents col_Index As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents GridControl_Mappage As DevExpress.XtraGrid.GridControl
    Private WithEvents GridView_Mappage As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Private WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Private WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Private WithEvents txt_dossier_ftp As TextBox
    Private WithEvents Label12 As Label
    Private WithEvents txt_ftp_Password As TextBox
    Private WithEvents Label9 As Label
    Private WithEvents Label10 As Label
    Private WithEvents txt_ftp_Login As TextBox
    Private WithEvents Label8 As Label
    Private WithEvents txt_ftp_serveur As TextBox
    Private WithEvents RichEditControl1 As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
