' Declares the designer-side half of a DevExpress user control: it releases designer components on
' disposal, declares four public events, and holds HTML template constants and state fields shared
' with the rest of the partial class.
Imports DevExpress.XtraBars
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports Microsoft.Exchange.WebServices.Data
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit
Imports Registre

Imports DevExpress.XtraBars.Alerter
Imports DevExpress.Office.History

Imports Aspose.Email
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.XtraPrinting
Imports <xmlns:w="http://schemas.openxmlformats.org/wordprocessingml/2006/main">
Imports <xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main">

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Apercu_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed cleanup runs only when disposing is True, and components can be Nothing, so it
        ' is checked first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases, so base cleanup happens whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Public Event MessageCharge As MessageChargeEventHandler
    Public Event NouveauMessage As NouveauMessageEventHandler
    Public Event Update_NonLu As Update_NonLuEventHandler

    Private m_MesMessages As MesMessages
    Private Const MSG_TITLE As String = "Aperçu message"

    ''' <summary>
    ''' Opens the html and body elements and defines three Segoe UI styles, so it must come before
    ''' any MessageTileEx entries, with MessageTileEnd closing the document.
    ''' </summary>
    Private Const MessageTile As String = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.0 Transitional//EN""><html><body><style type=""text/css"">.style1{font-size: x-small;font-family: ""Segoe UI"";}" + _
                                                                            ".style2{font-family: ""Segoe UI"";color: #666666;}" + _
                                                                            ".style3{font-family: ""Segoe UI"";}</style>"

    ''' <summary>
    ''' Format string with three slots: e.g. String.Format with "A", "B", "C" gives A, then B in
    ''' small type inside parentheses, then C in grey on a new line.
    ''' </summary>
    Private Const MessageTileEx As String = "<span class=""style3"">{0} (</span><span class=""style1"">{1}</span><span class=""style3"">)</span><span class=""style2""><br />{2}<br /><br /></span>"
    Private Const MessageTileEnd As String = "</body></html>"

    Private _MessageCourant As MyMessage
    Private _GestionPJ As GestionPiecesJointes


    Private _AfficherMessage_Groupe As AfficherMessage_Groupe
    Private _AfficherMessage_Simple As AfficherMessage_Simple
    Private _CustomUriService As CustomUriStreamProvider
    Private _EstCoche As Boolean


    Private m_bln_DoubleClick_OnPJ As Boolean


    Public Event Action_Calendrier As Action_CalendrierEventHandler

End Class
