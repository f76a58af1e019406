<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Smartkey
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Smartkey))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.gp_ModulesDispos = New DevExpress.XtraEditors.GroupControl()
        Me.tab_PAGESMARTKEY = New DevExpress.XtraTab.XtraTabControl()
        Me.Onglet_SMARTKEY_PR = New DevExpress.XtraTab.XtraTabPage()
        Me.pan_SMARTKEY_PR = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txt_Resultat_SommeModule = New DevExpress.XtraEditors.TextEdit()
        Me.chk_lst_Modules = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Onglet_SMARTKEY_NET = New DevExpress.XtraTab.XtraTabPage()
        Me.pan_SmartKeyNET = New DevExpress.XtraEditors.PanelControl()
        Me.pan_ModuleDispo = New DevExpress.XtraEditors.PanelControl()
        Me.TypeModule_OpenStim = New Type_Module.TypeModule()
        Me.TypeModule_CRC = New Type_Module.TypeModule()
        Me.TypeModule_Suivi = New Type_Module.TypeModule()
        Me.TypeModule_Hono = New Type_Module.TypeModule()
        Me.TypeModule_Temps = New Type_Module.TypeModule()
        Me.TypeModule_ValneNia = New Type_Module.TypeModule()
        Me.TypeModule_Digit = New Type_Module.TypeModule()
        Me.TypeModule_Bati_C = New Type_Module.TypeModule()
        Me.TypeModule_AppelOffre = New Type_Module.TypeModule()
        Me.TypeModule_Planning = New Type_Module.TypeModule()
        Me.TypeModule_Quantitatif = New Type_Module.TypeModule()
        Me.TypeModule_Estimatif = New Type_Module.TypeModule()
        Me.TypeModule_Descriptif = New Type_Module.TypeModule()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.btn_EffacerCle = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_EcrireCle = New DevExpress.XtraEditors.SimpleButton()
        Me.gp_Parametre = New DevExpress.XtraEditors.GroupControl()
        Me.lbl_WarningLabel = New DevExpress.XtraEditors.LabelControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbo_Label = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lbl_Password = New DevExpress.XtraEditors.LabelControl()
        Me.txt_Password = New DevExpress.XtraEditors.TextEdit()
        Me.lbl_Label = New DevExpress.XtraEditors.LabelControl()
        Me.btn_Initialiser = New DevExpress.XtraEditors.SimpleButton()
        Me.gp_InformationCle = New DevExpress.XtraEditors.GroupControl()
        Me.Panel_InfosCles = New System.Windows.Forms.Panel()
        Me.txt_NumSerie = New DevExpress.XtraEditors.ButtonEdit()
        Me.lbl_NumSerie = New DevExpress.XtraEditors.LabelControl()
        Me.btn_RemettreAZero = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lbl_TypeCle = New DevExpress.XtraEditors.LabelControl()
        Me.lbl_Init = New DevExpress.XtraEditors.LabelControl()
        Me.btn_Refresh = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gp_ModulesDispos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_ModulesDispos.SuspendLayout()
        CType(Me.tab_PAGESMARTKEY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_PAGESMARTKEY.SuspendLayout()
        Me.Onglet_SMARTKEY_PR.SuspendLayout()
        CType(Me.pan_SMARTKEY_PR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_SMARTKEY_PR.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.txt_Resultat_SommeModule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_lst_Modules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Onglet_SMARTKEY_NET.SuspendLayout()
        CType(Me.pan_SmartKeyNET, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_SmartKeyNET.SuspendLayout()
        CType(Me.pan_ModuleDispo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_ModuleDispo.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.gp_Parametre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_Parametre.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.cbo_Label.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_Password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gp_InformationCle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_InformationCle.SuspendLayout()
        Me.Panel_InfosCles.SuspendLayout()
        CType(Me.txt_NumSerie.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gp_ModulesDispos
        '
        Me.gp_ModulesDispos.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gp_ModulesDispos.AppearanceCaption.Options.UseFont = True
        Me.gp_ModulesDispos.CaptionImageOptions.Image = CType(resources.GetObject("gp_ModulesDispos.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.gp_ModulesDispos.Controls.Add(Me.tab_PAGESMARTKEY)
        Me.gp_ModulesDispos.Controls.Add(Me.PanelControl2)
        Me.gp_ModulesDispos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gp_ModulesDispos.Location = New System.Drawing.Point(0, 177)
        Me.gp_ModulesDispos.Name = "gp_ModulesDispos"
        Me.gp_ModulesDispos.Size = New System.Drawing.Size(510, 393)
        Me.gp_ModulesDispos.TabIndex = 6
        Me.gp_ModulesDispos.Text = "ETAPE 3 : Modules disponibles"
        '
        'tab_PAGESMARTKEY
        '
        Me.tab_PAGESMARTKEY.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.tab_PAGESMARTKEY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab_PAGESMARTKEY.Location = New System.Drawing.Point(2, 23)
        Me.tab_PAGESMARTKEY.Name = "tab_PAGESMARTKEY"
        Me.tab_PAGESMARTKEY.SelectedTabPage = Me.Onglet_SMARTKEY_PR
        Me.tab_PAGESMARTKEY.Size = New System.Drawing.Size(506, 324)
        Me.tab_PAGESMARTKEY.TabIndex = 2
        Me.tab_PAGESMARTKEY.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.Onglet_SMARTKEY_PR, Me.Onglet_SMARTKEY_NET})
        '
        'Onglet_SMARTKEY_PR
        '
        Me.Onglet_SMARTKEY_PR.Appearance.PageClient.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Onglet_SMARTKEY_PR.Appearance.PageClient.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Onglet_SMARTKEY_PR.Appearance.PageClient.Options.UseBackColor = True
        Me.Onglet_SMARTKEY_PR.Controls.Add(Me.pan_SMARTKEY_PR)
        Me.Onglet_SMARTKEY_PR.Name = "Onglet_SMARTKEY_PR"
        Me.Onglet_SMARTKEY_PR.Size = New System.Drawing.Size(504, 299)
        Me.Onglet_SMARTKEY_PR.Text = "Smartkey PR"
        '
        'pan_SMARTKEY_PR
        '
        Me.pan_SMARTKEY_PR.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pan_SMARTKEY_PR.Appearance.Options.UseBackColor = True
        Me.pan_SMARTKEY_PR.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_SMARTKEY_PR.Controls.Add(Me.PanelControl3)
        Me.pan_SMARTKEY_PR.Controls.Add(Me.chk_lst_Modules)
        Me.pan_SMARTKEY_PR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_SMARTKEY_PR.Location = New System.Drawing.Point(0, 0)
        Me.pan_SMARTKEY_PR.Name = "pan_SMARTKEY_PR"
        Me.pan_SMARTKEY_PR.Size = New System.Drawing.Size(504, 299)
        Me.pan_SMARTKEY_PR.TabIndex = 15
        '
        'PanelControl3
        '
        Me.PanelControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl3.Appearance.Options.UseBackColor = True
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.LabelControl1)
        Me.PanelControl3.Controls.Add(Me.txt_Resultat_SommeModule)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(0, 268)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(504, 31)
        Me.PanelControl3.TabIndex = 17
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(82, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(120, 25)
        Me.LabelControl1.TabIndex = 11
        Me.LabelControl1.Text = "Somme Modules : "
        '
        'txt_Resultat_SommeModule
        '
        Me.txt_Resultat_SommeModule.Location = New System.Drawing.Point(223, 2)
        Me.txt_Resultat_SommeModule.Name = "txt_Resultat_SommeModule"
        Me.txt_Resultat_SommeModule.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txt_Resultat_SommeModule.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.txt_Resultat_SommeModule.Properties.Appearance.Options.UseFont = True
        Me.txt_Resultat_SommeModule.Properties.Appearance.Options.UseForeColor = True
        Me.txt_Resultat_SommeModule.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_Resultat_SommeModule.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txt_Resultat_SommeModule.Size = New System.Drawing.Size(83, 26)
        Me.txt_Resultat_SommeModule.TabIndex = 12
        '
        'chk_lst_Modules
        '
        Me.chk_lst_Modules.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_lst_Modules.Appearance.BackColor = System.Drawing.Color.White
        Me.chk_lst_Modules.Appearance.Options.UseBackColor = True
        Me.chk_lst_Modules.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.chk_lst_Modules.CheckOnClick = True
        Me.chk_lst_Modules.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1", "Multidoc"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("2", "Estimatif"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("4", "Quantitatif"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("8", "Digit"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("2048", "Planning"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("16", "Appel d'offre"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("32", "EcoBanque"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("128", "Valnenia - Module de BASE"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("256", "Valnenia - Module GESTION DE TEMPS"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1024", "Valnenia - Module FACTURE"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("512", "Valnenia - Module SUIVI"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("4096", "Valnenia - Module CRC"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("16384", "Openstim")})
        Me.chk_lst_Modules.Location = New System.Drawing.Point(104, 5)
        Me.chk_lst_Modules.Name = "chk_lst_Modules"
        Me.chk_lst_Modules.Size = New System.Drawing.Size(224, 261)
        Me.chk_lst_Modules.TabIndex = 9
        '
        'Onglet_SMARTKEY_NET
        '
        Me.Onglet_SMARTKEY_NET.Controls.Add(Me.pan_SmartKeyNET)
        Me.Onglet_SMARTKEY_NET.Name = "Onglet_SMARTKEY_NET"
        Me.Onglet_SMARTKEY_NET.Size = New System.Drawing.Size(504, 299)
        Me.Onglet_SMARTKEY_NET.Text = "Smartket NET"
        '
        'pan_SmartKeyNET
        '
        Me.pan_SmartKeyNET.Appearance.BackColor = System.Drawing.Color.White
        Me.pan_SmartKeyNET.Appearance.Options.UseBackColor = True
        Me.pan_SmartKeyNET.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_SmartKeyNET.Controls.Add(Me.pan_ModuleDispo)
        Me.pan_SmartKeyNET.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_SmartKeyNET.Location = New System.Drawing.Point(0, 0)
        Me.pan_SmartKeyNET.Name = "pan_SmartKeyNET"
        Me.pan_SmartKeyNET.Size = New System.Drawing.Size(504, 299)
        Me.pan_SmartKeyNET.TabIndex = 18
        '
        'pan_ModuleDispo
        '
        Me.pan_ModuleDispo.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pan_ModuleDispo.Appearance.BackColor2 = System.Drawing.Color.White
        Me.pan_ModuleDispo.Appearance.Options.UseBackColor = True
        Me.pan_ModuleDispo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_OpenStim)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_CRC)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Suivi)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Hono)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Temps)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_ValneNia)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Digit)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Bati_C)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_AppelOffre)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Planning)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Quantitatif)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Estimatif)
        Me.pan_ModuleDispo.Controls.Add(Me.TypeModule_Descriptif)
        Me.pan_ModuleDispo.Location = New System.Drawing.Point(104, 3)
        Me.pan_ModuleDispo.Name = "pan_ModuleDispo"
        Me.pan_ModuleDispo.Size = New System.Drawing.Size(244, 267)
        Me.pan_ModuleDispo.TabIndex = 4
        '
        'TypeModule_OpenStim
        '
        Me.TypeModule_OpenStim.BackColor = System.Drawing.Color.White
        Me.TypeModule_OpenStim.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_OpenStim.Location = New System.Drawing.Point(0, 240)
        Me.TypeModule_OpenStim.Name = "TypeModule_OpenStim"
        Me.TypeModule_OpenStim.NombreUser = 0
        Me.TypeModule_OpenStim.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_OpenStim.TabIndex = 12
        Me.TypeModule_OpenStim.TypeApplication = ECIApp.Declarations.TypeModule.eOpenStim
        '
        'TypeModule_CRC
        '
        Me.TypeModule_CRC.BackColor = System.Drawing.Color.White
        Me.TypeModule_CRC.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_CRC.Location = New System.Drawing.Point(0, 220)
        Me.TypeModule_CRC.Name = "TypeModule_CRC"
        Me.TypeModule_CRC.NombreUser = 0
        Me.TypeModule_CRC.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_CRC.TabIndex = 11
        Me.TypeModule_CRC.TypeApplication = ECIApp.Declarations.TypeModule.eCRC
        '
        'TypeModule_Suivi
        '
        Me.TypeModule_Suivi.BackColor = System.Drawing.Color.White
        Me.TypeModule_Suivi.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Suivi.Location = New System.Drawing.Point(0, 200)
        Me.TypeModule_Suivi.Name = "TypeModule_Suivi"
        Me.TypeModule_Suivi.NombreUser = 0
        Me.TypeModule_Suivi.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Suivi.TabIndex = 10
        Me.TypeModule_Suivi.TypeApplication = ECIApp.Declarations.TypeModule.eSUIVI
        '
        'TypeModule_Hono
        '
        Me.TypeModule_Hono.BackColor = System.Drawing.Color.White
        Me.TypeModule_Hono.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Hono.Location = New System.Drawing.Point(0, 180)
        Me.TypeModule_Hono.Name = "TypeModule_Hono"
        Me.TypeModule_Hono.NombreUser = 0
        Me.TypeModule_Hono.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Hono.TabIndex = 9
        Me.TypeModule_Hono.TypeApplication = ECIApp.Declarations.TypeModule.eHONO
        '
        'TypeModule_Temps
        '
        Me.TypeModule_Temps.BackColor = System.Drawing.Color.White
        Me.TypeModule_Temps.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Temps.Location = New System.Drawing.Point(0, 160)
        Me.TypeModule_Temps.Name = "TypeModule_Temps"
        Me.TypeModule_Temps.NombreUser = 0
        Me.TypeModule_Temps.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Temps.TabIndex = 8
        Me.TypeModule_Temps.TypeApplication = ECIApp.Declarations.TypeModule.eTemps
        '
        'TypeModule_ValneNia
        '
        Me.TypeModule_ValneNia.BackColor = System.Drawing.Color.White
        Me.TypeModule_ValneNia.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_ValneNia.Location = New System.Drawing.Point(0, 140)
        Me.TypeModule_ValneNia.Name = "TypeModule_ValneNia"
        Me.TypeModule_ValneNia.NombreUser = 0
        Me.TypeModule_ValneNia.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_ValneNia.TabIndex = 7
        Me.TypeModule_ValneNia.TypeApplication = ECIApp.Declarations.TypeModule.eModuleBase
        '
        'TypeModule_Digit
        '
        Me.TypeModule_Digit.BackColor = System.Drawing.Color.White
        Me.TypeModule_Digit.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Digit.Location = New System.Drawing.Point(0, 120)
        Me.TypeModule_Digit.Name = "TypeModule_Digit"
        Me.TypeModule_Digit.NombreUser = 0
        Me.TypeModule_Digit.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Digit.TabIndex = 6
        Me.TypeModule_Digit.TypeApplication = ECIApp.Declarations.TypeModule.eMetrePocket
        '
        'TypeModule_Bati_C
        '
        Me.TypeModule_Bati_C.BackColor = System.Drawing.Color.White
        Me.TypeModule_Bati_C.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Bati_C.Location = New System.Drawing.Point(0, 100)
        Me.TypeModule_Bati_C.Name = "TypeModule_Bati_C"
        Me.TypeModule_Bati_C.NombreUser = 0
        Me.TypeModule_Bati_C.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Bati_C.TabIndex = 5
        Me.TypeModule_Bati_C.TypeApplication = ECIApp.Declarations.TypeModule.eEcobanque
        '
        'TypeModule_AppelOffre
        '
        Me.TypeModule_AppelOffre.BackColor = System.Drawing.Color.White
        Me.TypeModule_AppelOffre.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_AppelOffre.Location = New System.Drawing.Point(0, 80)
        Me.TypeModule_AppelOffre.Name = "TypeModule_AppelOffre"
        Me.TypeModule_AppelOffre.NombreUser = 0
        Me.TypeModule_AppelOffre.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_AppelOffre.TabIndex = 4
        Me.TypeModule_AppelOffre.TypeApplication = ECIApp.Declarations.TypeModule.eAppelOffre
        '
        'TypeModule_Planning
        '
        Me.TypeModule_Planning.BackColor = System.Drawing.Color.White
        Me.TypeModule_Planning.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Planning.Location = New System.Drawing.Point(0, 60)
        Me.TypeModule_Planning.Name = "TypeModule_Planning"
        Me.TypeModule_Planning.NombreUser = 0
        Me.TypeModule_Planning.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Planning.TabIndex = 3
        Me.TypeModule_Planning.TypeApplication = ECIApp.Declarations.TypeModule.ePlanningExtension
        '
        'TypeModule_Quantitatif
        '
        Me.TypeModule_Quantitatif.BackColor = System.Drawing.Color.White
        Me.TypeModule_Quantitatif.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Quantitatif.Location = New System.Drawing.Point(0, 40)
        Me.TypeModule_Quantitatif.Name = "TypeModule_Quantitatif"
        Me.TypeModule_Quantitatif.NombreUser = 0
        Me.TypeModule_Quantitatif.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Quantitatif.TabIndex = 2
        Me.TypeModule_Quantitatif.TypeApplication = ECIApp.Declarations.TypeModule.eQUANTITATIF
        '
        'TypeModule_Estimatif
        '
        Me.TypeModule_Estimatif.BackColor = System.Drawing.Color.White
        Me.TypeModule_Estimatif.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Estimatif.Location = New System.Drawing.Point(0, 20)
        Me.TypeModule_Estimatif.Name = "TypeModule_Estimatif"
        Me.TypeModule_Estimatif.NombreUser = 0
        Me.TypeModule_Estimatif.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Estimatif.TabIndex = 1
        Me.TypeModule_Estimatif.TypeApplication = ECIApp.Declarations.TypeModule.eEstimatif
        '
        'TypeModule_Descriptif
        '
        Me.TypeModule_Descriptif.BackColor = System.Drawing.Color.White
        Me.TypeModule_Descriptif.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypeModule_Descriptif.Location = New System.Drawing.Point(0, 0)
        Me.TypeModule_Descriptif.Name = "TypeModule_Descriptif"
        Me.TypeModule_Descriptif.NombreUser = 0
        Me.TypeModule_Descriptif.Size = New System.Drawing.Size(244, 20)
        Me.TypeModule_Descriptif.TabIndex = 0
        Me.TypeModule_Descriptif.TypeApplication = ECIApp.Declarations.TypeModule.eDescriptif
        '
        'PanelControl2
        '
        Me.PanelControl2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl2.Appearance.Options.UseBackColor = True
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.btn_EffacerCle)
        Me.PanelControl2.Controls.Add(Me.btn_EcrireCle)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(2, 347)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(506, 44)
        Me.PanelControl2.TabIndex = 4
        '
        'btn_EffacerCle
        '
        Me.btn_EffacerCle.ImageOptions.Image = CType(resources.GetObject("btn_EffacerCle.ImageOptions.Image"), System.Drawing.Image)
        Me.btn_EffacerCle.Location = New System.Drawing.Point(5, 4)
        Me.btn_EffacerCle.Name = "btn_EffacerCle"
        Me.btn_EffacerCle.Size = New System.Drawing.Size(106, 37)
        Me.btn_EffacerCle.TabIndex = 19
        Me.btn_EffacerCle.Text = "Effacer la clé"
        '
        'btn_EcrireCle
        '
        Me.btn_EcrireCle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EcrireCle.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn_EcrireCle.Appearance.Options.UseFont = True
        Me.btn_EcrireCle.ImageOptions.Image = CType(resources.GetObject("btn_EcrireCle.ImageOptions.Image"), System.Drawing.Image)
        Me.btn_EcrireCle.Location = New System.Drawing.Point(395, 4)
        Me.btn_EcrireCle.Name = "btn_EcrireCle"
        Me.btn_EcrireCle.Size = New System.Drawing.Size(106, 37)
        Me.btn_EcrireCle.TabIndex = 18
        Me.btn_EcrireCle.Text = "Ecrire la clé"
        '
        'gp_Parametre
        '
        Me.gp_Parametre.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gp_Parametre.AppearanceCaption.Options.UseFont = True
        Me.gp_Parametre.CaptionImageOptions.Image = CType(resources.GetObject("gp_Parametre.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.gp_Parametre.Controls.Add(Me.lbl_WarningLabel)
        Me.gp_Parametre.Controls.Add(Me.Panel1)
        Me.gp_Parametre.Dock = System.Windows.Forms.DockStyle.Top
        Me.gp_Parametre.Location = New System.Drawing.Point(0, 97)
        Me.gp_Parametre.Name = "gp_Parametre"
        Me.gp_Parametre.Size = New System.Drawing.Size(510, 80)
        Me.gp_Parametre.TabIndex = 5
        Me.gp_Parametre.Text = "ETAPE 2 : Initialisation de la clé"
        '
        'lbl_WarningLabel
        '
        Me.lbl_WarningLabel.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.lbl_WarningLabel.Appearance.Image = CType(resources.GetObject("lbl_WarningLabel.Appearance.Image"), System.Drawing.Image)
        Me.lbl_WarningLabel.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_WarningLabel.Appearance.Options.UseForeColor = True
        Me.lbl_WarningLabel.Appearance.Options.UseImage = True
        Me.lbl_WarningLabel.Appearance.Options.UseImageAlign = True
        Me.lbl_WarningLabel.Appearance.Options.UseTextOptions = True
        Me.lbl_WarningLabel.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lbl_WarningLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_WarningLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_WarningLabel.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lbl_WarningLabel.Location = New System.Drawing.Point(2, 55)
        Me.lbl_WarningLabel.Name = "lbl_WarningLabel"
        Me.lbl_WarningLabel.Padding = New System.Windows.Forms.Padding(0, 2, 2, 0)
        Me.lbl_WarningLabel.Size = New System.Drawing.Size(506, 23)
        Me.lbl_WarningLabel.TabIndex = 4
        Me.lbl_WarningLabel.Text = "Mettre le label ECIBAT2 quand le client a 2 clés"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbo_Label)
        Me.Panel1.Controls.Add(Me.lbl_Password)
        Me.Panel1.Controls.Add(Me.txt_Password)
        Me.Panel1.Controls.Add(Me.lbl_Label)
        Me.Panel1.Controls.Add(Me.btn_Initialiser)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(2, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(506, 32)
        Me.Panel1.TabIndex = 14
        '
        'cbo_Label
        '
        Me.cbo_Label.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbo_Label.Location = New System.Drawing.Point(50, 3)
        Me.cbo_Label.Name = "cbo_Label"
        Me.cbo_Label.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cbo_Label.Properties.Items.AddRange(New Object() {"ECIBAT1", "ECIBAT2"})
        Me.cbo_Label.Size = New System.Drawing.Size(158, 20)
        Me.cbo_Label.TabIndex = 5
        '
        'lbl_Password
        '
        Me.lbl_Password.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_Password.Appearance.Options.UseFont = True
        Me.lbl_Password.Appearance.Options.UseTextOptions = True
        Me.lbl_Password.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lbl_Password.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Password.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_Password.Location = New System.Drawing.Point(208, 3)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lbl_Password.Size = New System.Drawing.Size(74, 26)
        Me.lbl_Password.TabIndex = 1
        Me.lbl_Password.Text = "Password"
        '
        'txt_Password
        '
        Me.txt_Password.Dock = System.Windows.Forms.DockStyle.Right
        Me.txt_Password.EditValue = "<SMARTKEY_PASSWORD>"
        Me.txt_Password.Location = New System.Drawing.Point(282, 3)
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Properties.ReadOnly = True
        Me.txt_Password.Size = New System.Drawing.Size(110, 20)
        Me.txt_Password.TabIndex = 3
        '
        'lbl_Label
        '
        Me.lbl_Label.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_Label.Appearance.Options.UseFont = True
        Me.lbl_Label.Appearance.Options.UseTextOptions = True
        Me.lbl_Label.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lbl_Label.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Label.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_Label.Location = New System.Drawing.Point(3, 3)
        Me.lbl_Label.Name = "lbl_Label"
        Me.lbl_Label.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl_Label.Size = New System.Drawing.Size(47, 26)
        Me.lbl_Label.TabIndex = 0
        Me.lbl_Label.Text = "Label"
        '
        'btn_Initialiser
        '
        Me.btn_Initialiser.Appearance.Options.UseTextOptions = True
        Me.btn_Initialiser.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btn_Initialiser.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Initialiser.ImageOptions.Image = CType(resources.GetObject("btn_Initialiser.ImageOptions.Image"), System.Drawing.Image)
        Me.btn_Initialiser.Location = New System.Drawing.Point(392, 3)
        Me.btn_Initialiser.Name = "btn_Initialiser"
        Me.btn_Initialiser.Size = New System.Drawing.Size(111, 26)
        Me.btn_Initialiser.TabIndex = 13
        Me.btn_Initialiser.Text = "Initialiser la clé"
        '
        'gp_InformationCle
        '
        Me.gp_InformationCle.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gp_InformationCle.AppearanceCaption.Options.UseFont = True
        Me.gp_InformationCle.CaptionImageOptions.Image = CType(resources.GetObject("gp_InformationCle.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.gp_InformationCle.Controls.Add(Me.Panel_InfosCles)
        Me.gp_InformationCle.Controls.Add(Me.PanelControl1)
        Me.gp_InformationCle.Dock = System.Windows.Forms.DockStyle.Top
        Me.gp_InformationCle.Location = New System.Drawing.Point(0, 0)
        Me.gp_InformationCle.Name = "gp_InformationCle"
        Me.gp_InformationCle.Size = New System.Drawing.Size(510, 97)
        Me.gp_InformationCle.TabIndex = 4
        Me.gp_InformationCle.Text = "ETAPE 1 : Informations sur la clé"
        '
        'Panel_InfosCles
        '
        Me.Panel_InfosCles.BackColor = System.Drawing.Color.Transparent
        Me.Panel_InfosCles.Controls.Add(Me.txt_NumSerie)
        Me.Panel_InfosCles.Controls.Add(Me.lbl_NumSerie)
        Me.Panel_InfosCles.Controls.Add(Me.btn_RemettreAZero)
        Me.Panel_InfosCles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_InfosCles.Location = New System.Drawing.Point(2, 58)
        Me.Panel_InfosCles.Name = "Panel_InfosCles"
        Me.Panel_InfosCles.Size = New System.Drawing.Size(506, 37)
        Me.Panel_InfosCles.TabIndex = 12
        '
        'txt_NumSerie
        '
        Me.txt_NumSerie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_NumSerie.Location = New System.Drawing.Point(62, 0)
        Me.txt_NumSerie.Name = "txt_NumSerie"
        Me.txt_NumSerie.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSerie.Properties.Appearance.Options.UseFont = True
        Me.txt_NumSerie.Properties.Appearance.Options.UseTextOptions = True
        Me.txt_NumSerie.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txt_NumSerie.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Copier", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "Copier le numéro de série", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txt_NumSerie.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txt_NumSerie.Size = New System.Drawing.Size(330, 32)
        Me.txt_NumSerie.TabIndex = 14
        '
        'lbl_NumSerie
        '
        Me.lbl_NumSerie.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_NumSerie.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lbl_NumSerie.Appearance.Options.UseFont = True
        Me.lbl_NumSerie.Appearance.Options.UseForeColor = True
        Me.lbl_NumSerie.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_NumSerie.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_NumSerie.Location = New System.Drawing.Point(0, 0)
        Me.lbl_NumSerie.Name = "lbl_NumSerie"
        Me.lbl_NumSerie.Size = New System.Drawing.Size(62, 37)
        Me.lbl_NumSerie.TabIndex = 8
        Me.lbl_NumSerie.Text = "N° Série"
        '
        'btn_RemettreAZero
        '
        Me.btn_RemettreAZero.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_RemettreAZero.ImageOptions.Image = CType(resources.GetObject("btn_RemettreAZero.ImageOptions.Image"), System.Drawing.Image)
        Me.btn_RemettreAZero.Location = New System.Drawing.Point(392, 0)
        Me.btn_RemettreAZero.Name = "btn_RemettreAZero"
        Me.btn_RemettreAZero.Size = New System.Drawing.Size(114, 37)
        Me.btn_RemettreAZero.TabIndex = 12
        Me.btn_RemettreAZero.Text = "Remettre à 0"
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.lbl_TypeCle)
        Me.PanelControl1.Controls.Add(Me.lbl_Init)
        Me.PanelControl1.Controls.Add(Me.btn_Refresh)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(506, 35)
        Me.PanelControl1.TabIndex = 10
        '
        'lbl_TypeCle
        '
        Me.lbl_TypeCle.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TypeCle.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_TypeCle.Appearance.Options.UseFont = True
        Me.lbl_TypeCle.Appearance.Options.UseForeColor = True
        Me.lbl_TypeCle.Appearance.Options.UseTextOptions = True
        Me.lbl_TypeCle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lbl_TypeCle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_TypeCle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_TypeCle.Location = New System.Drawing.Point(0, 0)
        Me.lbl_TypeCle.Name = "lbl_TypeCle"
        Me.lbl_TypeCle.Size = New System.Drawing.Size(365, 35)
        Me.lbl_TypeCle.TabIndex = 1
        Me.lbl_TypeCle.Text = "TYPE DE CLE"
        '
        'lbl_Init
        '
        Me.lbl_Init.Appearance.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl_Init.Appearance.Options.UseForeColor = True
        Me.lbl_Init.Appearance.Options.UseTextOptions = True
        Me.lbl_Init.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lbl_Init.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbl_Init.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_Init.Location = New System.Drawing.Point(365, 0)
        Me.lbl_Init.Name = "lbl_Init"
        Me.lbl_Init.Size = New System.Drawing.Size(107, 35)
        Me.lbl_Init.TabIndex = 4
        Me.lbl_Init.Text = "(Initialisée)"
        '
        'btn_Refresh
        '
        Me.btn_Refresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Refresh.ImageOptions.Image = CType(resources.GetObject("btn_Refresh.ImageOptions.Image"), System.Drawing.Image)
        Me.btn_Refresh.Location = New System.Drawing.Point(472, 0)
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Size = New System.Drawing.Size(34, 35)
        Me.btn_Refresh.TabIndex = 11
        '
        'Smartkey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gp_ModulesDispos)
        Me.Controls.Add(Me.gp_Parametre)
        Me.Controls.Add(Me.gp_InformationCle)
        Me.Name = "Smartkey"
        Me.Size = New System.Drawing.Size(510, 570)
        CType(Me.gp_ModulesDispos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_ModulesDispos.ResumeLayout(False)
        CType(Me.tab_PAGESMARTKEY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_PAGESMARTKEY.ResumeLayout(False)
        Me.Onglet_SMARTKEY_PR.ResumeLayout(False)
        CType(Me.pan_SMARTKEY_PR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_SMARTKEY_PR.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.txt_Resultat_SommeModule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk_lst_Modules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Onglet_SMARTKEY_NET.ResumeLayout(False)
        CType(Me.pan_SmartKeyNET, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_SmartKeyNET.ResumeLayout(False)
        CType(Me.pan_ModuleDispo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_ModuleDispo.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.gp_Parametre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_Parametre.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.cbo_Label.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_Password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gp_InformationCle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_InformationCle.ResumeLayout(False)
        Me.Panel_InfosCles.ResumeLayout(False)
        CType(Me.txt_NumSerie.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents gp_ModulesDispos As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tab_PAGESMARTKEY As DevExpress.XtraTab.XtraTabControl
    Private WithEvents Onglet_SMARTKEY_PR As DevExpress.XtraTab.XtraTabPage
    Private WithEvents pan_SMARTKEY_PR As DevExpress.XtraEditors.PanelControl
    Private WithEvents chk_lst_Modules As DevExpress.XtraEditors.CheckedListBoxControl
    Private WithEvents Onglet_SMARTKEY_NET As DevExpress.XtraTab.XtraTabPage
    Private WithEvents pan_SmartKeyNET As DevExpress.XtraEditors.PanelControl
    Private WithEvents gp_Parametre As DevExpress.XtraEditors.GroupControl
    Private WithEvents cbo_Label As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents txt_Password As DevExpress.XtraEditors.TextEdit
    Private WithEvents btn_Initialiser As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lbl_Password As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_Label As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_WarningLabel As DevExpress.XtraEditors.LabelControl
    Private WithEvents gp_InformationCle As DevExpress.XtraEditors.GroupControl
    Private WithEvents txt_NumSerie As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents btn_Refresh As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_RemettreAZero As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lbl_NumSerie As DevExpress.XtraEditors.LabelControl
    Private WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Private WithEvents lbl_TypeCle As DevExpress.XtraEditors.LabelControl
    Private WithEvents lbl_Init As DevExpress.XtraEditors.LabelControl
    Private WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Private WithEvents btn_EffacerCle As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_EcrireCle As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents pan_ModuleDispo As DevExpress.XtraEditors.PanelControl
    Private WithEvents TypeModule_OpenStim As Type_Module.TypeModule
    Private WithEvents TypeModule_CRC As Type_Module.TypeModule
    Private WithEvents TypeModule_Suivi As Type_Module.TypeModule
    Private WithEvents TypeModule_Hono As Type_Module.TypeModule
    Private WithEvents TypeModule_Temps As Type_Module.TypeModule
    Private WithEvents TypeModule_ValneNia As Type_Module.TypeModule
    Private WithEvents TypeModule_Digit As Type_Module.TypeModule
    Private WithEvents TypeModule_Bati_C As Type_Module.TypeModule
    Private WithEvents TypeModule_AppelOffre As Type_Module.TypeModule
    Private WithEvents TypeModule_Planning As Type_Module.TypeModule
    Private WithEvents TypeModule_Quantitatif As Type_Module.TypeModule
    Private WithEvents TypeModule_Estimatif As Type_Module.TypeModule
    Private WithEvents TypeModule_Descriptif As Type_Module.TypeModule
    Private WithEvents Panel_InfosCles As System.Windows.Forms.Panel
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents txt_Resultat_SommeModule As DevExpress.XtraEditors.TextEdit
End Class
