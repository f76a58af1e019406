Imports System.Configuration

''' <summary>
''' The host's part of the messaging module, as the ERP does it: opens the module on a server, a
''' base and a login (the settings, or the command line: serveur base login), then shows the
''' folder tree beside the message list and its preview.
''' </summary>
Public Class frm_Demarrage
    Inherits Form

    Private m_Messages As Messages.MesMessages
    Private ReadOnly m_Arbre As New Messages.Arbre_Dossier With {.Dock = DockStyle.Fill}
    Private ReadOnly m_Liste As New Messages.Liste_Message.Liste_Message With {.Dock = DockStyle.Fill}
    Private ReadOnly m_Separation As New SplitContainer With {.Dock = DockStyle.Fill, .FixedPanel = FixedPanel.Panel1}

    Public Sub New()
        Text = "Messages"
        ClientSize = New Size(1200, 760)
        StartPosition = FormStartPosition.CenterScreen
        m_Separation.Panel1.Controls.Add(m_Arbre)
        m_Separation.Panel2.Controls.Add(m_Liste)
        Controls.Add(m_Separation)
        m_Separation.SplitterDistance = 260
    End Sub

    Friend Shared Arguments As String() = Environment.GetCommandLineArgs.Skip(1).ToArray

    ''' <summary>The server, the base and the login: the command line's, else the settings'.</summary>
    Friend Shared Function Parametres() As String()
        If Arguments.Length >= 3 Then Return Arguments.Take(3).ToArray
        Return {ConfigurationManager.AppSettings("Serveur"), ConfigurationManager.AppSettings("Base"), ConfigurationManager.AppSettings("Login")}
    End Function

    Private Sub frm_Demarrage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim p As String() = Parametres()
        m_Messages = New Messages.MesMessages(p(0), p(1), p(2))
        ' The module has told why it could not open (Lire_Table_Config): the host's part stops there.
        If Not m_Messages.EstInitialise Then
            BeginInvoke(New MethodInvoker(AddressOf Close))
            Exit Sub
        End If
        Text = "Messages - " & p(2)
        m_Arbre.Messages = m_Messages
        m_Liste.Messages = m_Messages
        m_Liste.Arbre_Dossiers = m_Arbre
        ' A message read in the preview: the folder's unread count is counted again.
        AddHandler m_Liste.Update_NonLu, Sub() BeginInvoke(Sub() m_Arbre.RafraichirDossier(m_Arbre.Arbre.FocusedNode))
        m_Liste.Initialiser()
        m_Liste.ChargerMiseEnForme()
        m_Arbre.GenererDossier()
    End Sub

    Private Sub frm_Demarrage_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If m_Messages IsNot Nothing AndAlso m_Messages.EstInitialise Then m_Liste.EnregistrerMiseEnForme()
        If m_Messages IsNot Nothing Then m_Messages.Dispose()
    End Sub
End Class
