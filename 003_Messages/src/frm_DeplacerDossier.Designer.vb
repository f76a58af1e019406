<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DeplacerDossier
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_DeplacerDossier))
        Me.btn_OK = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_DeplacerDossier = New DevExpress.XtraEditors.LabelControl()
        Me.btn_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Nouveau = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageListClassementMessage = New System.Windows.Forms.ImageList(Me.components)
        Me.Popup_NouveauDossier = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.Panel_PopupNouveauDossier = New DevExpress.XtraEditors.PanelControl()
        Me.txt_Popup_NouveauDossier = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_popup_NouveauDossier = New DevExpress.XtraEditors.LabelControl()
        Me.btn_NouveauDossier_Annuler = New DevExpress.XtraEditors.SimpleButton()
        Me.lbl_AjouterNouveauDossier = New DevExpress.XtraEditors.LabelControl()
        Me.btn_NouveauDossier_Valider = New DevExpress.XtraEditors.SimpleButton()
        Me.BarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.monTree_DossierBAL = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        CType(Me.Popup_NouveauDossier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Popup_NouveauDossier.SuspendLayout()
        CType(Me.Panel_PopupNouveauDossier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PopupNouveauDossier.SuspendLayout()
        CType(Me.txt_Popup_NouveauDossier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.monTree_DossierBAL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.ImageOptions.Image = My.Resources.Resources.check_16
        Me.btn_OK.Location = New System.Drawing.Point(252, 31)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(86, 23)
        Me.btn_OK.TabIndex = 1
        Me.btn_OK.Text = "OK"
        '
        'lbl_DeplacerDossier
        '
        Me.lbl_DeplacerDossier.Location = New System.Drawing.Point(12, 12)
        Me.lbl_DeplacerDossier.Name = "lbl_DeplacerDossier"
        Me.lbl_DeplacerDossier.Size = New System.Drawing.Size(178, 13)
        Me.lbl_DeplacerDossier.TabIndex = 2
        Me.lbl_DeplacerDossier.Text = "Déplacer le dossier sélectionné vers :"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.ImageOptions.Image = My.Resources.Resources.delete_16
        Me.btn_Annuler.Location = New System.Drawing.Point(252, 60)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(86, 23)
        Me.btn_Annuler.TabIndex = 3
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_Nouveau
        '
        Me.btn_Nouveau.ImageOptions.Image = My.Resources.Resources.folder_open_new_16
        Me.btn_Nouveau.Location = New System.Drawing.Point(252, 89)
        Me.btn_Nouveau.Name = "btn_Nouveau"
        Me.btn_Nouveau.Size = New System.Drawing.Size(86, 23)
        Me.btn_Nouveau.TabIndex = 4
        Me.btn_Nouveau.Text = "Nouveau..."
        '
        'ImageListClassementMessage
        '
        Me.ImageListClassementMessage.ImageStream = CType(resources.GetObject("ImageListClassementMessage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListClassementMessage.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListClassementMessage.Images.SetKeyName(0, "mailbox_full_16.png")
        Me.ImageListClassementMessage.Images.SetKeyName(1, "folder_open_clock_16.png")
        Me.ImageListClassementMessage.Images.SetKeyName(2, "garbage_16.png")
        Me.ImageListClassementMessage.Images.SetKeyName(3, "folder_open_forbidden_16.png")
        Me.ImageListClassementMessage.Images.SetKeyName(4, "folder_mail_16.png")
        Me.ImageListClassementMessage.Images.SetKeyName(5, "folder_open_edit_16.png")
        Me.ImageListClassementMessage.Images.SetKeyName(6, "folder_16.png")
        Me.ImageListClassementMessage.Images.SetKeyName(7, "folder_open_16.png")
        '
        'Popup_NouveauDossier
        '
        Me.Popup_NouveauDossier.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Popup_NouveauDossier.CloseOnLostFocus = False
        Me.Popup_NouveauDossier.Controls.Add(Me.Panel_PopupNouveauDossier)
        Me.Popup_NouveauDossier.Location = New System.Drawing.Point(12, 172)
        Me.Popup_NouveauDossier.Manager = Me.BarManager
        Me.Popup_NouveauDossier.Name = "Popup_NouveauDossier"
        Me.Popup_NouveauDossier.Size = New System.Drawing.Size(356, 82)
        Me.Popup_NouveauDossier.TabIndex = 17
        Me.Popup_NouveauDossier.Visible = False
        '
        'Panel_PopupNouveauDossier
        '
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.txt_Popup_NouveauDossier)
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.lbl_popup_NouveauDossier)
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.btn_NouveauDossier_Annuler)
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.lbl_AjouterNouveauDossier)
        Me.Panel_PopupNouveauDossier.Controls.Add(Me.btn_NouveauDossier_Valider)
        Me.Panel_PopupNouveauDossier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_PopupNouveauDossier.Location = New System.Drawing.Point(0, 0)
        Me.Panel_PopupNouveauDossier.Name = "Panel_PopupNouveauDossier"
        Me.Panel_PopupNouveauDossier.Size = New System.Drawing.Size(356, 82)
        Me.Panel_PopupNouveauDossier.TabIndex = 0
        '
        'txt_Popup_NouveauDossier
        '
        Me.txt_Popup_NouveauDossier.Location = New System.Drawing.Point(84, 26)
        Me.txt_Popup_NouveauDossier.Name = "txt_Popup_NouveauDossier"
        Me.txt_Popup_NouveauDossier.Size = New System.Drawing.Size(266, 20)
        Me.txt_Popup_NouveauDossier.TabIndex = 4
        '
        'lbl_popup_NouveauDossier
        '
        Me.lbl_popup_NouveauDossier.Location = New System.Drawing.Point(5, 29)
        Me.lbl_popup_NouveauDossier.Name = "lbl_popup_NouveauDossier"
        Me.lbl_popup_NouveauDossier.Size = New System.Drawing.Size(73, 13)
        Me.lbl_popup_NouveauDossier.TabIndex = 3
        Me.lbl_popup_NouveauDossier.Text = "Nom du dossier"
        '
        'btn_NouveauDossier_Annuler
        '
        Me.btn_NouveauDossier_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_NouveauDossier_Annuler.ImageOptions.Image = My.Resources.Resources.delete_16
        Me.btn_NouveauDossier_Annuler.Location = New System.Drawing.Point(266, 52)
        Me.btn_NouveauDossier_Annuler.Name = "btn_NouveauDossier_Annuler"
        Me.btn_NouveauDossier_Annuler.Size = New System.Drawing.Size(84, 23)
        Me.btn_NouveauDossier_Annuler.TabIndex = 2
        Me.btn_NouveauDossier_Annuler.Text = "Annuler"
        '
        'lbl_AjouterNouveauDossier
        '
        Me.lbl_AjouterNouveauDossier.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_AjouterNouveauDossier.Appearance.Options.UseFont = True
        Me.lbl_AjouterNouveauDossier.Appearance.Options.UseTextOptions = True
        Me.lbl_AjouterNouveauDossier.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_AjouterNouveauDossier.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lbl_AjouterNouveauDossier.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lbl_AjouterNouveauDossier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_AjouterNouveauDossier.LineColor = System.Drawing.Color.Black
        Me.lbl_AjouterNouveauDossier.LineLocation = DevExpress.XtraEditors.LineLocation.Center
        Me.lbl_AjouterNouveauDossier.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lbl_AjouterNouveauDossier.LineVisible = True
        Me.lbl_AjouterNouveauDossier.Location = New System.Drawing.Point(2, 2)
        Me.lbl_AjouterNouveauDossier.Name = "lbl_AjouterNouveauDossier"
        Me.lbl_AjouterNouveauDossier.Size = New System.Drawing.Size(352, 18)
        Me.lbl_AjouterNouveauDossier.TabIndex = 1
        Me.lbl_AjouterNouveauDossier.Text = "Ajout d'un nouveau dossier"
        '
        'btn_NouveauDossier_Valider
        '
        Me.btn_NouveauDossier_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_NouveauDossier_Valider.ImageOptions.Image = My.Resources.Resources.ajouter_16
        Me.btn_NouveauDossier_Valider.Location = New System.Drawing.Point(175, 52)
        Me.btn_NouveauDossier_Valider.Name = "btn_NouveauDossier_Valider"
        Me.btn_NouveauDossier_Valider.Size = New System.Drawing.Size(85, 23)
        Me.btn_NouveauDossier_Valider.TabIndex = 0
        Me.btn_NouveauDossier_Valider.Text = "Valider"
        '
        'BarManager
        '
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(344, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 292)
        Me.barDockControlBottom.Manager = Me.BarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(344, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 292)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(344, 0)
        Me.barDockControlRight.Manager = Me.BarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 292)
        '
        'monTree_DossierBAL
        '
        Me.monTree_DossierBAL.Appearance.Caption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.monTree_DossierBAL.Appearance.Caption.Options.UseFont = True
        Me.monTree_DossierBAL.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.monTree_DossierBAL.Appearance.Row.Options.UseFont = True
        Me.monTree_DossierBAL.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn2})
        Me.monTree_DossierBAL.Location = New System.Drawing.Point(8, 31)
        Me.monTree_DossierBAL.Name = "monTree_DossierBAL"
        Me.monTree_DossierBAL.OptionsBehavior.Editable = False
        Me.monTree_DossierBAL.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Single
        Me.monTree_DossierBAL.OptionsDragAndDrop.DropNodesMode = DevExpress.XtraTreeList.DropNodesMode.Standard
        Me.monTree_DossierBAL.Size = New System.Drawing.Size(238, 249)
        Me.monTree_DossierBAL.TabIndex = 24
        Me.monTree_DossierBAL.TreeLevelWidth = 12
        Me.monTree_DossierBAL.ViewStyle = DevExpress.XtraTreeList.TreeListViewStyle.TreeList
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "TreeListColumn1"
        Me.TreeListColumn2.FieldName = "TreeListColumn1"
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.Visible = True
        Me.TreeListColumn2.VisibleIndex = 0
        '
        'frm_DeplacerDossier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 292)
        Me.Controls.Add(Me.Popup_NouveauDossier)
        Me.Controls.Add(Me.btn_Nouveau)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.lbl_DeplacerDossier)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.monTree_DossierBAL)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_DeplacerDossier"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Déplacer le dossier"
        CType(Me.Popup_NouveauDossier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Popup_NouveauDossier.ResumeLayout(False)
        CType(Me.Panel_PopupNouveauDossier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PopupNouveauDossier.ResumeLayout(False)
        Me.Panel_PopupNouveauDossier.PerformLayout()
        CType(Me.txt_Popup_NouveauDossier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.monTree_DossierBAL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lbl_DeplacerDossier As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_OK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_Nouveau As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Popup_NouveauDossier As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Panel_PopupNouveauDossier As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txt_Popup_NouveauDossier As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_popup_NouveauDossier As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_NouveauDossier_Annuler As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbl_AjouterNouveauDossier As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_NouveauDossier_Valider As DevExpress.XtraEditors.SimpleButton
    Private WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private WithEvents ImageListClassementMessage As System.Windows.Forms.ImageList
    Public WithEvents monTree_DossierBAL As DevExpress.XtraTreeList.TreeList
    Private WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
End Class
