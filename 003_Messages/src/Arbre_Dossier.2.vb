' A DevExpress user control that shows mailbox folders in a tree, with a popup menu and buttons
' for folder actions. Its properties read and write backing fields without any checks. The
' constructor builds the designer components, then binds delegates to the handlers for message
' display, the wait form, unread-count refresh and tree management. When the tree's focused node
' changes, that node is passed to g_Liste_Message.SelectionnerMails, so the message list follows
' the tree selection.
Imports DevExpress
Imports Microsoft.Exchange.WebServices.Data
Imports System.ComponentModel
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports System.Reflection

Partial Public Class Arbre_Dossier
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The bar manager hosts the popup menu and the bar buttons declared below.
    ''' </summary>
    Private WithEvents BarManager As DevExpress.XtraBars.BarManager
    Private WithEvents pm_MenuClassementMessages As DevExpress.XtraBars.PopupMenu
    Private WithEvents btn_MenuClassementMessage_ToutLu As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_MenuClassementMessage_NouveauDossier As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_MenuClassementMessage_DeplacerVers As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_MenuClassementMessage_Renommer As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_MenuClassementMessage_Supprimer As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_MenuClassementMessage_Archiver As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_MenuClassementMessage_ViderCorbeille As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_NouveauDossier_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents lbl_AjouterDossier As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_NouveauDossier_Valider As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btn_MenuClassementMessage_Monter As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_MenuClassementMessage_Descendre As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Public, so callers can reach the tree directly as well as through the Arbre property.
    ''' </summary>
    Public WithEvents monTree_DossierBAL As DevExpress.XtraTreeList.TreeList
    Private WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private WithEvents ImageCollection_Dossier As DevExpress.Utils.ImageCollection
    Private WithEvents btn_RenommerDossier_Annuler As DevExpress.XtraEditors.SimpleButton
    Private WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents btn_RenommerDossier_Valider As DevExpress.XtraEditors.SimpleButton
    Private WithEvents SplashScreenManager_Wait As DevExpress.XtraSplashScreen.SplashScreenManager

#Region "Menu pour classer un message dans un dossier"
    ''' <summary>
    ''' Stores and returns monNoeudSelection as given, including Nothing.
    ''' </summary>
    Public Property NoeudSelection As TreeListNode
        Get
            Return monNoeudSelection
        End Get
        Set(ByVal value As TreeListNode)
            monNoeudSelection = value
        End Set
    End Property
    Public ReadOnly Property Arbre As TreeList
        Get
            Return monTree_DossierBAL
        End Get
    End Property

#End Region

    Public Property Messages As MesMessages
        Get
            Return m_Messages
        End Get
        Set(ByVal value As MesMessages)
            m_Messages = value
        End Set
    End Property
    ''' <summary>
    ''' A plain flag kept in m_Checked_Arbre; setting it does not redraw or re-check the tree.
    ''' </summary>
    Public Property Checked_Arbre As Boolean
        Get
            Return m_Checked_Arbre
        End Get
        Set(ByVal value As Boolean)
            m_Checked_Arbre = value
        End Set
    End Property
    ''' <summary>
    ''' Write-only. The caller's list object is stored itself, so later changes the caller makes to
    ''' that list are seen here.
    ''' </summary>
    Public WriteOnly Property Liste_Dossier_Checked As List(Of String)
        Set(ByVal value As List(Of String))
            m_lst_Dossier_Check = value
        End Set
    End Property
    ''' <summary>
    ''' The local variable of the same name in the focus handler hides this field there.
    ''' </summary>
    Public monNoeud As New TreeListNode
    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        myDelegate_AffichageMessage = AddressOf Traitement_AffichageMessage
        myDelegate_ShowWaitForm = AddressOf Traitement_ShowWaitForm

        _RafraichirDossier = AddressOf RafraichirNombreMailNonLu
        _GererDossiersMessage = AddressOf GererTree

    End Sub

    Private Sub monTree_DossierBAL_AfterFocusNode(sender As Object, e As NodeEventArgs) Handles monTree_DossierBAL.AfterFocusNode
        Try
            Dim monNoeud As TreeListNode = e.Node
            ' e.Node can be Nothing, for example when focus leaves every node, and then no
            ' selection is made.
            If Not monNoeud Is Nothing Then
                g_Liste_Message.SelectionnerMails(monNoeud)
            End If
        Catch ex As Exception
            ' Any failure is reported in a message box with this method's name instead of being
            ' raised.
            MessageErreur(ex.Message, MSG_TITLE, MethodInfo.GetCurrentMethod.Name, MessageBoxIcon.Hand)
        End Try
    End Sub

End Class
