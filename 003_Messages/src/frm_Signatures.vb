' Edits two HTML fragments, a mail header and a mail signature, in a single rich-edit control,
' swapping the control's content whenever the tab changes. The three constructors take the
' starting text from plain strings, from the active user row found by login in the database, or
' from the user held by a tConnexion, and only the last one enables writing to the server. Saving
' takes the HTML of the visible tab, optionally updates the UTILISATEURS row, and then raises
' Updated with both fragments. Two flags keep loading and tab swaps from counting as user edits.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.Office.Services
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.Office.Utils
Imports DevExpress.XtraRichEdit.API.Layout
Imports DevExpress.Export
Imports DevExpress.Office.DXColor
Imports DevExpress.XtraBars

Public Class frm_Signatures
    Private Const MSG_TITLE As String = "Fenêtre entêtes et signatures"
    ''' <summary>
    ''' Raised after every successful save, with the header first and the signature second, whether
    ''' or not the values were written to the database.
    ''' </summary>
    Public Event Updated(ByVal _Entete As String, ByVal _Signature As String)

    ''' <summary>
    ''' Stays True until Load has put the initial text in the editor, so tab swaps and modified
    ''' tracking are ignored until then.
    ''' </summary>
    Private m_bln_ChargementEnCours As Boolean = True
    ''' <summary>
    ''' The setter also enables or disables the save button, so the button always follows this flag.
    ''' </summary>
    Friend Property Modified As Boolean
        Set(value As Boolean)
            m_bln_Modified = value
            btn_Enregistrer.Enabled = m_bln_Modified
        End Set
        Get
            Return m_bln_Modified
        End Get
    End Property
    Private m_bln_Modified As Boolean = False
    ''' <summary>
    ''' Set while a tab swap replaces the editor text, so that replacement neither marks the form
    ''' modified nor starts another swap.
    ''' </summary>
    Private m_bln_ChangementEnCours As Boolean = False

    Private m_Connexion As tConnexion
    Private m_Entete As String = ""
    Private m_Signature As String = ""
    Private m_Connection As SqlConnection
    Private m_Utilisateur As cls_Utilisateur
    ''' <summary>
    ''' Only the tConnexion constructor sets this to True; the other two constructors hand their
    ''' results back only through the Updated event.
    ''' </summary>
    Private m_bln_EnregistrerSurServeur As Boolean = False

    Public Sub New(ByVal _Entete As String, ByVal _Signature As String)
        Try
            InitializeComponent()
            m_Entete = _Entete
            m_Signature = _Signature
            m_bln_EnregistrerSurServeur = False
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "NEW", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' If no active user matches the login, m_Utilisateur stays Nothing and reading EnteteMail
    ''' throws; the error is shown and both fragments keep their empty defaults.
    ''' </summary>
    Public Sub New(ByVal _Connexion As SqlConnection, ByVal _Utilisateur As String)
        Try
            InitializeComponent()
            m_Connection = _Connexion
            If m_Connection.State <> ConnectionState.Open Then m_Connection.Open()
            ' Login is matched exactly. Only the first row
            ' read is used.
            Using commande As SqlCommand = New SqlCommand("SELECT  * FROM " & tTableValneNia.TBL_USER & " WHERE Desactive = 0 AND Login = @Login", m_Connection)
                commande.Parameters.AddWithValue("@Login", If(_Utilisateur, ""))
                Using Lecteur As SqlDataReader = commande.ExecuteReader
                    If Lecteur.HasRows Then
                        If Lecteur.Read Then
                            m_Utilisateur = New cls_Utilisateur(Lecteur, m_Connection)
                        End If
                    End If
                    Lecteur.Close()
                    commande.Dispose()
                End Using
            End Using
            m_Connection.Close()

            m_Entete = m_Utilisateur.EnteteMail
            m_Signature = m_Utilisateur.SignatureMail
            m_bln_EnregistrerSurServeur = False
        Catch ex As Exception
            If m_Connection IsNot Nothing Then m_Connection.Close()
            MessageErreur(ex.Message, MSG_TITLE, "NEW", MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub New(ByVal _Connexion As tConnexion)
        InitializeComponent()
        m_Connexion = _Connexion
        m_Signature = m_Connexion.Utilisateur.SignatureMail
        m_Entete = m_Connexion.Utilisateur.EnteteMail
        m_bln_EnregistrerSurServeur = True
    End Sub
    ''' <summary>
    ''' Only the signature goes into the editor at start; the header waits in m_Entete until its tab
    ''' is selected. Modified is then reset and loading is marked finished, so later edits count.
    ''' </summary>
    Private Sub Chargement(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            RichEditControl.HtmlText = m_Signature
            Modified = False
            m_bln_ChargementEnCours = False

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Chargement", MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Fermeture(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' After Yes, the form stays open if saving fails. Cancel also keeps it open.
        If m_bln_Modified Then
            Select Case XtraMessageBox.Show("Des modifications ont été apportées. Souhaitez-vous les enregistrer ?", "Fermeture", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Asterisk)
                Case Windows.Forms.DialogResult.Yes
                    Enregistrer()
                    If m_bln_Modified Then e.Cancel = True
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The editor still holds the page that was just left, so its HTML is stored in that fragment's
    ''' field first. For example, moving to the header tab saves the editor text into m_Signature
    ''' and then shows m_Entete.
    ''' </summary>
    Private Sub Tab_Entete_Signature_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles Tab_Entete_Signature.SelectedPageChanged
        If Not m_bln_ChargementEnCours AndAlso Not m_bln_ChangementEnCours Then
            m_bln_ChangementEnCours = True
            Select Case e.Page.Name
                Case Tab_Entete.Name
                    m_Signature = RichEditControl.HtmlText
                    RichEditControl.HtmlText = m_Entete
                Case Tab_Signature.Name
                    m_Entete = RichEditControl.HtmlText
                    RichEditControl.HtmlText = m_Signature
            End Select
            m_bln_ChangementEnCours = False
        End If
    End Sub
    ''' <summary>
    ''' When present, the editor's URI service gets a CustomUriProvider4, the same provider type
    ''' Enregistrer passes to GetHtmlText.
    ''' </summary>
    Private Sub RichEditControl_DocumentLoaded(sender As Object, e As EventArgs) Handles RichEditControl.DocumentLoaded
        Dim providerService As IUriProviderService = RichEditControl.GetService(Of IUriProviderService)()
        If providerService IsNot Nothing Then providerService.RegisterProvider(New CustomUriProvider4)
    End Sub
    Private Sub RichEditControl_ModifiedChanged(sender As Object, e As EventArgs) Handles RichEditControl.ModifiedChanged
        ' Outside loading and tab swaps, the form's flag mirrors the editor's own modified state.
        If Not m_bln_ChargementEnCours AndAlso Not m_bln_ChangementEnCours Then Modified = RichEditControl.Modified
    End Sub

    Private Sub richEditControl_KeyDown(sender As Object, e As KeyEventArgs) Handles RichEditControl.KeyDown
        ' Modifiers must equal Control alone, so Ctrl+Shift+S does not save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            Enregistrer()
        End If
    End Sub
    Private Sub Enregistrer_Click(sender As Object, e As ItemClickEventArgs) Handles btn_Enregistrer.ItemClick
        Enregistrer()
    End Sub
    Private Sub Fermer_Click(sender As Object, e As ItemClickEventArgs) Handles btn_Fermer.ItemClick
        Me.Close()
    End Sub
    Private Sub Enregistrer()
        Try
            ' Only the visible tab is read from the editor; the other fragment is already in its
            ' field from the constructor or the last tab swap.
            Select Case Tab_Entete_Signature.SelectedTabPage.Name
                Case Tab_Entete.Name
                    m_Entete = RichEditControl.Document.GetHtmlText(RichEditControl.Document.Range, New CustomUriProvider4)
                Case Tab_Signature.Name
                    m_Signature = RichEditControl.Document.GetHtmlText(RichEditControl.Document.Range, New CustomUriProvider4)
            End Select

            If m_bln_EnregistrerSurServeur Then
                ' The in-memory user is updated before the database, so it keeps the new text even
                ' if the UPDATE then fails.
                m_Connexion.Utilisateur.EnteteMail = m_Entete
                m_Connexion.Utilisateur.SignatureMail = m_Signature
                If m_Connexion.Connection.State <> ConnectionState.Open Then m_Connexion.Connection.Open()
                ' Only the row whose Login equals the user's login is updated.
                Using commande As SqlCommand = New SqlCommand("UPDATE UTILISATEURS SET SignatureMail=@Signature, EnteteMail=@Entete WHERE Login = @Login", m_Connexion.Connection)
                    commande.Parameters.AddWithValue("@Signature", If(m_Signature, ""))
                    commande.Parameters.AddWithValue("@Entete", If(m_Entete, ""))
                    commande.Parameters.AddWithValue("@Login", If(m_Connexion.Utilisateur.Login, ""))
                    commande.ExecuteNonQuery()
                    commande.Dispose()
                End Using
                m_Connexion.Connection.Close()
            End If

            ' Skipped when anything above throws, and in that case Modified stays True, which is
            ' what keeps a closing form open.
            RaiseEvent Updated(m_Entete, m_Signature)
            RichEditControl.Modified = False
            Modified = False

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Enregistrer", MessageBoxIcon.Error)
        End Try
    End Sub

End Class
