' Designer-side part of a folder-tree user control: it declares the DevExpress bar dock areas, two
' popup containers with text boxes and labels for a new or renamed folder name, and the control's
' private state fields. Dispose releases the designer's components container before the base
' control disposes itself.
Imports DevComponents.DotNetBar
Imports Aspose.Imap
Imports Aspose.Email

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Arbre_Dossier
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and
            ' only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Popup_AjouterDossier As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents Panel_PopupNouveauDossier As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txt_Popup_NouveauDossier As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_popup_NouveauDossier As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Popup_RenommerDossier As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txt_RenommerDossier As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbl_NomDossier As DevExpress.XtraEditors.LabelControl

#Region "DECLARATION"
    Private Const MSG_TITLE As String = "Arbre des dossiers"
    ''' <summary>
    ''' Declared Private, so only this class can raise or handle the event, though its delegate type
    ''' comes from Liste_Message.
    ''' </summary>
    Private Event RafraichirAvancementMessage As Liste_Message.Liste_Message.RafraichirAvancementMessageEventHandler

    Private m_Messages As MesMessages
    Private m_lst_Dossier_Check As List(Of String)

    Private m_ListeDossierGlobalePasAjoute As List(Of dst_Messages.MESSAGE_CLASSEMENTRow)

    ''' <summary>
    ''' Holds Date.MinValue until first assigned.
    ''' </summary>
    Private m_HeureDerniereSynchronisation As Date

    Private _RafraichirDossier As RefreshFolder

    ''' <summary>
    ''' Public field, so outside code can read or replace it directly.
    ''' </summary>
    Public _GererDossiersMessage As GererDossiersMessage

#Region "DECLARATION VARIABLES PAR INTERFACE"
    ''' <summary>
    ''' Starts as Nothing and False until assigned.
    ''' </summary>
    Private monNoeudSelection As DevExpress.XtraTreeList.Nodes.TreeListNode
    Private m_Checked_Arbre As Boolean

#End Region

#Region "DECLARATION DES DELEGATE ET EVENT"
    Friend myDelegate_AffichageMessage As AffichageMessage

    Friend myDelegate_ShowWaitForm As AffichageWaitForm
    Friend myDelegate_VariateurWaitForm As AugmenterValeurPBWaitForm

#End Region

#End Region
End Class
