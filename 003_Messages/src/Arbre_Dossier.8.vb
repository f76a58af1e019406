' Manages a mailbox folder tree inside a user control. It copies or moves folder subtrees on IMAP
' or Exchange servers, checks and unchecks folders and collects the checked ones, decides whether
' a POP folder may move up or down, and drives a wait form with a progress bar. The copy methods
' turn each node's Tag into a server folder, where -1 means the inbox. They then recurse into
' child nodes, using MESSAGE_CopierDossier to get each child's destination node. The checkbox
' methods walk the tree depth-first, and Sortir_Dossier_Checker resets the shared list
' m_lst_Dossier_Check before Lister_Dossier fills it. The wait-form and message methods use Invoke
' with the stored delegates when called off the UI thread, and they send progress commands only
' while the wait form is visible.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports Khendys.Controls
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Import.Rtf
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraRichEdit.Import.Html

Imports Chilkat
Imports Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports Registre
Imports DevExpress.Utils
Imports System.Linq
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports System.ComponentModel
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports System.Runtime.InteropServices
Partial Public Class Arbre_Dossier
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' These delegate signatures match the methods they marshal: AffichageMessage matches
    ''' Traitement_AffichageMessage, and AffichageWaitForm matches Traitement_ShowWaitForm.
    ''' </summary>
    Friend Delegate Sub AffichageMessage(ByVal str_message As String, ByVal str_Titre As String, ByVal icone As MessageBoxIcon)
    Friend Delegate Sub AffichageWaitForm(ByVal str_caption As String, ByVal str_description As String)
    Friend Delegate Sub AugmenterValeurPBWaitForm(ByVal val As Integer)
    Public Delegate Sub GererDossiersMessage(ByVal _Mode As tMode_GererDossiers, ByVal _Noeud As TreeListNode, ByVal _NoeudPere As TreeListNode, ByVal _Text As String, ByVal _ImgImageIndex As Integer, ByVal _ImgSelectImageIndex As Integer)
    Private Delegate Sub RefreshFolder(ByVal _Noeud As TreeListNode)

    Public Enum tModeRafraichirEtatMessage As Integer
        Debut = 0
        Initialisation = 1
        Avancement = 2
        Fin = 3
        EnvoiMessage = 4
        Erreur = 5
    End Enum

    ''' <summary>
    ''' The mode passed as the first argument of a GererDossiersMessage call.
    ''' </summary>
    Public Enum tMode_GererDossiers As Integer
        Vider = 0
        Ajouter = 1
        Expand = 2
        Selectionner = 3
        Supprimer = 4
    End Enum

    Private Enum tTypeDossier As Integer
        Message_Interne = 0
        Brouillon = 1
    End Enum

    ''' <summary>
    ''' Copies an IMAP folder subtree. It creates the destination mailbox, moves the origin's
    ''' messages into it, and then calls itself for each child. If CreateMailbox returns False,
    ''' neither the messages nor the children are processed. Every level of the recursion refreshes
    ''' the message list once.
    ''' </summary>
    Public Sub CopierDossier(ByVal _DossierOrigine As TreeListNode, ByVal _DossierDestination As TreeListNode)
        Try
            Dim str_DossierOrigine As String = ""
            Dim str_DossierDestination As String = ""

            ' AndAlso makes IsNumeric run first, so CInt never sees a non-numeric Tag. For
            ' example, Tag "-1" becomes "INBOX", while a Tag such as "Archives" is used as it is.
            If IsNumeric(_DossierOrigine.Tag) AndAlso CInt(_DossierOrigine.Tag) = -1 Then
                str_DossierOrigine = "INBOX"
            Else
                str_DossierOrigine = _DossierOrigine.Tag.ToString
            End If

            If IsNumeric(_DossierDestination.Tag) AndAlso CInt(_DossierDestination.Tag) = -1 Then
                str_DossierDestination = "INBOX"
            Else
                str_DossierDestination = _DossierDestination.Tag.ToString
            End If
            Dim str_DossierActuel As String
            ' The selected mailbox is saved here and restored after the copy, so the caller finds
            ' the same mailbox selected as before.
            str_DossierActuel = m_Messages.ConnexionIMAP.SelectedMailbox
            If m_Messages.ConnexionIMAP.CreateMailbox(str_DossierDestination) Then   'Creer le dossier sur le serveur
                g_Liste_Message.DeplacerMessages(str_DossierOrigine, str_DossierDestination)

                If _DossierOrigine.Nodes.Count > 0 Then
                    For Each N As TreeListNode In _DossierOrigine.Nodes
                        ' MESSAGE_CopierDossier supplies the new destination node for child N. The
                        ' recursion therefore follows the origin tree one level at a time.
                        CopierDossier(N, MESSAGE_CopierDossier(N, _DossierDestination))
                    Next
                End If
            End If
            If m_Messages.ConnexionIMAP.SelectedMailbox <> str_DossierActuel Then
                m_Messages.ConnexionIMAP.SelectMailbox(str_DossierActuel)
            End If
            ' Errors from any step land in the Catch below with "DeplacerDossier" as the context,
            ' which skips this refresh.
            g_Liste_Message.Rafraichir_Donnees(True)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "DeplacerDossier", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Exchange variant of the copy. It builds a new folder named after the destination node's
    ''' first column. On a background thread it saves that folder under the destination, moves the
    ''' origin's messages into it, and soft-deletes the origin. The child loop runs right after
    ''' th.Start and does not wait for the thread.
    ''' </summary>
    Public Sub CopierDossier_Exchange(ByVal _DossierOrigine As TreeListNode, ByVal _DossierDestination As TreeListNode)
        Try
            Dim str_DossierOrigine As String = ""

            If IsNumeric(_DossierOrigine.Tag) AndAlso CInt(_DossierOrigine.Tag) = -1 Then
                str_DossierOrigine = "INBOX"
            Else
                str_DossierOrigine = _DossierOrigine.Tag.ToString
            End If

            If Not ((IsNumeric(_DossierDestination.Tag)) AndAlso (CInt(_DossierDestination.Tag) = -1)) Then
                Dim str_dossier As String = _DossierDestination.Tag.ToString
            End If
            Try
                ' The Folder object is created here on the calling thread and saved inside the
                ' thread once the destination has been bound.
                Dim monDossier As New Microsoft.Exchange.WebServices.Data.Folder(m_Messages.ConnexionExchange)
                monDossier.DisplayName = _DossierDestination.GetDisplayText(0).ToString

                Dim th As New Thread(Sub()
                                         Try
                                             Dim myDossierOrigine As Microsoft.Exchange.WebServices.Data.Folder = Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, str_DossierOrigine)
                                             ' A destination Tag of -1 maps to the well-known
                                             ' Inbox; any other Tag is used as a folder id string.
                                             Dim myDossierDestination As Microsoft.Exchange.WebServices.Data.Folder = Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, If(IsNumeric(_DossierDestination.Tag) AndAlso CInt(_DossierDestination.Tag) = -1, New Microsoft.Exchange.WebServices.Data.FolderId(Microsoft.Exchange.WebServices.Data.WellKnownFolderName.Inbox), New Microsoft.Exchange.WebServices.Data.FolderId(_DossierDestination.Tag.ToString)))
                                             monDossier.Save(myDossierDestination.Id)

                                             g_Liste_Message.DeplacerMessages_Exchange(myDossierOrigine, monDossier)
                                             ' SoftDelete runs only when the bind, save and move
                                             ' above did not throw. Exceptions inside the thread
                                             ' are caught and dropped.
                                             myDossierOrigine.Delete(Microsoft.Exchange.WebServices.Data.DeleteMode.SoftDelete)
                                         Catch ex As Exception
                                         End Try
                                     End Sub)
                th.Start()

                ' Each child call starts its own thread, so the threads for a subtree run
                ' independently of one another.
                If _DossierOrigine.Nodes.Count > 0 Then
                    For Each N As TreeListNode In _DossierOrigine.Nodes
                        CopierDossier_Exchange(N, MESSAGE_CopierDossier(N, _DossierDestination))
                    Next
                End If
            Catch ex As Exception
            End Try
            ' This refresh runs even when the inner Try swallowed an exception.
            g_Liste_Message.Rafraichir_Donnees(True)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "DeplacerDossier", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Clears every checkbox in the tree, or in the subtree of _NodePere, but only when
    ''' m_Checked_Arbre is set. Called with no argument, it starts from the root nodes.
    ''' </summary>
    Public Sub Unchecker(Optional ByVal _NodePere As TreeListNodes = Nothing)
        Try
            If m_Checked_Arbre Then
                If _NodePere Is Nothing Then
                    _NodePere = monTree_DossierBAL.Nodes
                End If

                For Each N As TreeListNode In _NodePere
                    N.Checked = False
                    If Not N.Nodes Is Nothing Then
                        Unchecker(N.Nodes)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Unchecker", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' A fresh list is created on every call, so repeated calls do not pile up tags. The result
    ''' holds the Tag of each checked node, parent before children, and is empty when nothing is
    ''' checked.
    ''' </summary>
    Public Function Sortir_Dossier_Checker() As List(Of String)
        m_lst_Dossier_Check = New List(Of String)
        If Not monTree_DossierBAL.Nodes Is Nothing Then
            Lister_Dossier(monTree_DossierBAL.Nodes)
        End If
        Return m_lst_Dossier_Check
    End Function
    Private Sub Lister_Dossier(ByVal NodePere As TreeListNodes)
        ' Adds the Tag of each checked node for any mail type, whether or not its parent is
        ' checked, and then descends into its children.
        For Each N As TreeListNode In NodePere
            If N.Checked Then
                If m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Exchange Then  'boîte mail exchange
                    m_lst_Dossier_Check.Add(N.Tag)
                Else
                    m_lst_Dossier_Check.Add(N.Tag)
                End If
            End If
            If Not N.Nodes Is Nothing Then
                Lister_Dossier(N.Nodes)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Checks each node whose Tag is in lst_Dossier. It never unchecks other nodes, so calling
    ''' Unchecker first gives an exact match to the list. It does nothing unless m_Checked_Arbre is
    ''' set.
    ''' </summary>
    Public Sub Checker(ByVal lst_Dossier As List(Of String), Optional ByVal _NodePere As TreeListNodes = Nothing)
        Try
            If m_Checked_Arbre Then
                If _NodePere Is Nothing Then
                    _NodePere = monTree_DossierBAL.Nodes
                End If

                For Each N As TreeListNode In _NodePere
                    If lst_Dossier.Contains(N.Tag) Then
                        N.Checked = True
                    End If
                    If Not N.Nodes Is Nothing Then
                        Checker(lst_Dossier, N.Nodes)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Checker", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Only POP mailboxes can return True, and only for a node whose Tag is above 0. Moving up
    ''' needs a non-root node with siblings and a previous sibling whose Tag is not -4. Moving down
    ''' needs the node not to be the last child. A null node gives False.
    ''' </summary>
    Private Function PeutMonterOuDescendre(ByVal _nodeActuel As TreeListNode, ByVal BlnCasMonter As Boolean) As Boolean
        Try
            Dim N As TreeListNode = _nodeActuel
            If Not N Is Nothing Then
                With N
                    Dim NodeRoot As TreeListNode = N
                    Do While Not NodeRoot.ParentNode Is Nothing
                        NodeRoot = NodeRoot.ParentNode
                    Loop

                    Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                        Case cls_Utilisateur.TtypeMail.Pop
                            If .Tag > 0 Then
                                ' With And rather than AndAlso, both conditions are evaluated.
                                If (.Level > 0) And ((.ParentNode.Nodes.Count) > 1) Then

                                    If .PrevNode IsNot Nothing AndAlso Not .PrevNode.Tag = -4 Then
                                        If BlnCasMonter = True Then
                                            Return True
                                        End If
                                    End If
                                End If
                                ' For a root node, ParentNode is Nothing, so this line throws and
                                ' the Catch returns False. With three siblings, index 1 can move
                                ' down (1 < 2) but index 2 cannot.
                                If .Index < (.ParentNode.Nodes.Count) - 1 And .ParentNode.Nodes.Count > 1 Then
                                    If BlnCasMonter = False Then
                                        Return True
                                    End If
                                End If
                            End If
                    End Select

                End With
            End If
            Return False

        Catch
            ' Any exception is treated as "cannot move".
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The default caption and description are used when the caller gives none.
    ''' </summary>
    Friend Sub ShowWaitForm(Optional ByVal str_Caption As String = "Veuillez patienter...", Optional ByVal str_Description As String = "Chargement")
        Traitement_ShowWaitForm(str_Caption, str_Description)
    End Sub

    Friend Sub Traitement_ShowWaitForm(str_Caption As String, str_Description As String)
        Try
            ' Off the UI thread, the call is re-invoked on it through myDelegate_ShowWaitForm.
            If InvokeRequired Then
                Invoke(myDelegate_ShowWaitForm, New Object() {str_Caption, str_Description})
            Else
                ' The form is shown only if it is hidden, so a repeated call just updates the
                ' caption and description.
                If Not SplashScreenManager_Wait.IsSplashFormVisible Then
                    SplashScreenManager_Wait.ShowWaitForm()
                End If
                SplashScreenManager_Wait.SetWaitFormCaption(str_Caption)
                SplashScreenManager_Wait.SetWaitFormDescription(str_Description)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes the wait form if it is open. Unlike the show path, it does not check InvokeRequired.
    ''' </summary>
    Friend Sub CloseWaitForm()
        Try
            If SplashScreenManager_Wait.IsSplashFormVisible Then
                SplashScreenManager_Wait.CloseWaitForm()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows an OK message box on the UI thread, closing any open wait form first.
    ''' </summary>
    Private Sub Traitement_AffichageMessage(ByVal str_message As String, ByVal str_Titre As String, ByVal icone As MessageBoxIcon)
        Try
            If InvokeRequired Then
                Invoke(myDelegate_AffichageMessage, New Object() {str_message, str_Titre, icone})
            Else
                If SplashScreenManager_Wait.IsSplashFormVisible Then
                    SplashScreenManager_Wait.CloseWaitForm()
                End If

                XtraMessageBox.Show(str_message, str_Titre, MessageBoxButtons.OK, icone)
            End If

        Catch ex As Exception
            ' If showing the message fails, a second box reports that exception instead.
            XtraMessageBox.Show(ex.Message, "ChoixDossiersMessage-Traitement_AffichageMessage", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Sub ShowProgressBarOnWaitForm()
        Traitement_AffichageProgressBarOnWaitForm()
    End Sub
    ''' <summary>
    ''' Wraps Traitement_SetBarValue and drops any exception.
    ''' </summary>
    Public Sub SetProgressBarValueOnWaitForm(ByVal val As Integer)
        Try
            Traitement_SetBarValue(val)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sends SetValue with val to frm_Wait. When the form is hidden, the call does nothing.
    ''' </summary>
    Friend Sub Traitement_SetBarValue(ByVal val As Integer)
        Try
            If SplashScreenManager_Wait.IsSplashFormVisible Then
                Me.SplashScreenManager_Wait.SendCommand(frm_Wait.WaitFormCommand.SetValue, val)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends AfficherBar with no argument, so the wait form shows its progress bar.
    ''' </summary>
    Friend Sub Traitement_AffichageProgressBarOnWaitForm()
        Try
            If SplashScreenManager_Wait.IsSplashFormVisible Then
                Me.SplashScreenManager_Wait.SendCommand(frm_Wait.WaitFormCommand.AfficherBar, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub AugmenterValeurProgressBarOnWaitForm(ByVal val As Integer)
        Traitement_AugmenterValeurProgressBarOnWaitForm(val)
    End Sub

    ''' <summary>
    ''' Sends AugmenterBar with val while the wait form is visible.
    ''' </summary>
    Friend Sub Traitement_AugmenterValeurProgressBarOnWaitForm(ByVal val As Integer)
        Try
            If SplashScreenManager_Wait.IsSplashFormVisible Then
                Me.SplashScreenManager_Wait.SendCommand(frm_Wait.WaitFormCommand.AugmenterBar, val)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub AugmenterValeurMaxProgressBarOnWaitForm(ByVal val As Integer)
        Traitement_AugmenterValeurMaxProgressBarOnWaitForm(val)
    End Sub

    ''' <summary>
    ''' Also sends the AugmenterBar command with val, and only while the wait form is visible.
    ''' </summary>
    Friend Sub Traitement_AugmenterValeurMaxProgressBarOnWaitForm(ByVal val As Integer)
        Try
            If SplashScreenManager_Wait.IsSplashFormVisible Then
                Me.SplashScreenManager_Wait.SendCommand(frm_Wait.WaitFormCommand.AugmenterBar, val)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
