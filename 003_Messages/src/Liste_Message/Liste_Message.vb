' A designer-generated partial class for a DevExpress user control that lists messages. It
' releases its component container on disposal, declares the events the control exposes to its
' host, and holds the state shared across the class. That state covers the selected tree node, the
' contact and business data tables, the current message selection, drag-and-drop hit information,
' a background thread and an XPO unit of work.
Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.Exchange.WebServices.Data
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Xpo
Imports DevExpress.XtraTreeList
Imports System.Drawing.Imaging
Imports Aspose.Email
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList.Columns
Imports DevComponents

Namespace Liste_Message
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, and only if the designer
        ' actually created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths so the XtraUserControl base always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GridBand_messages As DevExpress.XtraGrid.Views.BandedGrid.GridBand

    Public Event AfficherMessageMenu As AfficherMessageMenuEventHandler
    Public Event SelectionChanged As SelectionChangedEventHandler
    Public Event RafraichirAvancementMessage As RafraichirAvancementMessageEventHandler
    Public Event AppliquerToAlert As AppliquerToAlertEventHandler
    Public Event MessageRecieved As MessageRecievedEventHandler
    Public Event SynchroniserDossiers As SynchroniserDossiersEventHandler
    Public Event OuvrirContactValnenia As OuvrirContactValneniaEventHandler
    Public Event OuvrirAffaireValnenia As OuvrirAffaireValneniaEventHandler
    Public Event AjouterNouveauContactValnenia As AjouterNouveauContactValneniaEventHandler
    Public Event Update_NonLu As Update_NonLuEventHandler
    Public Event AfficherCalendrier As AfficherCalendrierEventHandler
    Public Event Creer_Nouveau_RDV As Creer_Nouveau_RDVEventHandler
    Public Event SupprimerCalendrier As SupprimerCalendrierEventHandler

    ''' <summary>
    ''' A fixed caption string that the class can reuse wherever it needs a title.
    ''' </summary>
    Private Const MSG_TITLE As String = "Liste des messages"

    Private _NoeudEnSelection As DevExpress.XtraTreeList.Nodes.TreeListNode
    Private _CONTACT_DataTable As dst_Contact.CONTACTDataTable
    Private _AFFAIRE_DataTable As dst_Affaire.AFFAIREDataTable
    Private _Selection_Mode As tModeSelection
    Private _Selection_UniquementGroupe As Boolean
    Private _Selection_PossedeUnGroupe As Boolean
    ''' <summary>
    ''' The selection is kept in three typed lists, one for the base message type and one each for
    ''' the Imap and Exchange message types.
    ''' </summary>
    Private _Selection_Messages As List(Of MyMessage)
    Private _Selection_Messages_Imap As List(Of MyMessage_Imap)
    Private _Selection_Messages_Exchange As List(Of MyMessage_Exchange)
    Private m_MessagePrecedent As MyMessage
    ''' <summary>
    ''' This holds a grid hit-test result, which the drag-and-drop handling can reuse between
    ''' events.
    ''' </summary>
    Private m_HitInfo_DragDrop As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    Private _SelectionDesMails As SelectionDesMails
    Private _Brouillon_Supprimer As Brouillon_Supprimer
    Private m_Thread_EnvoyerRecevoir As System.Threading.Thread
    Private m_HeureDerniereSynchronisation As Date
    Private _RechercheSuspendue As Boolean
    ''' <summary>
    ''' This is the only public field, so code outside the class can read or replace it directly.
    ''' </summary>
    Public _RafraichirDonnees As RafraichirDonnees
    Private m_Messages As MesMessages
    Private m_Arbre As Arbre_Dossier
    ''' <summary>
    ''' A separate XPO unit of work owned by this control.
    ''' </summary>
    Private UnitOfWork_Actualiser As DevExpress.Xpo.UnitOfWork
End Class
End Namespace
