<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Editeur_Regle
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Editeur_Regle))
        Me.Group_Action = New DevExpress.XtraEditors.GroupControl()
        Me.be_Dossier_Contacts = New DevExpress.XtraEditors.ButtonEdit()
        Me.icbe_Importance = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.components = New System.ComponentModel.Container()
        Me.imageList_Importance = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_Actions = New DevExpress.XtraEditors.LabelControl()
        Me.ImageComboBox_Actions = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.Group_Conditions = New DevExpress.XtraEditors.GroupControl()
        Me.FilterControl_Conditions = New DevExpress.XtraEditors.FilterControl()
        CType(Me.Group_Action, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group_Action.SuspendLayout()
        CType(Me.be_Dossier_Contacts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icbe_Importance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageComboBox_Actions.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Group_Conditions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group_Conditions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group_Action
        '
        Me.Group_Action.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Group_Action.Controls.Add(Me.be_Dossier_Contacts)
        Me.Group_Action.Controls.Add(Me.icbe_Importance)
        Me.Group_Action.Controls.Add(Me.lbl_Actions)
        Me.Group_Action.Controls.Add(Me.ImageComboBox_Actions)
        Me.Group_Action.Location = New System.Drawing.Point(6, 252)
        Me.Group_Action.Name = "Group_Action"
        Me.Group_Action.Size = New System.Drawing.Size(372, 96)
        Me.Group_Action.TabIndex = 10
        Me.Group_Action.Text = "Action à réaliser"
        '
        'be_Dossier_Contacts
        '
        Me.be_Dossier_Contacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.be_Dossier_Contacts.Location = New System.Drawing.Point(119, 68)
        Me.be_Dossier_Contacts.Name = "be_Dossier_Contacts"
        Me.be_Dossier_Contacts.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.businessperson_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.folder_open_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.be_Dossier_Contacts.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.be_Dossier_Contacts.Size = New System.Drawing.Size(248, 22)
        Me.be_Dossier_Contacts.TabIndex = 4
        '
        'icbe_Importance
        '
        Me.icbe_Importance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.icbe_Importance.Location = New System.Drawing.Point(119, 69)
        Me.icbe_Importance.Name = "icbe_Importance"
        Me.icbe_Importance.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.icbe_Importance.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Faible", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Normale", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Haute", 2, 1)})
        Me.icbe_Importance.Properties.LargeImages = Me.imageList_Importance
        Me.icbe_Importance.Properties.SmallImages = Me.imageList_Importance
        Me.icbe_Importance.Size = New System.Drawing.Size(248, 20)
        Me.icbe_Importance.TabIndex = 3
        '
        'imageList_Importance
        '
        Me.imageList_Importance.ImageStream = CType(resources.GetObject("imageList_Importance.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList_Importance.TransparentColor = System.Drawing.Color.Magenta
        Me.imageList_Importance.Images.SetKeyName(0, "arrow_down_16.png")
        Me.imageList_Importance.Images.SetKeyName(1, "high_16.png")
        '
        'lbl_Actions
        '
        Me.lbl_Actions.Location = New System.Drawing.Point(15, 72)
        Me.lbl_Actions.Name = "lbl_Actions"
        Me.lbl_Actions.Size = New System.Drawing.Size(98, 13)
        Me.lbl_Actions.TabIndex = 1
        Me.lbl_Actions.Text = "Sélection du dossier "
        '
        'ImageComboBox_Actions
        '
        Me.ImageComboBox_Actions.EditValue = 1
        Me.ImageComboBox_Actions.Location = New System.Drawing.Point(15, 36)
        Me.ImageComboBox_Actions.Name = "ImageComboBox_Actions"
        Me.ImageComboBox_Actions.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ImageComboBox_Actions.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Déplacer dans un dossier", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Mettre dans les éléments supprimés", 1, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Supprimer définitivement", 2, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Déplacer une copie dans un dossier", 3, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Marquer comme lu", 4, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Mettre un indicateur", 5, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Mettre une importance", 6, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transférer le message", 7, -1)})
        Me.ImageComboBox_Actions.Size = New System.Drawing.Size(196, 20)
        Me.ImageComboBox_Actions.TabIndex = 0
        '
        'Group_Conditions
        '
        Me.Group_Conditions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Group_Conditions.Controls.Add(Me.FilterControl_Conditions)
        Me.Group_Conditions.Location = New System.Drawing.Point(6, 3)
        Me.Group_Conditions.Name = "Group_Conditions"
        Me.Group_Conditions.Size = New System.Drawing.Size(372, 243)
        Me.Group_Conditions.TabIndex = 9
        Me.Group_Conditions.Text = "Condition(s) à vérifier ?"
        '
        'FilterControl_Conditions
        '
        Me.FilterControl_Conditions.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FilterControl_Conditions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterControl_Conditions.Location = New System.Drawing.Point(2, 20)
        Me.FilterControl_Conditions.MaxOperandsCount = 1
        Me.FilterControl_Conditions.Name = "FilterControl_Conditions"
        Me.FilterControl_Conditions.Size = New System.Drawing.Size(368, 221)
        Me.FilterControl_Conditions.TabIndex = 0
        Me.FilterControl_Conditions.Text = "FilterControl1"
        '
        'Editeur_Regle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Group_Action)
        Me.Controls.Add(Me.Group_Conditions)
        Me.Name = "Editeur_Regle"
        Me.Size = New System.Drawing.Size(385, 354)
        CType(Me.Group_Action, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group_Action.ResumeLayout(False)
        Me.Group_Action.PerformLayout()
        CType(Me.be_Dossier_Contacts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icbe_Importance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageComboBox_Actions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Group_Conditions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group_Conditions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Group_Action As DevExpress.XtraEditors.GroupControl
    Private WithEvents be_Dossier_Contacts As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents icbe_Importance As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents lbl_Actions As DevExpress.XtraEditors.LabelControl
    Private WithEvents ImageComboBox_Actions As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents Group_Conditions As DevExpress.XtraEditors.GroupControl
    Private WithEvents FilterControl_Conditions As DevExpress.XtraEditors.FilterControl
    Private WithEvents imageList_Importance As System.Windows.Forms.ImageList
End Class
