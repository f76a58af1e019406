' Loads the messages of the folder picked in a tree node into the local MESSAGE table on a
' background thread, for an IMAP, POP or Exchange account according to the user's mail type. A
' caller builds the object with a connection, the node and an XPO UnitOfWork, assigns Messages,
' then calls Demarrer. LancerSelection then runs on a new thread, compares each server message
' with the database, and passes it to SynchroniserMessageImap or SynchroniserMessageExchange to
' insert or update a row. Progress goes out through DataChanged, and the pause and stop flags set
' by MettreEnPause, Reprendre and Arreter are polled between steps.
Imports DevExpress.Xpo
Imports System.IO
Imports DevExpress.Spreadsheet
Imports System.Data
Imports DevExpress.DataAccess.ObjectBinding
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraRichEdit.Model
Imports System.Threading
Imports System.Collections.Generic
Imports System.Linq
Imports Messages.cls_Utilisateur
Imports MsgReaderChilkat
Imports Microsoft.Exchange.WebServices.Data
Imports System.Globalization

Namespace Liste_Message
''' <summary>
''' Instance fields are shared by the calling thread and the worker thread. The calling side only
''' flips m_bln_EstEnPause and m_bln_Arreter, while the worker reads them before nearly every server
''' or database call and writes m_bln_EstEnCours. Each call to Demarrer starts a new thread on the
''' same fields.
''' </summary>
Public Class ChangementDeDossier
    ''' <summary>
    ''' Picks the branch inside the Synchroniser* methods: Ajouter builds an INSERT for a message
    ''' that has no row yet, and Synchroniser builds an UPDATE of the status columns of an existing
    ''' row. LancerSelection chooses the value from a COUNT(*) lookup on the message id.
    ''' </summary>
    Public Enum tModeSynchronisation As Integer
        Ajouter = 0
        Synchroniser = 1
    End Enum

    ''' <summary>
    ''' Raised from the worker thread, so handlers run on that thread and must marshal to the UI
    ''' themselves. A run sends Debut with the expected total (the IMAP mailbox size, the internal
    ''' row count, a fixed 10 for Exchange, or 0 for POP), then Avancement with 1 per processed
    ''' message, then Fin with 0. An exception or thread abort inside LancerSelection also produces
    ''' Fin.
    ''' </summary>
    Public Event DataChanged(_Etat As Defaut.tModeRafraichirEtatMessage, _Avancement As Integer)
    Const MSG_TITLE As String = "ChangementDeDossier"
    ''' <summary>
    ''' True while LancerSelection is working; it is set inside each mail-type branch and cleared in
    ''' its Finally block or by Arreter.
    ''' </summary>
    Dim m_bln_EstEnCours As Boolean
    Dim m_ThreadChargement As Threading.Thread
    Dim m_bln_EstEnPause As Boolean = False
    ''' <summary>
    ''' The tree node whose Tag selects what LancerSelection loads. Nothing or numeric -1 means
    ''' INBOX, -7 means internal messages read from the database, and -5 or a string containing
    ''' "-5|" means nothing is fetched. Any other string is an IMAP mailbox name or an Exchange
    ''' folder id.
    ''' </summary>
    Dim _Noeud As DevExpress.XtraTreeList.Nodes.TreeListNode
    Dim _Imap As Chilkat.Imap
    Dim _ExchangeService As ExchangeService
    ''' <summary>
    ''' Every database read and write in this class goes through this UnitOfWork, including raw SQL
    ''' via ExecuteScalar and ExecuteNonQuery, so it is used from the worker thread.
    ''' </summary>
    Dim _UnitOfWork As DevExpress.Xpo.UnitOfWork
    ''' <summary>
    ''' Stop request polled by the worker. Most steps return at once when it is set, which also
    ''' skips the final Fin event and the deletion of vanished rows.
    ''' </summary>
    Dim m_bln_Arreter As Boolean
    Dim m_Messages As MesMessages
    ''' <summary>
    ''' Must be assigned before Demarrer, because LancerSelection reads the account type, the user
    ''' and both connections from it.
    ''' </summary>
    Public Property Messages As MesMessages
        Get
            Return m_Messages
        End Get
        Set(value As MesMessages)
            m_Messages = value
            ' A stored connection is replaced only when one of that kind was given to the
            ' constructor, so an IMAP-built instance never picks up the Exchange connection, and
            ' the reverse also holds.
            If _Imap IsNot Nothing Then _Imap = m_Messages.ConnexionIMAP
            If _ExchangeService IsNot Nothing Then _ExchangeService = m_Messages.ConnexionExchange
        End Set
    End Property
    Public ReadOnly Property EnCours As Boolean
        Get
            Return m_bln_EstEnCours
        End Get
    End Property
    Public ReadOnly Property EstSuspendu As Boolean
        Get
            Return m_bln_EstEnPause
        End Get
    End Property
    ''' <summary>
    ''' When False, Demarrer returns without starting a thread, so no DataChanged events are raised.
    ''' </summary>
    Private _Autoriser As Boolean = True
    Public Property Autoriser As Boolean
        Get
            Return _Autoriser
        End Get
        Set(value As Boolean)
            _Autoriser = value
        End Set
    End Property
    ''' <summary>
    ''' Stores the node and UnitOfWork for IMAP use. A Nothing connection is ignored, and any
    ''' exception is reported through Fonctions.MessageErreur rather than thrown to the caller.
    ''' </summary>
    Public Sub New(Imap As Chilkat.Imap, _NoeudEnCours As DevExpress.XtraTreeList.Nodes.TreeListNode, UnitOfWork As UnitOfWork)
        Try
            _Noeud = _NoeudEnCours
            _UnitOfWork = UnitOfWork
            If Imap Is Nothing = False Then
                If EstSuspendu Then Attendre()
                _Imap = Imap
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "NEW", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Exchange counterpart of the IMAP constructor: it keeps the node and UnitOfWork, and stores
    ''' the service only when one is given.
    ''' </summary>
    Public Sub New(ExchangeService As ExchangeService, _NoeudEnCours As DevExpress.XtraTreeList.Nodes.TreeListNode, UnitOfWork As UnitOfWork)
        Try
            _Noeud = _NoeudEnCours
            _UnitOfWork = UnitOfWork
            If ExchangeService Is Nothing = False Then
                If EstSuspendu Then Attendre()
                _ExchangeService = ExchangeService
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "NEW", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Starts LancerSelection on a new foreground thread. The call returns immediately, and the
    ''' work's outcome is reported only through DataChanged.
    ''' </summary>
    Public Sub Demarrer()
        If _Autoriser Then
            m_ThreadChargement = New Threading.Thread(AddressOf LancerSelection)
            m_ThreadChargement.Start()
        End If
    End Sub
    Public Sub MettreEnPause()
        m_bln_EstEnPause = True
    End Sub
    Public Sub Reprendre()
        m_bln_EstEnPause = False
    End Sub
    ''' <summary>
    ''' Must follow Demarrer, since it reads the thread's IsAlive. It sets the stop flag, gives the
    ''' worker up to 1000 ms to notice it, then aborts the thread. Under the .NET Framework the
    ''' abort raises ThreadAbortException in the worker, which LancerSelection catches to raise Fin
    ''' before its Finally block runs.
    ''' </summary>
    Public Sub Arreter()
        If m_ThreadChargement.IsAlive Then
            m_bln_Arreter = True
            m_ThreadChargement.Join(1000)
            m_ThreadChargement.Abort()
            m_bln_EstEnCours = False
        End If
    End Sub
    ''' <summary>
    ''' Busy-waits in 10 ms steps while the pause flag is set and leaves early when a stop is
    ''' requested. Callers invoke it just before a server or database call, so a pause takes effect
    ''' between calls and never in the middle of one.
    ''' </summary>
    Private Sub Attendre()
        Try
            Do While m_bln_EstEnPause
                If m_bln_Arreter Then
                    Exit Do
                Else
                    Threading.Thread.Sleep(10)
                End If
            Loop
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Worker body run by Demarrer. It branches on the user's mail type, reconciles the selected
    ''' folder with the MESSAGE table, and reports progress. The Finally block always clears EnCours
    ''' and, for IMAP users, disconnects the shared IMAP connection, so each run needs a connected
    ''' session from the caller.
    ''' </summary>
    Private Sub LancerSelection()
        Try
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case tTypeMail.Imap
                    ' Each run clears the stop and pause flags first, so a stop or pause requested
                    ' before the thread reached this line is discarded.
                    m_bln_Arreter = False
                    m_bln_EstEnCours = True
                    m_bln_EstEnPause = False

                    Dim _ConnexionImap As Chilkat.Imap
                    _ConnexionImap = m_Messages.ConnexionIMAP
                    Dim _Ok As Boolean = False
                    ' Maps the node tag to a mailbox. Numeric -1 selects INBOX, while -7, -5 and
                    ' any other number leave _Ok False, which sends control to the
                    ' internal-messages fallback. A string is taken as the mailbox name.
                    If Not _Noeud.Tag Is Nothing Then
                        If m_bln_Arreter Then Exit Sub
                        If IsNumeric(_Noeud.Tag) Then
                            Select Case _Noeud.Tag
                                Case -1
                                    If EstSuspendu Then Attendre()
                                    _Ok = _ConnexionImap.SelectMailbox("INBOX")
                                Case -7, -5
                                    _Ok = False
                            End Select
                        Else
                            ' -5 & "|" concatenates to the text "-5|", so tags carrying that
                            ' marker are never selected on the server.
                            If Not _Noeud.Tag.ToString.Contains(-5 & "|") Then
                                If EstSuspendu Then Attendre()
                                _Ok = _ConnexionImap.SelectMailbox(_Noeud.Tag.ToString)
                            Else
                                _Ok = False
                            End If
                        End If
                    Else
                        If m_bln_Arreter Then Exit Sub
                        If EstSuspendu Then Attendre()
                        _Ok = _ConnexionImap.SelectMailbox("INBOX")
                    End If
                    If _Ok Then
                        If m_bln_Arreter Then Exit Sub
                        If EstSuspendu Then Attendre()
                        ' NumMessages is read after SelectMailbox, so the total sent with Debut is
                        ' the size of the mailbox just selected.
                        RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Debut, _ConnexionImap.NumMessages)
                        Dim _NumberOfMailsFrom_Imap As Integer = 0
                        If EstSuspendu Then Attendre()
                        _NumberOfMailsFrom_Imap = _ConnexionImap.NumMessages

                        Dim _List_Mail_To_Get_Sequence As New List(Of Integer())
                        ' Splits the mailbox into slices of ten sequence numbers. With 23
                        ' messages, Round(2.3) gives 2 full slices and 23 Mod 10 gives a remainder
                        ' of 3, so the pairs become {1,10}, {11,10} and then {21,3}. A remainder
                        ' of 0 is replaced by 10.
                        Dim _NombreTranche As Integer = CInt(Math.Round(_NumberOfMailsFrom_Imap / 10, 0))
                        Dim _Interval As Integer = _NumberOfMailsFrom_Imap Mod 10
                        If _Interval = 0 Then
                            _Interval = 10
                        End If
                        Dim _LastSuffix As Integer = 1
                        ' Each of the _NombreTranche iterations appends a {start, 10} pair and
                        ' advances _LastSuffix by 10. The pair added after the loop covers the
                        ' remaining messages from the last start position.
                        Parallel.For(0, _NombreTranche, Sub(_Sequence)
                                                            If m_bln_Arreter = False Then
                                                                _List_Mail_To_Get_Sequence.Add({_LastSuffix, 10})
                                                                _LastSuffix += 10
                                                            End If
                                                        End Sub)
                        _List_Mail_To_Get_Sequence.Add({_LastSuffix, _Interval})

                        '--> Récupération des mails du dossier en cours au niveau de la base de données
                        Dim _List_XPQuery_Mail_Database As XPQuery(Of MyMessage_Imap) = _UnitOfWork.Query(Of MyMessage_Imap)()
                        ' Snapshot of the rows already stored for this folder, filtered on
                        ' Classement, taken before anything is fetched. Rows inserted during this
                        ' run are therefore not in it, and only the snapshot is later checked for
                        ' messages that have gone from the server.
                        Dim _List_Mail_From_Database As List(Of MyMessage_Imap) = Nothing
                        If IsNumeric(_Noeud.Tag) Then
                            If _Noeud.Tag = -1 Then
                                _List_Mail_From_Database = (From _Message In _List_XPQuery_Mail_Database
                                                            Where _Message.Classement IsNot Nothing AndAlso _Message.Classement = "INBOX").ToList
                            End If
                        Else
                            _List_Mail_From_Database = (From _Message In _List_XPQuery_Mail_Database
                                                        Where _Message.Classement IsNot Nothing AndAlso _Message.Classement = _Noeud.Tag.ToString).ToList
                        End If

                        '--> Récupérer les identifiants uniques de messages
                        Dim _List_UniqueID_Actualised_Items As New List(Of String)
                        ' One header fetch per slice. Each pair is a start sequence number and a
                        ' count, passed directly to FetchSequenceHeaders.
                        For Each _Sequence_Element As Integer() In _List_Mail_To_Get_Sequence
                            If m_bln_Arreter Then Exit Sub
                            Dim _Mail_Sequence_Start As Integer = _Sequence_Element(0)
                            Dim _Mail_Sequence_End As Integer = _Sequence_Element(1)
                            If m_bln_Arreter Then Exit Sub
                            If EstSuspendu Then Attendre()
                            ' Only headers are downloaded here, which is why the attachment count
                            ' and the full body are fetched separately later. A Nothing bundle, as
                            ' on a failed fetch, makes the loop skip that slice.
                            Dim _Mails As Chilkat.EmailBundle = _ConnexionImap.FetchSequenceHeaders(_Mail_Sequence_Start, _Mail_Sequence_End)

                            If _Mails IsNot Nothing Then
                                If m_bln_Arreter Then Exit Sub
                                ' Passing False sorts the bundle newest first, so within a slice
                                ' the most recent messages are processed first.
                                _Mails.SortByDate(False)
                                If m_bln_Arreter Then Exit Sub
                                Dim _NombreDeMessage = _Mails.MessageCount
                                _Mails.GetUidls()
                                For _i As Integer = 0 To _NombreDeMessage - 1
                                    If m_bln_Arreter Then Exit Sub
                                    Dim _Email As Chilkat.Email = _Mails.GetEmail(_i)
                                    Dim _Uid_MessageID As String = ""
                                    Try
                                        ' The Message-ID header is the key used to match database
                                        ' rows. It is added to the seen list before the Nothing
                                        ' check, and a missing or failing header becomes the
                                        ' sentinel "1".
                                        _Uid_MessageID = _Email.GetHeaderField("Message-ID")
                                        _List_UniqueID_Actualised_Items.Add(_Uid_MessageID)
                                        If _Uid_MessageID Is Nothing Then
                                            _Uid_MessageID = "1"
                                        End If
                                    Catch ex As Exception
                                        _Uid_MessageID = "1"
                                    End Try
                                    If m_bln_Arreter Then Exit Sub
                                    If EstSuspendu Then Attendre()
                                    ' Existence is checked on the message id together with the
                                    ' mailbox currently selected, so the same message stored under
                                    ' another Classement counts as absent here.
                                    Dim _Existe_In_Database As Integer = _UnitOfWork.ExecuteScalar("SELECT COUNT(*) FROM MESSAGE WHERE MessageID = @MessageID AND Classement = @Classement", New String() {"@MessageID", "@Classement"}, New Object() {_Uid_MessageID, _ConnexionImap.SelectedMailbox})
                                    If m_bln_Arreter Then Exit Sub
                                    If _Existe_In_Database > 0 Then
                                        '--> Synchroniser puisque existe déjà au niveau de la base de données
                                        Try
                                            ' Passing the IMAP uid as _Uid_New makes
                                            ' SynchroniserMessageImap treat a message without SEEN
                                            ' or UNSEEN flags as read. The empty folder argument
                                            ' is not used in that mode, because the UPDATE keys on
                                            ' SelectedMailbox.
                                            SynchroniserMessageImap(_Email, _Uid_MessageID, tModeSynchronisation.Synchroniser, "", _Email.GetImapUid)
                                        Catch ex As Exception

                                        End Try
                                    Else
                                        '--> Ajouter le message dans la base de données
                                        If _Uid_MessageID <> "1" Then
                                            ' A message whose id fell back to "1" is never
                                            ' inserted. Errors from a single message are swallowed
                                            ' so the rest of the slice continues.
                                            Try
                                                SynchroniserMessageImap(_Email, _Uid_MessageID, tModeSynchronisation.Ajouter)
                                            Catch ex As Exception

                                            End Try
                                        End If
                                    End If
                                    ' Sent once per message in the bundle, including skipped ones,
                                    ' so the progress count follows the headers fetched.
                                    RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Avancement, 1)
                                Next
                            End If
                        Next

                        ' Rows from the earlier snapshot whose MessageID was not seen in any slice
                        ' are treated as removed from the server. This point is reached only when
                        ' every slice ran without a stop, because every stop check before it
                        ' leaves the method.
                        Dim _List_Mail_To_Read_To_Delete = (From _Message As MyMessage_Imap In _List_Mail_From_Database
                                                            Where (_List_UniqueID_Actualised_Items.Contains(_Message.MessageID) = False)).ToList
                        For Each _MailToDelete In _List_Mail_To_Read_To_Delete
                            ' The DELETE matches on MessageID alone, so it removes every MESSAGE
                            ' row carrying that id, whatever its Classement or account.
                            _UnitOfWork.ExecuteNonQuery("DELETE FROM MESSAGE WHERE MessageID = @MessageID", New String() {"@MessageID"}, New Object() {_MailToDelete.MessageID})
                        Next
                        If m_bln_Arreter Then Exit Sub
                        RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
                    Else

                        ' Reached when no mailbox was selected. Tag -7 lists the user's internal
                        ' messages from the database, and every other case just reports Fin.
                        If IsNumeric(_Noeud.Tag) Then
                            Select Case CInt(_Noeud.Tag)
                                Case -7
                                    Using _dtTable_Actualised_Items As New dst_Messages.MESSAGEDataTable
                                        Using _daTable_Actualised_Items As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                            _daTable_Actualised_Items.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                                            If m_bln_Arreter Then Exit Sub
                                            ' The user's login and mail address are passed to the
                                            ' table adapter's query so it can choose which
                                            ' internal rows to return; an empty result sends only
                                            ' Fin.
                                            _daTable_Actualised_Items.RecupererMessagesInternes(_dtTable_Actualised_Items, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_Messages.Connexion_Valnenia.Utilisateur.Mail)

                                            If _dtTable_Actualised_Items.Count > 0 Then
                                                If m_bln_Arreter Then Exit Sub
                                                RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Debut, _dtTable_Actualised_Items.Count)
                                                For Each _Message_Actualised As dst_Messages.MESSAGERow In _dtTable_Actualised_Items
                                                    If m_bln_Arreter Then Exit Sub
                                                    ' Each internal row is copied into a new
                                                    ' MyMessage_Imap object in the UnitOfWork before the
                                                    ' progress event.
                                                    AjouterMessage_Interne(_Message_Actualised)
                                                    RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Avancement, 1)
                                                Next
                                            End If

                                            If m_bln_Arreter Then Exit Sub
                                            If m_bln_Arreter Then Exit Sub
                                            RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
                                        End Using
                                    End Using
                                Case Else
                                    If m_bln_Arreter Then Exit Sub
                                    RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
                            End Select
                        Else
                            If m_bln_Arreter Then Exit Sub
                            RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
                        End If
                    End If

                    ' Closes the connection held since construction. The Finally block also
                    ' disconnects m_Messages.ConnexionIMAP for IMAP users.
                    _Imap.Disconnect()
                ' POP folders are stored locally, so only a numeric tag is used, as the folder
                ' identifier for the table adapter. Debut is sent with 0 before any rows are read.
                Case tTypeMail.Pop
                    RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Debut, 0)

                    m_bln_Arreter = False
                    m_bln_EstEnCours = True

                    If m_bln_Arreter Then Exit Sub
                    If Not _Noeud.Tag Is Nothing AndAlso IsNumeric(_Noeud.Tag) Then
                        Dim _Identifiant As Integer = CInt(_Noeud.Tag)
                        Using dtMessage As New dst_Messages.MESSAGEDataTable
                            Using taMessage As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                taMessage.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                                If m_bln_Arreter Then Exit Sub
                                ' Loads the folder's rows for this user's login and mail address.
                                ' The loop over them only polls the stop flag, so nothing in this
                                ' branch writes to the database.
                                taMessage.RecupererMessages_Dossier(dtMessage, _Identifiant, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_Messages.Connexion_Valnenia.Utilisateur.Mail)
                                If dtMessage.Rows.Count > 0 Then
                                    For Each rwMessage As dst_Messages.MESSAGERow In dtMessage.Rows
                                        If m_bln_Arreter Then Exit Sub
                                    Next
                                End If
                            End Using
                        End Using
                    End If

                    If m_bln_Arreter Then Exit Sub
                    RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
                ' Exchange branch. It mirrors the IMAP flow but keys messages on the Exchange item
                ' UniqueId and fetches through MailHelper with the node tag as a folder id.
                Case tTypeMail.Exchange
                    m_bln_Arreter = False
                    m_bln_EstEnCours = True
                    m_bln_EstEnPause = False
                    Dim _ActionPossible As Boolean = False
                    ' Only a non-empty string tag without the "-5|" marker sets _ActionPossible.
                    ' Numeric tags, including -1, and a Nothing tag fall through to the
                    ' internal-messages fallback.
                    If Not _Noeud.Tag Is Nothing Then
                        If m_bln_Arreter Then Exit Sub
                        If IsNumeric(_Noeud.Tag) Then
                            Select Case _Noeud.Tag
                                Case -1
                                    If EstSuspendu Then Attendre()
                                Case -7, -5
                                    _ActionPossible = False
                            End Select
                        Else
                            If Not _Noeud.Tag.ToString.Contains(-5 & "|") Then
                                If EstSuspendu Then Attendre()
                                If _Noeud.Tag.ToString IsNot String.Empty Then
                                    _ActionPossible = True
                                End If
                            Else
                                _ActionPossible = False
                            End If
                        End If
                    Else
                        If m_bln_Arreter Then Exit Sub
                        If EstSuspendu Then Attendre()
                    End If
                    If _ActionPossible Then
                        If m_bln_Arreter Then Exit Sub
                        If EstSuspendu Then Attendre()

                        ' The total is fixed at 10 because the folder size is not queried before
                        ' fetching.
                        RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Debut, 10)
                        If EstSuspendu Then Attendre()
                        Dim _NumberOfMailsFrom_Exchange As Integer = 0
                        _NumberOfMailsFrom_Exchange = 10

                        Dim _List_Mail_To_Get_Sequence As New List(Of Integer())
                        ' With the count fixed at 10, Round(1.0) gives one slice and 10 Mod 10 = 0
                        ' becomes 10, so the list holds {1,10} and then {11,10}.
                        Dim _NombreTranche As Integer = CInt(Math.Round(_NumberOfMailsFrom_Exchange / 10, 0))
                        Dim _Interval As Integer = _NumberOfMailsFrom_Exchange Mod 10
                        If _Interval = 0 Then
                            _Interval = 10
                        End If
                        Dim _LastSuffix As Integer = 1
                        Parallel.For(0, _NombreTranche, Sub(_Sequence)
                                                            If m_bln_Arreter = False Then
                                                                _List_Mail_To_Get_Sequence.Add({_LastSuffix, 10})
                                                                _LastSuffix += 10
                                                            End If
                                                        End Sub)
                        _List_Mail_To_Get_Sequence.Add({_LastSuffix, _Interval})

                        '--> Récupération des mails du dossier en cours au niveau de la base de données
                        Dim _List_XPQuery_Mail_Database As XPQuery(Of MyMessage_Exchange) = _UnitOfWork.Query(Of MyMessage_Exchange)()
                        Dim _List_Mail_From_Database As List(Of MyMessage_Exchange) = Nothing
                        ' Turns off XPO's reentrancy and thread-affinity check for the whole
                        ' process. This allows the UnitOfWork handed in by the caller to be
                        ' queried from this worker thread.
                        SimpleDataLayer.SuppressReentrancyAndThreadSafetyCheck = True

                        If IsNumeric(_Noeud.Tag) Then
                            If _Noeud.Tag = -1 Then
                                _List_Mail_From_Database = (From _Message In _List_XPQuery_Mail_Database
                                                            Where _Message.Classement IsNot Nothing AndAlso _Message.Classement = "INBOX").ToList
                            End If
                        Else
                            _List_Mail_From_Database = (From _Message In _List_XPQuery_Mail_Database
                                                        Where _Message.Classement IsNot Nothing AndAlso _Message.Classement = _Noeud.Tag.ToString).ToList
                        End If

                        '--> Récupérer les identifiants uniques de messages
                        Dim _List_UniqueID_Actualised_Items As New List(Of String)
                        For Each _Sequence_Element As Integer() In _List_Mail_To_Get_Sequence
                            If m_bln_Arreter Then Exit Sub
                            Dim _Mail_Sequence_Start As Integer = _Sequence_Element(0)
                            Dim _Mail_Sequence_End As Integer = _Sequence_Element(1)
                            If m_bln_Arreter Then Exit Sub
                            If EstSuspendu Then Attendre()

                            Dim _Mails As New List(Of EmailMessage)

                            ' The property set is built from the keys of MailHelper's schema list,
                            ' and the folder id comes from the node tag through FolderId's
                            ' implicit conversion from a string.
                            Dim _PropertySet As PropertySet = New PropertySet()
                            Dim _ListAdditionalFields = MailHelper.MailHelper.GetSchemaList()
                            _PropertySet.AddRange(_ListAdditionalFields.Keys)
                            _Mails = MailHelper.MailHelper.GetMailsItemsByFolderName(m_Messages.ConnexionExchange, _PropertySet, FolderId.op_Implicit(_Noeud.Tag))

                            If _Mails IsNot Nothing Then
                                If m_bln_Arreter Then Exit Sub
                                Dim _NombreDeMessage = _Mails.Count
                                For _i As Integer = 0 To _NombreDeMessage - 1
                                    If m_bln_Arreter Then Exit Sub
                                    Dim _Email As EmailMessage = _Mails(_i)
                                    Dim _Uid_MessageID As String = ""
                                    Try
                                        ' The Exchange UniqueId replaces Message-ID as the key. As
                                        ' in the IMAP branch, it joins the seen list before a
                                        ' Nothing or failing id becomes the sentinel "1".
                                        _Uid_MessageID = _Email.Id.UniqueId
                                        _List_UniqueID_Actualised_Items.Add(_Uid_MessageID)
                                        If _Uid_MessageID Is Nothing Then
                                            _Uid_MessageID = "1"
                                        End If
                                    Catch ex As Exception
                                        _Uid_MessageID = "1"
                                    End Try
                                    If m_bln_Arreter Then Exit Sub
                                    If EstSuspendu Then Attendre()
                                    ' Existence is checked on the message id and the user's login
                                    ' (LoginA), not on the folder as in the IMAP branch.
                                    Dim _Existe_In_Database As Integer = _UnitOfWork.ExecuteScalar("SELECT COUNT(*) FROM MESSAGE WHERE MessageID = @MessageID AND LoginA = @LoginA", New String() {"@MessageID", "@LoginA"}, New Object() {_Uid_MessageID, m_Messages.Connexion_Valnenia.Utilisateur.Login})
                                    If m_bln_Arreter Then Exit Sub
                                    If _Existe_In_Database > 0 Then
                                        '--> Synchroniser puisque existe déjà au niveau de la base de données
                                        Try
                                            ' The node tag is passed as the folder, and the UPDATE
                                            ' in SynchroniserMessageExchange keys on it as
                                            ' Classement together with the account mail, so a row
                                            ' matched here by LoginA but stored under a different
                                            ' Classement or Compte is left unchanged.
                                            SynchroniserMessageExchange(_Email, _Uid_MessageID, tModeSynchronisation.Synchroniser, _Noeud.Tag, _Email.Id.UniqueId)
                                        Catch ex As Exception

                                        End Try
                                    Else
                                        '--> Ajouter le message dans la base de données
                                        If _Uid_MessageID <> "1" Then
                                            Try
                                                SynchroniserMessageExchange(_Email, _Uid_MessageID, tModeSynchronisation.Ajouter, _Noeud.Tag)
                                            Catch ex As Exception

                                            End Try
                                        End If
                                    End If
                                    RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Avancement, 1)
                                Next
                            End If
                        Next

                        ' Same rule as the IMAP branch: rows snapshotted for this folder whose
                        ' MessageID no Exchange item produced are deleted by id alone, and only
                        ' when the loops finished without a stop.
                        Dim _List_Mail_To_Read_To_Delete = (From _Message As MyMessage_Exchange In _List_Mail_From_Database
                                                            Where (_List_UniqueID_Actualised_Items.Contains(_Message.MessageID) = False)).ToList
                        For Each _MailToDelete In _List_Mail_To_Read_To_Delete
                            _UnitOfWork.ExecuteNonQuery("DELETE FROM MESSAGE WHERE MessageID = @MessageID", New String() {"@MessageID"}, New Object() {_MailToDelete.MessageID})
                        Next
                        If m_bln_Arreter Then Exit Sub
                        RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
                    Else
                        ' Mirrors the IMAP fallback: tag -7 copies the internal messages, and
                        ' every other tag only reports Fin.
                        If IsNumeric(_Noeud.Tag) AndAlso CInt(_Noeud.Tag) = -7 Then
                            Using _dtTable_Actualised_Items As New dst_Messages.MESSAGEDataTable
                                Using _daTable_Actualised_Items As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                    _daTable_Actualised_Items.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                                    If m_bln_Arreter Then Exit Sub
                                    _daTable_Actualised_Items.RecupererMessagesInternes(_dtTable_Actualised_Items, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_Messages.Connexion_Valnenia.Utilisateur.Mail)

                                    If _dtTable_Actualised_Items.Count > 0 Then
                                        If m_bln_Arreter Then Exit Sub
                                        RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Debut, _dtTable_Actualised_Items.Count)
                                        For Each _Message_Actualised As dst_Messages.MESSAGERow In _dtTable_Actualised_Items
                                            If m_bln_Arreter Then Exit Sub
                                            AjouterMessage_Interne(_Message_Actualised)
                                            RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Avancement, 1)
                                        Next
                                    End If
                                    If m_bln_Arreter Then Exit Sub
                                    If m_bln_Arreter Then Exit Sub
                                    RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
                                End Using
                            End Using
                        Else
                            If m_bln_Arreter Then Exit Sub
                            RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
                        End If
                    End If
            End Select
        Catch tax As Threading.ThreadAbortException
            ' Under the .NET Framework a caught ThreadAbortException is rethrown automatically at
            ' the end of this block, so Fin is raised and then the Finally block still runs.
            RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
        Catch ex As Exception
            RaiseEvent DataChanged(Defaut.tModeRafraichirEtatMessage.Fin, 0)
        Finally
            ' Runs after normal exits, early Exit Sub on stop, and exceptions alike, so EnCours
            ' always returns to False.
            m_bln_EstEnCours = False
            If m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = tTypeMail.Imap Then
                If m_Messages.ConnexionIMAP IsNot Nothing Then
                    m_Messages.ConnexionIMAP.Disconnect()
                End If
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies an internal message into the UnitOfWork as a new MyMessage_Imap with only the subject
    ''' set. The attachment rows loaded first are not carried over. Errors are shown through
    ''' Fonctions.MessageErreur from whatever thread is running.
    ''' </summary>
    Friend Sub AjouterMessage_Interne(_Message As dst_Messages.MESSAGERow)
        Try
            Using dtFichier As New dst_Messages.FICHIERDataTable
                Using daFichier As New dst_MessagesTableAdapters.FICHIERTableAdapter
                    daFichier.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                    daFichier.FillByIdMessage(dtFichier, _Message.Id)
                    Dim _Fichiers = dtFichier.AsEnumerable
                End Using
            End Using
            ' The object is created inside the UnitOfWork, and nothing in this method commits it,
            ' so it reaches the database only when the UnitOfWork's owner commits.
            Dim _Message_Imap = New MyMessage_Imap(_UnitOfWork)
            _Message_Imap.Objet = _Message.Objet
            Using _XPCollection As New DevExpress.Xpo.XPCollection(_UnitOfWork, GetType(MyMessage_Imap))
                _XPCollection.Add(_Message_Imap)
            End Using
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AjouterMessage_Interne", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one SQL statement for an IMAP message and runs it through the UnitOfWork: an INSERT
    ''' in Ajouter mode, or an UPDATE of its status columns in Synchroniser mode. Every stop check
    ''' is bypassed when _ForcerAjout is True, so a forced call completes even after Arreter. All
    ''' exceptions, including a thread abort, are swallowed, so a failed call leaves the database
    ''' unchanged without telling the caller.
    ''' </summary>
    Friend Sub SynchroniserMessageImap(_Mail As Chilkat.Email, _MessageID As String, _Mode As tModeSynchronisation, Optional _Dossier As String = "", Optional _Uid_New As Integer = -1, Optional _ForcerAjout As Boolean = False)
        Try
            '=== Synchroniser M_Imap ===
            If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
            Dim _ConnexionImap As Chilkat.Imap
            _ConnexionImap = m_Messages.ConnexionIMAP
            Select Case _Mode
                Case tModeSynchronisation.Ajouter
                    '=== MailID ===
                    Dim _Uid As String = _Uid_New
                    ' _Uid_New arrives as an Integer and is compared as text, so the default -1
                    ' means "ask the message for its own IMAP uid".
                    If _Uid = "-1" Then _Uid = _Mail.GetImapUid()
                    Dim _CreationDossier As Boolean = False
                    ' An empty folder stores the currently selected mailbox as Classement with
                    ' _CreationDossier False. An explicit folder sets _CreationDossier, which ends
                    ' up as 1 in the ContenuCharge column.
                    Select Case _Dossier
                        Case ""
                            If EstSuspendu Then Attendre()
                            _Dossier = _ConnexionImap.SelectedMailbox
                        Case Else
                            _CreationDossier = True
                    End Select
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Importance ===
                    Dim _Importance As Integer = 1
                    ' Only the first character of X-Priority is used: "1 (Highest)" gives 2, "3"
                    ' gives 1, and "5" gives 0. Any other value, or a missing header, keeps the
                    ' default of 1.
                    If _Mail.GetHeaderField("X-Priority") IsNot Nothing Then
                        If _Mail.GetHeaderField("X-Priority").ToString.Length >= 1 Then
                            Select Case _Mail.GetHeaderField("X-Priority").Substring(0, 1)
                                Case "1"
                                    _Importance = 2
                                Case "3"
                                    _Importance = 1
                                Case "5"
                                    _Importance = 0
                                Case Else
                                    _Importance = 1
                            End Select
                        End If
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== PJ ===
                    Dim _PieceJointe As Boolean = False
                    ' Header-only fetches may not carry attachments, so when none are counted and
                    ' the mail is not a delivery report with reports, the server is asked through
                    ' GetMailNumAttach.
                    _PieceJointe = _Mail.NumAttachments > 0
                    If _PieceJointe = False Then
                        If _Mail.IsMultipartReport AndAlso _Mail.NumReports > 0 Then
                            _PieceJointe = True
                        Else
                            If EstSuspendu Then Attendre()
                            _PieceJointe = _Imap.GetMailNumAttach(_Mail) > 0
                        End If
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Objet ===
                    Dim _Objet As String = _Mail.Subject
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Expediteur ===
                    Dim _Expediteur As String = ""
                    Try
                        ' The sender shown is FromName when it is non-blank, then From, then
                        ' FromAddress. Any exception, such as a Nothing field, leaves it empty.
                        If _Mail.FromName.Trim = "" Then
                            If _Mail.From.Trim = "" Then
                                _Expediteur = _Mail.FromAddress
                            Else
                                _Expediteur = _Mail.From
                            End If
                        Else
                            _Expediteur = _Mail.FromName
                        End If
                    Catch ex As Exception
                        _Expediteur = ""
                    End Try
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Mail De ===
                    Dim _Mail_De As String = ""
                    Try
                        _Mail_De = _Mail.FromAddress
                    Catch ex As Exception
                        _Mail_De = ""
                    End Try
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Destinataires ===
                    Dim _Destinataire As String = ""
                    Try
                        Dim _List_Destinataires As New List(Of String)
                        For _i As Integer = 0 To _Mail.NumTo - 1
                            ' A To address equal to the user's own mail, compared
                            ' case-insensitively, is stored as the user's Login_Serveur_POP;
                            ' others keep their full form. For example, a message to the user and
                            ' to another person becomes "<login>;<other recipient>".
                            If _Mail.GetToAddr(_i).ToLower.Equals(m_Messages.Connexion_Valnenia.Utilisateur.Mail.ToLower) Then
                                _List_Destinataires.Add(m_Messages.Connexion_Valnenia.Utilisateur.Login_Serveur_POP)
                            Else
                                _List_Destinataires.Add(_Mail.GetTo(_i))
                            End If
                        Next
                        ' No recipients gives a single space while an exception gives an empty
                        ' string, so the two cases stay distinguishable in the column. The Cc and
                        ' Bcc blocks below follow the same rule.
                        If _List_Destinataires.Count > 0 Then
                            _Destinataire = String.Join(";", _List_Destinataires.ToArray)
                        Else
                            _Destinataire = " "
                        End If
                    Catch ex As Exception
                        _Destinataire = ""
                    End Try
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Cc ===
                    Dim _Cc As String = ""
                    Try
                        Dim _List_Destinataires As New List(Of String)
                        For _i As Integer = 0 To _Mail.NumCC - 1
                            If _Mail.GetCcAddr(_i).ToLower.Equals(m_Messages.Connexion_Valnenia.Utilisateur.Mail.ToLower) Then
                                _List_Destinataires.Add(m_Messages.Connexion_Valnenia.Utilisateur.Login_Serveur_POP)
                            Else
                                _List_Destinataires.Add(_Mail.GetCC(_i))
                            End If
                        Next
                        If _List_Destinataires.Count > 0 Then
                            _Cc = String.Join(";", _List_Destinataires.ToArray)
                        Else
                            _Cc = " "
                        End If
                    Catch ex As Exception
                        _Cc = ""
                    End Try
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== CCi ===
                    Dim _Cci As String = ""
                    Try
                        Dim _List_Destinataires As New List(Of String)
                        For _i As Integer = 0 To _Mail.NumBcc - 1
                            If _Mail.GetBccAddr(_i).ToLower.Equals(m_Messages.Connexion_Valnenia.Utilisateur.Mail.ToLower) Then
                                _List_Destinataires.Add(m_Messages.Connexion_Valnenia.Utilisateur.Login_Serveur_POP)
                            Else
                                _List_Destinataires.Add(_Mail.GetBcc(_i))
                            End If
                        Next
                        If _List_Destinataires.Count > 0 Then
                            _Cci = String.Join(";", _List_Destinataires.ToArray)
                        Else
                            _Cci = " "
                        End If
                    Catch ex As Exception
                        _Cci = ""
                    End Try
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Date Reception ===
                    Dim _dtDateReception As Date = _Mail.LocalDate

                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    Dim _Accuse As Boolean = False
                    ' A read receipt counts as requested when Disposition-Notification-To is
                    ' present and non-empty. The flag may be cleared later by the
                    ' $AccuseLectureEnvoye marker.
                    If _Mail.GetHeaderField("Disposition-Notification-To") IsNot Nothing Then
                        _Accuse = _Mail.GetHeaderField("Disposition-Notification-To").ToString.Length > 0
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If _Mail.GetHeaderField("Return-Receipt-To") IsNot Nothing Then
                        Dim _ss = _Mail.GetHeaderField("Return-Receipt-To").ToString.Length
                    End If
                    '=== Flag Status ===
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If EstSuspendu Then Attendre()
                    ' GetMailFlag returns 1 when the flag is set, and that integer is written
                    ' directly to the Flag column.
                    Dim _Flag As Integer = _ConnexionImap.GetMailFlag(_Mail, "FLAGGED")
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== IsDraft ===
                    Dim _Brouillon As Boolean = False
                    If EstSuspendu Then Attendre()
                    If _ConnexionImap.GetMailFlag(_Mail, "DRAFT") = 1 Then _Brouillon = True Else _Brouillon = False
                    '=== Link ===
                    Dim _Contact_Concerne As Integer = -1
                    Dim _ChampContact As String = ""
                    ' With automatic contact assignment, the sender address is looked up first
                    ' among contacts and then among contact interlocutors. The first match's
                    ' IdContact is added to the INSERT, and _ChampContact adds the matching column
                    ' name, so the column list and value list stay the same length.
                    If m_Messages.Connexion_Valnenia.Utilisateur.Affecter_Contact_Automatiquement Then
                        Using dtCONTACT_MAIL As New dst_Contact.CONTACTDataTable
                            Using daCONTACT_MAIL As New dst_ContactTableAdapters.CONTACTTableAdapter
                                daCONTACT_MAIL.RechercherParMail(dtCONTACT_MAIL, _Mail.FromAddress)
                            End Using
                            If dtCONTACT_MAIL.Rows.Count > 0 Then
                                _Contact_Concerne = CType(dtCONTACT_MAIL.Rows(0), dst_Contact.CONTACTRow).IdContact
                                _ChampContact = ",IdContact"
                            Else
                                Using dtCONTACT_INTERLOCUTEur_MAIL As New dst_Contact.CONTACT_INTERLOCUTEURDataTable
                                    Using adCONTACT_INTERLOCUTEUR_MAIL As New dst_ContactTableAdapters.CONTACT_INTERLOCUTEURTableAdapter
                                        adCONTACT_INTERLOCUTEUR_MAIL.RechercherParMail(dtCONTACT_INTERLOCUTEur_MAIL, Fonctions.DoubleQuote(_Mail.FromAddress))
                                    End Using
                                    If dtCONTACT_INTERLOCUTEur_MAIL.Rows.Count > 0 Then
                                        _Contact_Concerne = CType(dtCONTACT_INTERLOCUTEur_MAIL.Rows(0), dst_Contact.CONTACT_INTERLOCUTEURRow).IdContact
                                        _ChampContact = ",IdContact"
                                    End If
                                End Using
                            End If
                        End Using
                    End If

                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== MessageLu ===
                    Dim _EstLu = False
                    Dim _MessageLu As MyMessage.tEtatMessage = MyMessage.tEtatMessage.MessageNonLu
                    If EstSuspendu Then Attendre()
                    Dim _EstLu_Mail_Imap As Integer = _ConnexionImap.GetMailFlag(_Mail, "UNSEEN")
                    ' UNSEEN set means unread and SEEN set means read. When neither is set, the
                    ' message counts as read only if the caller supplied a uid.
                    If _EstLu_Mail_Imap = 1 Then
                        _EstLu = False
                        _MessageLu = MyMessage.tEtatMessage.MessageNonLu
                    Else
                        If EstSuspendu Then Attendre()
                        Dim _Reponse As Integer = _ConnexionImap.GetMailFlag(_Mail, "SEEN")
                        If _Reponse = 1 Then '--> On considere que le message est lu
                            _EstLu = True
                            _MessageLu = MyMessage.tEtatMessage.MessageLu
                        Else
                            If _Uid_New <> "-1" Then
                                _EstLu = True
                                _MessageLu = MyMessage.tEtatMessage.MessageLu
                            Else
                                _EstLu = False
                                _MessageLu = MyMessage.tEtatMessage.MessageNonLu
                            End If
                        End If
                    End If
                    '=== MessageRepondu ===
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If EstSuspendu Then Attendre()
                    ' Later assignments override earlier ones, so the final state follows this
                    ' precedence, lowest first: unread or read, answered, $TRANSFERED, delivery
                    ' report, then the calendar states below.
                    If _ConnexionImap.GetMailFlag(_Mail, "ANSWERED") Then _MessageLu = MyMessage.tEtatMessage.MessageRepondu Else _MessageLu = _MessageLu
                    '=== MessageTransfere ===
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If EstSuspendu Then Attendre()
                    Dim _Flags As String = _ConnexionImap.FetchFlags(_Uid, True)
                    If _Flags IsNot Nothing Then
                        If _Flags.Contains("$TRANSFERED") Then _MessageLu = MyMessage.tEtatMessage.MessageTransfere Else _MessageLu = _MessageLu
                    End If
                    '=== Recuperer Donnees Relatives ===
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If _Mail.IsMultipartReport Then
                        _MessageLu = MyMessage.tEtatMessage.AccuseReception
                    End If
                    ' Replaces the header-only message with the full message fetched by uid, since
                    ' the body alternatives inspected next are not in the headers.
                    _Mail = _ConnexionImap.FetchSingle(_Mail.GetImapUid, True)
                    If _Mail.NumAlternatives > 0 Then
                        Dim _Calendar_Index As Integer = -1
                        ' The loop does not stop at the first match, so the last alternative whose
                        ' content type contains "calendar" is used. The test is case-sensitive.
                        For _i As Integer = 0 To _Mail.NumAlternatives - 1
                            If _Mail.GetAlternativeContentType(_i).Contains("calendar") Then
                                _Calendar_Index = _i
                            End If
                            If _Mail.GetAlternativeContentType(_i).Contains("HTML") Then
                            End If
                        Next
                        If _Calendar_Index >= 0 Then
                            _MessageLu = MyMessage.tEtatMessage.Calendrier_Recu
                            '=== Recuperer Infos ===
                            Dim _Contenue As String = _Mail.GetAlternativeBody(_Calendar_Index)
                            Dim _Serialiser As New DDay.iCal.Serialization.iCalendar.iCalendarSerializer
                            Dim _TextReader As TextReader = New StringReader(_Contenue)
                            ' Only the first calendar and its first event are examined. A method
                            ' of COUNTER wins over the event status, and the first attendee's
                            ' participation status maps to accepted, tentative or declined. Any
                            ' other status keeps Calendrier_Recu.
                            Dim _IcalendarCollection = _Serialiser.Deserialize(_TextReader)
                            If _IcalendarCollection IsNot Nothing Then
                                Dim _CalendarType As DDay.iCal.iCalendarCollection = CType(_IcalendarCollection, DDay.iCal.iCalendarCollection)
                                If _CalendarType.Count > 0 Then
                                    Dim _Calendrier As DDay.iCal.iCalendar = _CalendarType(0)
                                    If _Calendrier IsNot Nothing Then
                                        If _Calendrier.Events.Count > 0 Then
                                            Dim _Evenement As DDay.iCal.Event = _Calendrier.Events.First
                                            If _Calendrier.Method = "COUNTER" Then
                                                _MessageLu = MyMessage.tEtatMessage.Calendrier_ProposerAutreDate
                                            Else
                                                If _Evenement.Status = DDay.iCal.EventStatus.Cancelled Then
                                                    _MessageLu = MyMessage.tEtatMessage.Calendrier_Annule
                                                Else
                                                    If _Evenement.Attendees.Count > 0 Then
                                                        Dim _Participation As String = _Evenement.Attendees.First.ParticipationStatus
                                                        Select Case _Participation 'Accepté, En attente, Refusé
                                                            Case "ACCEPTED"
                                                                _MessageLu = MyMessage.tEtatMessage.Calendrier_Accepte
                                                            Case "TENTATIVE"
                                                                _MessageLu = MyMessage.tEtatMessage.Calendrier_AccepteProvisoire
                                                            Case "DECLINED"
                                                                _MessageLu = MyMessage.tEtatMessage.Calendrier_Refuse
                                                        End Select
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            _TextReader.Close()
                            _TextReader.Dispose()
                        End If
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If _Flags IsNot Nothing Then
                        ' A message already marked with $AccuseLectureEnvoye has its receipt
                        ' request stored as False.
                        If _Flags.Contains("$AccuseLectureEnvoye") Then
                            _Accuse = False
                        End If
                    End If

                    '=== Inserer Message ===
                    If EstSuspendu Then Attendre()
                    ' Numbers, dates and booleans are concatenated into the SQL and strings go in
                    ' as parameters. VB's True is -1, so -_PieceJointe writes 1 for True and 0 for
                    ' False. The dates use the current culture's default text form. MailEnvoi is
                    ' always 0, and ContenuCharge receives -_CreationDossier.
                    Dim _Requete As String = "INSERT INTO MESSAGE (MessageID,Uidl,Objet,DateReception,DateAjout,Importance," _
                        & "PieceJointe,ListeDestinataire,ListeDestinataireCc,ListeDestinataireCci,AccuseLecture,Flag,Brouillon," _
                        & "EstLu,MessageLu,Mail_De,Classement,LoginDePlus,Compte,LoginA,MailEnvoi,ContenuCharge" & _ChampContact & ") VALUES " _
                        & "(@MessageID," & _Uid & ",@Objet,'" & _dtDateReception & "','" & Now & "'," & _Importance & "," _
                        & -_PieceJointe & ",@ListeDestinataire,@ListeDestinataireCc,@ListeDestinataireCci," & -_Accuse & "," & _Flag & "," & -_Brouillon & "," _
                        & -_EstLu & "," & _MessageLu & ",@Mail_De,@Classement,@LoginDePlus,@Compte,@LoginA,0," & -_CreationDossier & IIf(_Contact_Concerne <> -1, "," & _Contact_Concerne, "") & ")"
                    ' The names and values arrays are matched by position, so they must keep the
                    ' same order and length: LoginDePlus receives the sender text, Compte the
                    ' user's mail, and LoginA the user's login.
                    Dim _NomsParametres As String() = {"@MessageID", "@Objet", "@ListeDestinataire", "@ListeDestinataireCc", "@ListeDestinataireCci", "@Mail_De", "@Classement", "@LoginDePlus", "@Compte", "@LoginA"}
                    Dim _ValeursParametres As Object() = {_MessageID, _Objet, _Destinataire, _Cc, _Cci, _Mail_De, _Dossier, _Expediteur, m_Messages.Connexion_Valnenia.Utilisateur.Mail, m_Messages.Connexion_Valnenia.Utilisateur.Login}
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    _UnitOfWork.ExecuteNonQuery(_Requete, _NomsParametres, _ValeursParametres)

                Case tModeSynchronisation.Synchroniser
                    '=== MailID ===
                    '=== Synchroniser Reception ===
                    Dim _Uid As Integer = _Uid_New
                    ' If the uid cannot be read, _Uid stays -1, and that value is written to Uidl
                    ' by the UPDATE.
                    If _Uid = -1 Then
                        Try
                            _Uid = _Mail.GetImapUid()
                        Catch ex As Exception

                        End Try
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Importance ===
                    Dim _Importance As Integer = 1
                    If _Mail.GetHeaderField("X-Priority") IsNot Nothing Then
                        If _Mail.GetHeaderField("X-Priority").ToString.Length >= 1 Then
                            Select Case _Mail.GetHeaderField("X-Priority").Substring(0, 1)
                                Case "1"
                                    _Importance = 2
                                Case "3"
                                    _Importance = 1
                                Case "5"
                                    _Importance = 0
                                Case Else
                                    _Importance = 1
                            End Select
                        End If
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== PJ ===
                    Dim _PieceJointe As Boolean = False
                    If _Mail.NumAttachments <= 0 Then
                        If _Mail.IsMultipartReport() AndAlso _Mail.NumReports > 0 Then

                        Else
                            If EstSuspendu Then Attendre()
                            _ConnexionImap.GetMailNumAttach(_Mail)
                        End If
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Flag
                    If EstSuspendu Then Attendre()
                    ' The FLAGGED state is refreshed into the Flag column on every
                    ' synchronisation.
                    Dim _Flag As Integer = _ConnexionImap.GetMailFlag(_Mail, "FLAGGED")
                    '=== Calendrier Repondu ===
                    Dim _CalendrierRepondu As Boolean = False
                    ' $CALENDRIER_REPONDU marks a calendar invitation already answered. It skips
                    ' the state recomputation below and removes MessageLu from the UPDATE, keeping
                    ' the stored state.
                    If _ConnexionImap.GetMailFlag(_Mail, "$CALENDRIER_REPONDU") = 1 Then
                        _CalendrierRepondu = True
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== MessageLu ===
                    Dim _EstLu = False
                    Dim _MessageLu As MyMessage.tEtatMessage = MyMessage.tEtatMessage.MessageNonLu
                    If EstSuspendu Then Attendre()
                    Dim _EstLu_Mail_Imap As Integer = _ConnexionImap.GetMailFlag(_Mail, "UNSEEN")

                    If _EstLu_Mail_Imap = 1 Then
                        _EstLu = False
                        _MessageLu = MyMessage.tEtatMessage.MessageNonLu
                    Else
                        If EstSuspendu Then Attendre()
                        Dim _Reponse As Integer = _ConnexionImap.GetMailFlag(_Mail, "SEEN")
                        If _Reponse = 1 Then '--> On considere que le message est lu
                            _EstLu = True
                            _MessageLu = MyMessage.tEtatMessage.MessageLu
                        Else
                            ' As in Ajouter mode, a message without SEEN or UNSEEN counts as read
                            ' when the caller passed a uid, which LancerSelection always does.
                            If _Uid_New <> -1 Then
                                _EstLu = True
                                _MessageLu = MyMessage.tEtatMessage.MessageLu
                            Else
                                _EstLu = False
                                _MessageLu = MyMessage.tEtatMessage.MessageNonLu
                            End If
                        End If
                    End If
                    ' The state is recomputed with the same precedence as in Ajouter, ending in
                    ' the calendar checks on the fully fetched message.
                    If Not _CalendrierRepondu Then

                        '=== MessageRepondu ===
                        If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                        If EstSuspendu Then Attendre()
                        If _ConnexionImap.GetMailFlag(_Mail, "ANSWERED") Then _MessageLu = MyMessage.tEtatMessage.MessageRepondu Else _MessageLu = _MessageLu
                        '=== MessageTransfere ===
                        If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                        If EstSuspendu Then Attendre()
                        Dim _Flags As String = _ConnexionImap.FetchFlags(_Uid, True)
                        If _Flags IsNot Nothing Then
                            If _Flags.Contains("$TRANSFERED") Then _MessageLu = MyMessage.tEtatMessage.MessageTransfere Else _MessageLu = _MessageLu
                        End If
                        '=== Recuperer Donnees Relatives ===
                        If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                        If _Mail.IsMultipartReport Then
                            _MessageLu = MyMessage.tEtatMessage.AccuseReception
                        End If
                        _Mail = _ConnexionImap.FetchSingle(_Mail.GetImapUid, True)
                        If _Mail.NumAlternatives > 0 Then
                            Dim _Calendar_Index As Integer = -1
                            For _i As Integer = 0 To _Mail.NumAlternatives - 1
                                If _Mail.GetAlternativeContentType(_i).Contains("calendar") Then
                                    _Calendar_Index = _i
                                End If
                                If _Mail.GetAlternativeContentType(_i).Contains("HTML") Then
                                End If
                            Next
                            If _Calendar_Index >= 0 Then
                                _MessageLu = MyMessage.tEtatMessage.Calendrier_Recu
                                '=== Recuperer Infos ===
                                Dim _Contenue As String = _Mail.GetAlternativeBody(_Calendar_Index)
                                Dim _Serialiser As New DDay.iCal.Serialization.iCalendar.iCalendarSerializer
                                Dim _TextReader As TextReader = New StringReader(_Contenue)
                                Dim _IcalendarCollection = _Serialiser.Deserialize(_TextReader)
                                If _IcalendarCollection IsNot Nothing Then
                                    Dim _CalendarType As DDay.iCal.iCalendarCollection = CType(_IcalendarCollection, DDay.iCal.iCalendarCollection)
                                    If _CalendarType.Count > 0 Then
                                        Dim _Calendrier As DDay.iCal.iCalendar = _CalendarType(0)
                                        If _Calendrier IsNot Nothing Then
                                            If _Calendrier.Events.Count > 0 Then
                                                Dim _Evenement As DDay.iCal.Event = _Calendrier.Events.First
                                                If _Calendrier.Method = "COUNTER" Then
                                                    _MessageLu = MyMessage.tEtatMessage.Calendrier_ProposerAutreDate
                                                Else
                                                    If _Evenement.Status = DDay.iCal.EventStatus.Cancelled Then
                                                        _MessageLu = MyMessage.tEtatMessage.Calendrier_Annule
                                                    Else
                                                        If _Evenement.Attendees.Count > 0 Then
                                                            Dim _Participation As String = _Evenement.Attendees.First.ParticipationStatus
                                                            Select Case _Participation 'Accepté, En attente, Refusé
                                                                Case "ACCEPTED"
                                                                    _MessageLu = MyMessage.tEtatMessage.Calendrier_Accepte
                                                                Case "TENTATIVE"
                                                                    _MessageLu = MyMessage.tEtatMessage.Calendrier_AccepteProvisoire
                                                                Case "DECLINED"
                                                                    _MessageLu = MyMessage.tEtatMessage.Calendrier_Refuse
                                                            End Select
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                _TextReader.Close()
                                _TextReader.Dispose()
                            End If
                        End If
                    End If

                    '=== Inserer Message ===
                    If EstSuspendu Then Attendre()
                    ' With uid 42, importance 1, no flag, a read message and no calendar reply,
                    ' this gives "UPDATE MESSAGE SET Uidl=42, Importance=1, Flag=0, EstLu=1,
                    ' MessageLu=<state> WHERE ...". When _CalendrierRepondu is True, the MessageLu
                    ' part becomes a single space.
                    Dim _Requete As String = "UPDATE MESSAGE SET Uidl=" & _Uid & ", Importance=" & _Importance & ", Flag=" & _Flag & ", EstLu=" & -_EstLu _
                        & IIf(_CalendrierRepondu, " ", ", MessageLu=" & _MessageLu & " ").ToString _
                        & "WHERE MessageID = @MessageID AND Classement = @Classement AND Compte = @Compte"
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    ' The row is found by message id, the currently selected mailbox and the
                    ' account mail, so the mailbox must still be the one selected by
                    ' LancerSelection.
                    _UnitOfWork.ExecuteNonQuery(_Requete, New String() {"@MessageID", "@Classement", "@Compte"}, New Object() {_MessageID, _ConnexionImap.SelectedMailbox, m_Messages.Connexion_Valnenia.Utilisateur.Mail})
            End Select
        Catch tax As Threading.ThreadAbortException
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Exchange counterpart of SynchroniserMessageImap. It reads the state from EmailMessage
    ''' properties instead of IMAP flags, and also stores the body and its type on insert. The stop
    ''' checks, the _ForcerAjout bypass and the swallowing of all exceptions follow the same rules.
    ''' </summary>
    Friend Sub SynchroniserMessageExchange(_Mail As EmailMessage, _MessageID As String, _Mode As tModeSynchronisation, Optional _Dossier As String = "", Optional _Uid_New As String = "-1", Optional _ForcerAjout As Boolean = False)
        Try
            If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
            ' Without an Exchange connection on Messages, nothing is written, even when
            ' _ForcerAjout is set.
            If m_Messages.ConnexionExchange Is Nothing Then Exit Sub
            Select Case _Mode
                Case tModeSynchronisation.Ajouter
                    '=== MailID ===
                    Dim _Uid As String = _Uid_New
                    ' The default "-1" means "use the item's own UniqueId"; this value is passed
                    ' as the Uidl parameter.
                    If _Uid.Equals("-1") Then _Uid = _Mail.Id.UniqueId
                    Dim _CreationDossier As Boolean = False
                    ' LancerSelection passes the node tag, so rows inserted from it are stored
                    ' with that tag as Classement and ContenuCharge set to 1.
                    Select Case _Dossier
                        Case ""
                            If EstSuspendu Then Attendre()
                        Case Else
                            _CreationDossier = True
                    End Select
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Importance ===
                    Dim _Importance As Integer = 1
                    ' The Exchange importance value is mapped through the same 1/3/5 table as the
                    ' IMAP X-Priority header.
                    If _Mail.Importance >= 1 Then
                        Select Case _Mail.Importance
                            Case "1" : _Importance = 2
                            Case "3" : _Importance = 1
                            Case "5" : _Importance = 0
                            Case Else : _Importance = 1
                        End Select
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== PJ ===
                    Dim _PieceJointe As Boolean = False
                    _PieceJointe = _Mail.Attachments.Count > 0
                    If _PieceJointe Then
                        Dim _lAttachmentCollection = _Mail.Attachments
                        If _lAttachmentCollection IsNot Nothing Then
                            For Each _Attach As Attachment In _lAttachmentCollection
                            Next
                        End If
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Objet ===
                    Dim _Objet As String = _Mail.Subject
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Expediteur ===
                    Dim _Expediteur As String = ""
                    ' A Nothing From makes the property access throw, which leaves the sender
                    ' empty instead of failing the insert.
                    Try
                        If _Mail.From.Address.Trim = "" Then
                            If _Mail.From.Address.Trim = "" Then
                                _Expediteur = _Mail.From.Address
                            Else
                                _Expediteur = _Mail.From.Address
                            End If
                        Else
                            _Expediteur = _Mail.From.Name
                        End If
                    Catch ex As Exception
                        _Expediteur = ""
                    End Try
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Mail De ===
                    Dim _Mail_De As String = ""
                    Try
                        _Mail_De = _Mail.From.Address
                    Catch ex As Exception
                        _Mail_De = ""
                    End Try
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Destinataires ===
                    Dim _Destinataire As String = ""
                    Try
                        Dim _List_Destinataires As New List(Of String)
                        ' DisplayTo is split on ";", and any entry equal to the user's mail,
                        ' compared case-insensitively, is replaced by Login_Serveur_POP before the
                        ' parts are joined again.
                        For _i As Integer = 0 To _Mail.DisplayTo.Split(";").Count - 1
                            Dim _Destinataire_Elem As String = _Mail.DisplayTo.Split(";")(_i)
                            If _Destinataire_Elem.ToLower.Equals(m_Messages.Connexion_Valnenia.Utilisateur.Mail.ToLower) Then
                                _List_Destinataires.Add(m_Messages.Connexion_Valnenia.Utilisateur.Login_Serveur_POP)
                            Else
                                _List_Destinataires.Add(_Destinataire_Elem)
                            End If
                        Next
                        If _List_Destinataires.Count > 0 Then
                            _Destinataire = String.Join(";", _List_Destinataires.ToArray)
                        Else
                            _Destinataire = " "
                        End If
                    Catch ex As Exception
                        _Destinataire = ""
                    End Try
                    '=== Cc ===
                    Dim _listCCRecipients As New List(Of String)
                    Dim _Cc As String = ""
                    ' When DisplayCc is Nothing, the Cc column receives an empty string rather
                    ' than the single space used for an empty list.
                    If _Mail.DisplayCc IsNot Nothing Then
                        If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                        Try
                            For j As Integer = 0 To _Mail.DisplayCc.Split(";").Count - 1
                                Dim _CC_Elem As String = _Mail.DisplayCc.Split(";")(j)
                                If _CC_Elem.ToLower.Equals(m_Messages.Connexion_Valnenia.Utilisateur.Mail.ToLower) Then
                                    _listCCRecipients.Add(m_Messages.Connexion_Valnenia.Utilisateur.Login_Serveur_POP)
                                Else
                                    _listCCRecipients.Add(_CC_Elem)
                                End If
                            Next
                            If _listCCRecipients.Count > 0 Then

                                _Cc = String.Join(";", _listCCRecipients.ToArray)
                            Else
                                _Cc = " "
                            End If
                        Catch ex As Exception
                            _Cc = ""
                        End Try
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== CCi ===
                    Dim _Cci As String = ""
                    Try
                        Dim _List_Destinataires As New List(Of String)
                        If _List_Destinataires.Count > 0 Then
                            _Cci = String.Join(";", _List_Destinataires.ToArray)
                        Else
                            _Cci = " "
                        End If
                    Catch ex As Exception
                        _Cci = ""
                    End Try
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Date Reception ===
                    Dim _dtDateReception As Date = _Mail.DateTimeReceived
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    Dim _Accuse As Boolean = False
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Flag Status ===
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If EstSuspendu Then Attendre()
                    Dim _Flag As Integer = 0
                    ' FlagStatus is an enumeration, and its numeric value is what gets written to
                    ' the Flag column.
                    _Flag = _Mail.Flag.FlagStatus
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== IsDraft ===
                    Dim _Brouillon As Boolean = False
                    If EstSuspendu Then Attendre()
                    ' Negating the Boolean turns True (-1) into 1, so a draft item sets
                    ' _Brouillon.
                    If -_Mail.IsDraft = 1 Then _Brouillon = True Else _Brouillon = False
                    '=== Link ===
                    Dim _Contact_Concerne As Integer = -1
                    Dim _ChampContact As String = ""
                    ' The contact lookup follows the same order as the IMAP path: contacts first,
                    ' then interlocutors, with the first match's IdContact appended.
                    If m_Messages.Connexion_Valnenia.Utilisateur.Affecter_Contact_Automatiquement Then
                        Using dtCONTACT_MAIL As New dst_Contact.CONTACTDataTable
                            Using daCONTACT_MAIL As New dst_ContactTableAdapters.CONTACTTableAdapter
                                daCONTACT_MAIL.RechercherParMail(dtCONTACT_MAIL, _Mail.From.Address)
                            End Using
                            If dtCONTACT_MAIL.Rows.Count > 0 Then
                                _Contact_Concerne = CType(dtCONTACT_MAIL.Rows(0), dst_Contact.CONTACTRow).IdContact
                                _ChampContact = ",IdContact"
                            Else
                                Using dtCONTACT_INTERLOCUTEur_MAIL As New dst_Contact.CONTACT_INTERLOCUTEURDataTable
                                    Using adCONTACT_INTERLOCUTEUR_MAIL As New dst_ContactTableAdapters.CONTACT_INTERLOCUTEURTableAdapter
                                        adCONTACT_INTERLOCUTEUR_MAIL.RechercherParMail(dtCONTACT_INTERLOCUTEur_MAIL, Fonctions.DoubleQuote(_Mail.From.Address))
                                    End Using
                                    If dtCONTACT_INTERLOCUTEur_MAIL.Rows.Count > 0 Then
                                        _Contact_Concerne = CType(dtCONTACT_INTERLOCUTEur_MAIL.Rows(0), dst_Contact.CONTACT_INTERLOCUTEURRow).IdContact
                                        _ChampContact = ",IdContact"
                                    End If
                                End Using
                            End If
                        End Using
                    End If

                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== MessageLu ===
                    Dim _EstLu = False
                    Dim _MessageLu As MyMessage.tEtatMessage = MyMessage.tEtatMessage.MessageNonLu
                    If EstSuspendu Then Attendre()

                    ' IsRead False negates to 0, giving the unread state. Otherwise the item is
                    ' stored as read, and IsResend may then raise it to answered.
                    If -_Mail.IsRead = 0 Then
                        _EstLu = False
                        _MessageLu = MyMessage.tEtatMessage.MessageNonLu
                    Else
                        _EstLu = True
                        _MessageLu = MyMessage.tEtatMessage.MessageLu
                    End If
                    '=== MessageRepondu ===
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If EstSuspendu Then Attendre()
                    If _Mail.IsResend Then _MessageLu = MyMessage.tEtatMessage.MessageRepondu Else _MessageLu = _MessageLu
                    '=== MessageTransfere ===
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If EstSuspendu Then Attendre()
                    Dim _Flags As String = ""
                    _Flags = _Mail.IsResend
                    If _Flags IsNot Nothing Then
                        If _Flags.Contains("$TRANSFERED") Then _MessageLu = MyMessage.tEtatMessage.MessageTransfere Else _MessageLu = _MessageLu
                    End If
                    '=== Recuperer Donnees Relatives ===
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    If _Flags IsNot Nothing Then
                        If _Flags.Contains("$AccuseLectureEnvoye") Then
                            _Accuse = False
                        End If
                    End If
                    ' The body text goes in as the @Message parameter, and its BodyType is
                    ' concatenated into the TypeBody column.
                    Dim _Body_Txt As String = _Mail.Body
                    Dim _Type_Body As BodyType = _Mail.Body.BodyType
                    If EstSuspendu Then Attendre()
                    '=== Inserer Message ===
                    Dim _Requete As String = "INSERT INTO MESSAGE (MessageID,Uidl,TypeBody, Message, Objet,DateReception,DateAjout,Importance," _
                         & "PieceJointe,ListeDestinataire,ListeDestinataireCc,ListeDestinataireCci,AccuseLecture,Flag,Brouillon," _
                         & "EstLu,MessageLu,Mail_De,Classement,LoginDePlus,Compte,LoginA,MailEnvoi,ContenuCharge" & _ChampContact & ") VALUES " _
                         & "(@MessageID,@Uidl,'" & _Type_Body & "',@Message,@Objet,'" & _dtDateReception & "','" & Now & "'," & _Importance & "," _
                         & -_PieceJointe & ",@ListeDestinataire,@ListeDestinataireCc,@ListeDestinataireCci," & -_Accuse & "," & _Flag & "," & -_Brouillon & "," _
                         & -_EstLu & "," & _MessageLu & ",@Mail_De,@Classement,@LoginDePlus,@Compte,@LoginA,0," & -_CreationDossier & IIf(_Contact_Concerne <> -1, "," & _Contact_Concerne, "") & ")"
                    ' Unlike the IMAP insert, Uidl is passed as a parameter because the Exchange
                    ' id is a string. The names and values arrays must stay aligned by position.
                    Dim _NomsParametres As String() = {"@MessageID", "@Uidl", "@Message", "@Objet", "@ListeDestinataire", "@ListeDestinataireCc", "@ListeDestinataireCci", "@Mail_De", "@Classement", "@LoginDePlus", "@Compte", "@LoginA"}
                    Dim _ValeursParametres As Object() = {_MessageID, _Uid, _Body_Txt, _Objet, _Destinataire, _Cc, _Cci, _Mail_De, _Dossier, _Expediteur, m_Messages.Connexion_Valnenia.Utilisateur.Mail, m_Messages.Connexion_Valnenia.Utilisateur.Login}
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    _UnitOfWork.ExecuteNonQuery(_Requete, _NomsParametres, _ValeursParametres)

                Case tModeSynchronisation.Synchroniser

                    '=== MailID ===
                    '=== Synchroniser Reception ===
                    Dim _Uid As String = _Uid_New
                    ' If the UniqueId cannot be read, the text "-1" is written as Uidl.
                    If _Uid = "-1" Then
                        Try
                            _Uid = _Mail.Id.UniqueId
                        Catch ex As Exception

                        End Try
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Importance ===
                    Dim _Importance As Integer = 1
                    If _Mail.Importance >= 1 Then
                        Select Case _Mail.Importance
                            Case "1" : _Importance = 2
                            Case "3" : _Importance = 1
                            Case "5" : _Importance = 0
                            Case Else : _Importance = 1
                        End Select
                    End If
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== Flag
                    Dim _Flag As Integer = 0
                    ' In this mode Flag stays 0 and no calendar reply is detected, so the UPDATE
                    ' always resets Flag and always rewrites MessageLu.
                    Dim _CalendrierRepondu As Boolean = False
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    '=== MessageLu ===
                    Dim _EstLu = False
                    Dim _MessageLu As MyMessage.tEtatMessage = MyMessage.tEtatMessage.MessageNonLu
                    If EstSuspendu Then Attendre()
                    If -_Mail.IsRead = 0 Then
                        _EstLu = False
                        _MessageLu = MyMessage.tEtatMessage.MessageNonLu
                    Else
                        _EstLu = True
                        _MessageLu = MyMessage.tEtatMessage.MessageLu
                    End If

                    If Not _CalendrierRepondu Then

                        '=== MessageRepondu ===
                        If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                        If EstSuspendu Then Attendre()

                        If _Mail.IsResend Then _MessageLu = MyMessage.tEtatMessage.MessageRepondu Else _MessageLu = _MessageLu
                        '=== MessageTransfere ===
                        If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                        If EstSuspendu Then Attendre()
                        Dim _Flags As String = ""

                        If _Flags IsNot Nothing Then
                            If _Flags.Contains("$TRANSFERED") Then _MessageLu = MyMessage.tEtatMessage.MessageTransfere Else _MessageLu = _MessageLu
                        End If
                        '=== Recuperer Donnees Relatives ===
                        If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    End If
                    '=== Inserer Message ===
                    If EstSuspendu Then Attendre()
                    ' Produces "UPDATE MESSAGE SET Uidl=@Uidl, Importance=n, Flag=0, EstLu=0|1,
                    ' MessageLu=state WHERE ...". Only importance and the read or answered state
                    ' come from the item.
                    Dim _Requete As String = "UPDATE MESSAGE SET Uidl=@Uidl, Importance=" & _Importance & ", Flag=" & _Flag & ", EstLu=" & -_EstLu _
                        & IIf(_CalendrierRepondu, " ", ", MessageLu=" & _MessageLu & " ").ToString _
                        & "WHERE MessageID = @MessageID AND Classement = @Classement AND Compte = @Compte"
                    If m_bln_Arreter AndAlso Not _ForcerAjout Then Exit Sub
                    ' The row is matched on message id, the folder passed in as Classement, and
                    ' the account mail as Compte. The four names and values are matched by
                    ' position.
                    _UnitOfWork.ExecuteNonQuery(_Requete, New String() {"@Uidl", "@MessageID", "@Classement", "@Compte"}, New Object() {_Uid, _MessageID, _Dossier, m_Messages.Connexion_Valnenia.Utilisateur.Mail})
            End Select
        Catch tax As Threading.ThreadAbortException
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
