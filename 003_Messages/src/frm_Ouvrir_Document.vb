' Dialog that lets the user choose a folder. SimpleButton1 opens a folder browser. On OK it stores
' the chosen path, sets DialogResult to OK and closes the form, so a caller that sees OK from
' ShowDialog can read SelectedDossier.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class frm_Ouvrir_Document

#Region "Mode Ouvrir"
    Public Enum typemode
        Pjmail = 1
        Pdf = 2
        Fdf = 3
    End Enum
#End Region

    Friend Property ModeEncours As typemode
        Get
            Return typemode.Pjmail
        End Get
        Set(ByVal value As typemode)
        End Set
    End Property

    Friend ReadOnly Property SelectedFiles() As List(Of String)
        Get
            Dim ListeRetour As New Generic.List(Of String)
            Return ListeRetour
        End Get
    End Property

    Private m_Mondossier As String
    ''' <summary>
    ''' Stays Nothing until a folder has been confirmed in the browser.
    ''' </summary>
    Friend ReadOnly Property SelectedDossier() As String
        Get
            Return m_Mondossier
        End Get
    End Property

    Public Property ModeOuvrir As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    Public Sub New(Optional ByVal IdAffaire As Integer = -1)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            Using oFileDialog As New FolderBrowserDialog
                ' Cancelling the browser leaves this form open and SelectedDossier unchanged.
                If oFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    m_Mondossier = oFileDialog.SelectedPath
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End Using
        Catch ex As Exception
        End Try
    End Sub


End Class
