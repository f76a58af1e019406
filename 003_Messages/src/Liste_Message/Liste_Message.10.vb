' Turns a newly received POP mail into stored message data and tells the rest of the control about
' it. AjouterNouveauMessage is the entry point: it calls AjouterMailToDataTable and then loads the
' saved record again through XPO. AjouterMailToDataTable fills a MESSAGE row from the Chilkat
' email, records the UIDL, runs TraiterRegles on the row, and saves it. It then stores body parts,
' attachments, attached messages and delivery reports as compressed FICHIER rows. The file rows
' are written only after the message save, because they need the message Id.
#Region "Imports"

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO
imports System.Collections.Generic
Imports System.Text.RegularExpressions

Imports Chilkat
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Nodes.Operations
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports System.Globalization

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports DevExpress.Office.Utils
Imports Aspose.Email.Mail
Imports DevExpress.Images

Imports Message = Aspose.Email.Mail.MailMessage
Imports Attachment = Aspose.Email.Mail.Attachment

#End Region 'Imports

Namespace Liste_Message
'''<summary>
'''  Gestion de la liste des messages 
'''</summary>
Partial Public Class Liste_Message
    Inherits XtraUserControl

    'Evènements

    'Constantes

    'Variables

#Region "Nouveaux Messages"
    ''' <summary>
    ''' Ajout d'un nouveau message dans le dossier INBOX
    ''' </summary>
    ''' <param name="_Message">Message à ajouter</param>
    ''' <param name="_MailBox">Mailbox cible : si ="" &gt; "INBOX"</param>
    Private Sub AjouterNouveauMessage(
                ByVal _Message As Chilkat.Email,
                Optional ByVal _MailBox As String = "",
                Optional ByVal _AfficherAlerte As Boolean = True)

        ' Any exception in this method is shown through MessageErreur and is not rethrown. This
        ' includes the one First() raises when no stored message matches the Id.
        Try
            ' Only the Pop branch does any work. For Exchange and Office365 accounts the method
            ' returns without storing anything.
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    If _Message IsNot Nothing Then
                        
                        ' Rules are applied (TraiterRegle True) and the folder argument is left at
                        ' its default of -1. A Nothing result means the save failed and the error
                        ' was already shown, so the whole notification is skipped.
                        Dim myRow As dst_Messages.MESSAGERow = AjouterMailToDataTable(_Message, True)
                        If Not myRow Is Nothing Then
                            ' The unit of work is created on first use and kept in the field.
                            ' Later calls reuse it and reconnect it to the default data layer only
                            ' if it has been disconnected.
                            If UnitOfWork_Actualiser Is Nothing Then
                                UnitOfWork_Actualiser = New UnitOfWork
                            End If

                            If UnitOfWork_Actualiser.IsConnected = False Then
                                UnitOfWork_Actualiser.Connect(XpoDefault.DataLayer)
                            End If

                            Dim xpQueryMessage As XPQuery(Of MyMessage) = UnitOfWork_Actualiser.Query(Of MyMessage)()
                            ' The static XPO re-entrancy and thread checks are turned off before
                            ' the query runs. After that, the query is evaluated on this unit of
                            ' work.
                            SimpleDataLayer.SuppressReentrancyAndThreadSafetyCheck = True
                            ' The record is read back by the Id that the database save assigned to
                            ' the row. The event below then carries the persisted object, not the
                            ' DataTable row.
                            Dim xpcMessage As MyMessage = (From _Ligne In xpQueryMessage Where _Ligne.Id = myRow.Id).First()

                            If Not xpcMessage Is Nothing Then
                                ' Messages whose row ended in folder -6 raise no MessageRecieved
                                ' event. The alert can also be turned off by the caller with
                                ' _AfficherAlerte.
                                If myRow.IdClassement <> -6 Then
                                    If _AfficherAlerte Then
                                        RaiseEvent MessageRecieved(xpcMessage, CStr(xpcMessage.IdClassement))
                                    End If
                                End If
                            End If
                            ' The list is reloaded only when the folder currently selected in the
                            ' tree holds the new message. A mail filed elsewhere leaves the view
                            ' untouched.
                            If Not _NoeudEnSelection.Tag Is Nothing AndAlso _NoeudEnSelection.Tag = xpcMessage.IdClassement Then
                                Rafraichir_Donnees(False)
                            End If
                        End If
                    End If
                Case cls_Utilisateur.TtypeMail.Exchange, cls_Utilisateur.TtypeMail.Office365

            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AjouterNouveauMessage", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Enregistre le message dans la BDD
    ''' </summary>
    ''' <param name="_Mail">Mail à enregistre</param>
    Private Function AjouterMailToDataTable(
                             ByVal _Mail As Chilkat.Email,
                             Optional _TraiterRegle As Boolean = True,
                             Optional _IdClassement As Integer = -1,
                             Optional ByVal _EstLu As Boolean = False,
                             Optional ByVal _MailEnvoi As Boolean = False) As dst_Messages.MESSAGERow
        ' On any exception not handled inside, the error is shown and Nothing is returned.
        ' AjouterNouveauMessage relies on that Nothing to skip its follow-up work.
        Try

            Dim MessageRowToReturn As dst_Messages.MESSAGERow = Nothing
            ' The DataTable is local and lives only for this call. It holds the new row so that
            ' TraiterRegles and the table adapter can work on it.
            Using _MESSAGE_DataTable As New dst_Messages.MESSAGEDataTable

                Dim _HasFile As Boolean = False
                Dim _HasReport As Boolean = False
                Dim myRow As dst_Messages.MESSAGERow = _MESSAGE_DataTable.NewMESSAGERow

                REM DATE DE RECEPTION 
                myRow.DateAjout = Now
                REM LU 
                If _EstLu = False Then
                    ' MessageLu is a status code, not a flag. Here 0 means unread and 4 means a
                    ' multipart report. The calendar block below may replace either value with 6,
                    ' 8, 9, 10, 11 or 12.
                    myRow.MessageLu = 0 REM Non lu  
                    myRow.EstLu = False
                    ' The report check runs only for unread messages. When _EstLu is True,
                    ' MessageLu stays 1 and _HasReport stays False, so no report files are stored.
                    If _Mail.IsMultipartReport() Then
                        myRow.MessageLu = 4
                        If _Mail.NumReports > 0 Then
                            REM Préparation à la récupération des rapports "rapports d'erreur"
                            _HasReport = True
                        End If
                    End If
                Else
                    myRow.MessageLu = 1 REM  Lu
                    myRow.EstLu = True
                End If

                REM Flag
                myRow.Flag = 0
                REM MESSAGE INTERNE
                myRow.MessageInterne = False
                REM MESSAGE CHARGE
                myRow.ContenuCharge = False
                REM MESSAGE brouillon 
                myRow.Brouillon = False
                REM Compte du message 
                myRow.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
                REM Message POP ou IMAP
                myRow.Imap = False
                REM Message de type Envoi 
                myRow.MailEnvoi = _MailEnvoi

                REM DATE DE RECEPTION
                myRow.DateReception = _Mail.LocalDate

                REM Demande d'accusé de lecture
                If _Mail.GetHeaderField("Disposition-Notification-To") IsNot Nothing Then
                    ' A header that is present but holds only spaces still counts as no
                    ' read-receipt request.
                    If _Mail.GetHeaderField("Disposition-Notification-To").Trim() <> "" Then
                        myRow.AccuseLecture = True
                    Else
                        myRow.AccuseLecture = False
                    End If
                Else
                    myRow.AccuseLecture = False
                End If

                REM Demande d'accusé de reception
                If _Mail.GetHeaderField("Return-Receipt-To") IsNot Nothing Then
                    ' This applies the same rule as the read receipt: the header has to exist and
                    ' be non-blank after trimming.
                    If _Mail.GetHeaderField("Return-Receipt-To").Trim() <> "" Then
                        myRow.AccuseReception = True
                    Else
                        myRow.AccuseReception = False
                    End If
                Else
                    myRow.AccuseReception = False
                End If

                REM OBJET 
                If _Mail.Subject.Length > 200 Then
                    ' Subjects longer than 200 characters are cut to their first 199. For example,
                    ' a 250-character subject is stored as 199 characters, while a subject of
                    ' exactly 200 is kept whole.
                    myRow.Objet = _Mail.Subject.Substring(0, 199)
                Else
                    myRow.Objet = _Mail.Subject
                End If

                REM Message
                If _Mail.HasHtmlBody Then
                    ' The HTML body is stored as received.
                    myRow.Message = _Mail.GetHtmlBody()
                    ' TypeBody 0 marks an HTML body. The plain-text case and the no-body case both
                    ' use 2, and the no-body case stores an empty string.
                    myRow.TypeBody = 0
                ElseIf _Mail.HasPlainTextBody() Then
                    myRow.Message = _Mail.GetPlainTextBody()
                    myRow.TypeBody = 2
                Else
                    myRow.Message = ""
                    myRow.TypeBody = 2
                End If

                REM RelatedContent
                If _Mail.NumRelatedItems > 0 Then
                    ' Inline related items, such as embedded images, also set _HasFile. This makes
                    ' the file-saving pass below run even when the mail has no real attachment.
                    myRow.RelatedContent = True
                    _HasFile = True
                Else
                    myRow.RelatedContent = False
                End If

                REM Importance 
                Try
                    ' Only the first character of X-Priority is read. For example, "1 (Highest)"
                    ' gives 2 (high) and "5" gives 0 (low). "2" and "4" fall to the Else branch
                    ' and give the normal value 1, just like a missing header.
                    If _Mail.GetHeaderField("X-Priority") IsNot Nothing AndAlso _Mail.GetHeaderField("X-Priority").ToString.Length >= 1 Then
                        Dim Importance As String = _Mail.GetHeaderField("X-Priority").Substring(0, 1)
                        Select Case Importance
                            Case "1"
                                myRow.Importance = 2 REM Haute
                            Case "3"
                                myRow.Importance = 1 REM Normale 
                            Case "5"
                                myRow.Importance = 0 REM Basse
                            Case Else
                                myRow.Importance = 1 REM Normale 
                        End Select
                    Else
                        myRow.Importance = 1 REM Normale 
                    End If
                Catch ex As Exception
                    ' Any error while reading the priority header falls back to the normal
                    ' importance of 1.
                    myRow.Importance = 1
                End Try

                REM PieceJointe
                Try
                    ' The checks run in order: real attachments or a pending report, then attached
                    ' messages, then the X-MS-Has-Attach header. The header counts only when it is
                    ' exactly "yes", compared case-sensitively.
                    If _Mail.NumAttachments > 0 OrElse _HasReport Then
                        myRow.PieceJointe = True
                        _HasFile = True

                    ElseIf _Mail.NumAttachedMessages > 0 Then
                        myRow.PieceJointe = True
                        _HasFile = True

                    ElseIf _Mail.GetHeaderField("X-MS-Has-Attach") IsNot Nothing Then
                        If _Mail.GetHeaderField("X-MS-Has-Attach").ToString.Equals("yes") Then
                            myRow.PieceJointe = True
                            _HasFile = True
                        Else
                            myRow.PieceJointe = False
                        End If
                    Else
                        myRow.PieceJointe = False
                    End If
                Catch ex As Exception
                    ' If reading attachment information fails, the message is marked as having no
                    ' attachment. _HasFile keeps whatever value it already had.
                    myRow.PieceJointe = False
                End Try

                REM Contact 
                myRow.SetIdAffaireNull()

                ' Contact matching runs only when the user has turned on automatic assignment.
                ' Otherwise IdContact is left null.
                If m_Messages.Connexion_Valnenia.Utilisateur.Affecter_Contact_Automatiquement = True Then
                    REM 1 Recherche des contacts ayant pour mail celui présent dans le Mail 
                    Dim lsContact As List(Of dst_Contact.CONTACTRow) = CType(_CONTACT_DataTable.Select("Mail_1 LIKE '" & DoubleQuote(_Mail.FromAddress) & "' OR Mail_2 LIKE '" & DoubleQuote(_Mail.FromAddress) & "' OR Mail_3 LIKE '" & DoubleQuote(_Mail.FromAddress) & "'"), dst_Contact.CONTACTRow()).ToList

                    If lsContact.Count > 0 Then
                        myRow.IdContact = lsContact.First.IdContact

                    Else
                        REM 2 Recherche des interlocuteurs ayant pour mail celui présent dans le Mail

                        Using CONTACT_INTERLOCUTEUR_DataTable As New dst_Contact.CONTACT_INTERLOCUTEURDataTable
                            Using CONTACT_INTERLOCUTEUR_TableAdapter As New dst_ContactTableAdapters.CONTACT_INTERLOCUTEURTableAdapter
                                ' This is a fallback for when no contact matches: the database is
                                ' searched for interlocutors with this address. The first
                                ' interlocutor row returned supplies the contact Id.
                                CONTACT_INTERLOCUTEUR_TableAdapter.RechercherParMail(CONTACT_INTERLOCUTEUR_DataTable, DoubleQuote(_Mail.FromAddress))
                            End Using
                            If CONTACT_INTERLOCUTEUR_DataTable.Rows.Count > 0 Then
                                myRow.IdContact = CType(CONTACT_INTERLOCUTEUR_DataTable.Rows(0), dst_Contact.CONTACT_INTERLOCUTEURRow).IdContact
                            Else
                                REM contact inconnu 
                                myRow.SetIdContactNull()
                            End If
                        End Using
                    End If

                Else
                    myRow.SetIdContactNull()
                End If

                REM  Destinataire du message (From)
                myRow.LoginA = m_Messages.Connexion_Valnenia.Utilisateur.Login
                REM  Expéditeur du message (MailFrom)
                myRow.LoginDe = ""
                ' The sender's display name and address are kept apart. LoginDe stays empty for
                ' received mail.
                myRow.LoginDePlus = _Mail.FromName
                myRow.Mail_De = _Mail.FromAddress

                REM   Emplacement  
                myRow.IdClassement = _IdClassement

                REM UID
                myRow.MessageID = _Mail.Uidl

                REM Destinataires du message (To)
                Try
                    Dim lsTo As New List(Of String)
                    ' Recipients are compared to the user's own address without regard to case. A
                    ' match is replaced by the user's POP login, and every other recipient keeps
                    ' the entry GetTo returns. For example, the user's address plus one other
                    ' recipient gives "login;<GetTo entry>".
                    For i As Integer = 0 To _Mail.NumTo - 1
                        Dim AdresseMail As String = _Mail.GetToAddr(i)
                        If AdresseMail.ToLower.Equals(m_Messages.Connexion_Valnenia.Utilisateur.Mail.ToLower) Then
                            lsTo.Add(m_Messages.Connexion_Valnenia.Utilisateur.Login_Serveur_POP)
                        Else
                            lsTo.Add(_Mail.GetTo(i))
                        End If
                    Next

                    If lsTo.Count > 0 Then
                        ' The values are joined with ";". A mail with no To recipients stores a
                        ' single space, while a failure while reading them stores an empty string.
                        myRow.ListeDestinataire = String.Join(";", lsTo.ToArray)
                    Else
                        myRow.ListeDestinataire = " "
                    End If
                Catch ex As Exception
                    myRow.ListeDestinataire = ""
                End Try

                REM Destinataires en Cc (Cc)
                Try
                    ' Cc recipients get the same treatment as To: the user's own address becomes
                    ' the POP login, an empty list becomes a space, and an error becomes an empty
                    ' string.
                    Dim lsCC As New List(Of String)
                    For i As Integer = 0 To _Mail.NumCC - 1
                        Dim AdresseMail As String = _Mail.GetCcAddr(i)
                        If AdresseMail.ToLower.Equals(m_Messages.Connexion_Valnenia.Utilisateur.Mail.ToLower) Then
                            lsCC.Add(m_Messages.Connexion_Valnenia.Utilisateur.Login_Serveur_POP)
                        Else
                            lsCC.Add(_Mail.GetCC(i))
                        End If

                    Next

                    If lsCC.Count > 0 Then
                        myRow.ListeDestinataireCc = String.Join(";", lsCC.ToArray)
                    Else
                        myRow.ListeDestinataireCc = " "
                    End If
                Catch ex As Exception
                    myRow.ListeDestinataireCc = ""
                End Try

                REM Destinataires en Cci (Bcc)
                Try
                    ' Bcc recipients follow the same rule as To and Cc.
                    Dim lsBCC As New List(Of String)
                    For i As Integer = 0 To _Mail.NumBcc - 1
                        Dim AdresseMail As String = _Mail.GetBccAddr(i)
                        If AdresseMail.ToLower.Equals(m_Messages.Connexion_Valnenia.Utilisateur.Mail.ToLower) Then
                            lsBCC.Add(m_Messages.Connexion_Valnenia.Utilisateur.Login_Serveur_POP)
                        Else
                            lsBCC.Add(_Mail.GetBcc(i))
                        End If

                    Next

                    If lsBCC.Count > 0 Then
                        myRow.ListeDestinataireCci = String.Join(";", lsBCC.ToArray)
                    Else
                        myRow.ListeDestinataireCci = " "
                    End If
                Catch ex As Exception
                    myRow.ListeDestinataireCci = ""
                End Try


                REM Calendrier
                If _Mail.NumAlternatives > 0 Then

                    ' When several alternative parts have a content type containing "calendar",
                    ' the last one wins. The match is case-sensitive.
                    Dim index_Calendar As Integer = -1
                    For i As Integer = 0 To _Mail.NumAlternatives - 1
                        If _Mail.GetAlternativeContentType(i).Contains("calendar") Then
                            index_Calendar = i
                        End If
                        If _Mail.GetAlternativeContentType(i).Contains("HTML") Then
                            REM Corps HTML du message 
                        End If
                    Next

                    If index_Calendar >= 0 Then

                        ' A calendar invitation overrides the earlier read or report status with
                        ' 6. The checks below may then narrow it to 11, 12, 8, 9 or 10.
                        myRow.MessageLu = 6 REM Calendrier
                        Dim CalendarStr As String = _Mail.GetAlternativeBody(index_Calendar)
                        myRow.CalendrierRecu = CalendarStr

                        Dim serializer As New DDay.iCal.Serialization.iCalendar.iCalendarSerializer
                        Dim reader As TextReader = New StringReader(CalendarStr)

                        ' The calendar text is parsed with DDay.iCal. Only the first calendar and
                        ' its first event are looked at.
                        Dim MyIcal As Object = serializer.Deserialize(reader)
                        If Not MyIcal Is Nothing Then
                            Dim calendars As DDay.iCal.iCalendarCollection = MyIcal
                            If calendars.Count > 0 Then
                                Dim calendardetail As DDay.iCal.iCalendar = calendars.Item(0)
                                If Not calendardetail Is Nothing Then
                                    If calendardetail.Events.Count > 0 Then
                                        Dim calevent As DDay.iCal.Event = calendardetail.Events.First
                                        ' The checks run in a fixed order. A COUNTER method wins
                                        ' over a cancelled status, and both win over the first
                                        ' attendee's participation status. Any other status, such
                                        ' as NEEDS-ACTION, leaves MessageLu at 6.
                                        If calendardetail.Method = "COUNTER" Then
                                            myRow.MessageLu = 11 REM RDV en attente 
                                        ElseIf calevent.Status = DDay.iCal.EventStatus.Cancelled Then
                                            myRow.MessageLu = 12 REM RDV Annulé
                                        Else
                                            If calevent.Attendees.Count > 0 Then
                                                Dim part_status As String = CType(calevent.Attendees.First, DDay.iCal.Attendee).ParticipationStatus
                                                Select Case part_status
                                                    Case "ACCEPTED"
                                                        myRow.MessageLu = 8 REM RDV accepte
                                                    Case "TENTATIVE"
                                                        myRow.MessageLu = 9 REM RDV a confirmer
                                                    Case "DECLINED"
                                                        myRow.MessageLu = 10 REM RDV refusée
                                                End Select
                                            End If
                                        End If

                                        ' For invitations, the stored body is replaced by the
                                        ' event description and marked as HTML (TypeBody 0). This
                                        ' happens whatever body was chosen earlier.
                                        myRow.Message = calendardetail.Events(0).Description
                                        myRow.TypeBody = 0
                                    End If
                                End If
                            End If
                        End If

                        reader.Close()
                        reader.Dispose()
                    End If

                End If

                ' The row goes into the local table before the rules run and before the adapter
                ' Update. This lets TraiterRegles change it and the Update insert it.
                _MESSAGE_DataTable.AddMESSAGERow(myRow)

                REM Ligne de protection anti duplication 

                If _Mail.Uidl <> "" Then
                    Using _UIDL_DataTable As New dst_Messages.MESSAGE_UIDLDataTable
                        Dim _UIDL_Ligne As dst_Messages.MESSAGE_UIDLRow = _UIDL_DataTable.NewMESSAGE_UIDLRow
                        _UIDL_Ligne.Uidl = _Mail.Uidl
                        _UIDL_Ligne.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
                        _UIDL_Ligne.Login = m_Messages.Connexion_Valnenia.Utilisateur.Login
                        _UIDL_DataTable.AddMESSAGE_UIDLRow(_UIDL_Ligne)
                        ' Any error while saving the UIDL row is swallowed, and the message save
                        ' still goes ahead.
                        Try
                            Using Tbl_Adapt As New dst_MessagesTableAdapters.MESSAGE_UIDLTableAdapter
                                Tbl_Adapt.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                                Tbl_Adapt.Update(_UIDL_DataTable)
                            End Using
                        Catch ex As Exception
                        End Try
                    End Using
                End If

                ' The rules run before the database save, so any changes they make to the row are
                ' part of the insert.
                If _TraiterRegle Then
                    REM Traitement des regles 
                    TraiterRegles(_MESSAGE_DataTable, myRow, _Mail)
                End If

                REM Ajout du message dans la base de données 
                Try
                    ' A failed save is passed on and stops the method.
                    Using Tbl_Adapt As New dst_MessagesTableAdapters.MESSAGETableAdapter
                        Tbl_Adapt.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                        Tbl_Adapt.Update(_MESSAGE_DataTable)
                    End Using
                Catch ex As Exception
                    Throw

                End Try

                REM CONTENU DU MAIL RELATEDCONTENT OU PIECE JOINTE 
                For Each _MessageRow As dst_Messages.MESSAGERow In _MESSAGE_DataTable.Rows
                    REM Récupération du noeud dossier classement 
                    Dim TreeListNote_Classement As TreeListNode = Arbre_Dossiers.RechercherDossierParTag(CStr(_MessageRow.IdClassement), Nothing)
                    If Not TreeListNote_Classement Is Nothing Then
                        REM Rafraichissement des données du noeud 
                        Arbre_Dossiers.RafraichirDossier(TreeListNote_Classement.GetDisplayText(0))
                    End If

                    ' File rows are built only when an earlier step found related content, an
                    ' attachment or a report. Plain mails skip the whole block.
                    If _HasFile OrElse _HasReport Then
                        Using _FICHIER_DataTable As New dst_Messages.FICHIERDataTable
                            ' The Id is read after the MESSAGE save, so it is the value the
                            ' database assigned. Each FICHIER row points to it through IdMessage.
                            Dim _MESSAGE_ID As Integer = CInt(_MessageRow.Id)
                            REM CONTENU DU MAIL RELATEDCONTENT
                            If _MessageRow.RelatedContent Then
                                If _Mail.NumRelatedItems > 0 Then
                                    For i As Integer = 0 To _Mail.NumRelatedItems - 1
                                        Dim CONTENU_RelatedContent_Row As dst_Messages.FICHIERRow = _FICHIER_DataTable.NewFICHIERRow
                                        CONTENU_RelatedContent_Row.IdMessage = _MESSAGE_ID
                                        ' TypePJ False marks inline related content, and True
                                        ' marks an attachment. RelatedID keeps the Content-ID so
                                        ' the HTML body can refer to the part.
                                        CONTENU_RelatedContent_Row.TypePJ = False
                                        Dim _RelatedFileName As String = _Mail.GetRelatedFilename(i)
                                        If _RelatedFileName.Contains(".") Then
                                            ' The name is split at the last dot. For example,
                                            ' "plan.v2.png" gives Libelle "plan.v2" and Extension
                                            ' ".png", while a name with no dot keeps the whole
                                            ' name and gets an empty extension.
                                            CONTENU_RelatedContent_Row.Libelle = _RelatedFileName.Substring(0, _RelatedFileName.LastIndexOf("."c))
                                            CONTENU_RelatedContent_Row.Extension = _RelatedFileName.Substring(_RelatedFileName.LastIndexOf("."c))
                                        Else
                                            CONTENU_RelatedContent_Row.Libelle = _RelatedFileName
                                            CONTENU_RelatedContent_Row.Extension = ""
                                        End If
                                        CONTENU_RelatedContent_Row.RelatedID = _Mail.GetRelatedContentID(i)
                                        ' The binary data is stored compressed, and IsCompressed
                                        ' records this so readers know to expand it.
                                        CONTENU_RelatedContent_Row.Data = CompressionTool.CompressBytes(_Mail.GetRelatedData(i))
                                        CONTENU_RelatedContent_Row.IsCompressed = True
                                        _FICHIER_DataTable.AddFICHIERRow(CONTENU_RelatedContent_Row)
                                    Next
                                End If
                            End If
                            REM CONTENU AVEC PIECE JOINTE
                            If _MessageRow.PieceJointe Then
                                REM Fichier attachemt
                                If _Mail.NumAttachments > 0 Then
                                    For i As Integer = 0 To _Mail.NumAttachments - 1
                                        Dim PieceJointe_Fichier_Row As dst_Messages.FICHIERRow = _FICHIER_DataTable.NewFICHIERRow
                                        PieceJointe_Fichier_Row.IdMessage = _MESSAGE_ID
                                        PieceJointe_Fichier_Row.TypePJ = True

                                        ' Attachment names are split at the last dot in the same
                                        ' way as related items.
                                        Dim _AttachedFileName As String = _Mail.GetAttachmentFilename(i)
                                        If _AttachedFileName.Contains(".") Then
                                            PieceJointe_Fichier_Row.Libelle = _AttachedFileName.Substring(0, _AttachedFileName.LastIndexOf("."c))
                                            PieceJointe_Fichier_Row.Extension = _AttachedFileName.Substring(_AttachedFileName.LastIndexOf("."c))
                                        Else
                                            PieceJointe_Fichier_Row.Libelle = _AttachedFileName
                                            PieceJointe_Fichier_Row.Extension = ""
                                        End If


                                        PieceJointe_Fichier_Row.RelatedID = _Mail.GetAttachmentContentID(i)

                                        PieceJointe_Fichier_Row.Data = CompressionTool.CompressBytes(_Mail.GetAttachmentData(i))
                                        PieceJointe_Fichier_Row.IsCompressed = True
                                        _FICHIER_DataTable.AddFICHIERRow(PieceJointe_Fichier_Row)
                                    Next
                                End If
                                REM Message IJoint 
                                If _Mail.NumAttachedMessages > 0 Then

                                    ' This builds a regex character class from the characters that
                                    ' are not allowed in file names, with the backslash escaped.
                                    ' For example, a subject "Re: a/b" becomes "Re ab.eml".
                                    Dim Name_Pattern As String = New String(Path.GetInvalidFileNameChars()).Replace("\", "\\")
                                    Name_Pattern = "[" & Name_Pattern & "]"
                                    ' A random folder is tried under the application's temp
                                    ' directory. If that path already exists, new random names are
                                    ' drawn under the system temp path until one is free, and that
                                    ' folder is created.
                                    Dim Repertoire_Temporaire As DirectoryInfo = New DirectoryInfo(Path.Combine(m_Dir_Tmp_dir_tmp.FullName, Path.GetRandomFileName))
                                    Do While Repertoire_Temporaire.Exists
                                        Repertoire_Temporaire = New DirectoryInfo(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
                                    Loop
                                    Repertoire_Temporaire.Create()

                                    For i As Integer = 0 To _Mail.NumAttachedMessages - 1
                                        Dim _Fichier As dst_Messages.FICHIERRow = _FICHIER_DataTable.NewFICHIERRow
                                        _Fichier.IdMessage = _MESSAGE_ID
                                        _Fichier.TypePJ = True
                                        Dim _AttachedMessage As Chilkat.Email = _Mail.GetAttachedMessage(i)
                                        Dim _AttachedFileName As String = System.Text.RegularExpressions.Regex.Replace(_AttachedMessage.Subject & ".eml", Name_Pattern, "")

                                        REM Verification du chemin 
                                        _AttachedFileName = VerifierNomFichier(Repertoire_Temporaire.FullName, _AttachedFileName)
                                        ' Each attached message is first saved as EML. Aspose then
                                        ' loads that file and writes an Outlook .msg copy, and the
                                        ' .msg bytes are the ones stored.
                                        _AttachedMessage.SaveEml(_AttachedFileName)

                                        Dim _AttachedMessageMSG As String = VerifierNomFichier(Repertoire_Temporaire.FullName, System.Text.RegularExpressions.Regex.Replace(_AttachedMessage.Subject & ".msg", Name_Pattern, ""))
                                        Dim _AgrementMessage As Aspose.Email.Mail.MailMessage = Aspose.Email.Mail.MailMessage.Load(_AttachedFileName, Aspose.Email.Mail.MessageFormat.Eml)
                                        _AgrementMessage.Save(_AttachedMessageMSG, Aspose.Email.Mail.MailMessageSaveType.OutlookMessageFormat)

                                        _Fichier.Data = CompressionTool.CompressBytes(ConvertirFichierEnByte(_AttachedMessageMSG))
                                        _Fichier.IsCompressed = True
                                        ' Libelle and Extension come from the final .msg path that
                                        ' VerifierNomFichier returned, split at the last dot.
                                        Dim filename As String = Path.GetFileName(_AttachedMessageMSG)
                                        If filename.Contains(".") Then
                                            _Fichier.Libelle = filename.Substring(0, filename.LastIndexOf("."c))
                                            _Fichier.Extension = filename.Substring(filename.LastIndexOf("."c))
                                        Else
                                            _Fichier.Libelle = filename
                                            _Fichier.Extension = ""
                                        End If

                                        _FICHIER_DataTable.AddFICHIERRow(_Fichier)
                                    Next


                                End If
                            End If

                            If _HasReport Then
                                ' Each delivery report becomes a text file encoded as UTF-8. The
                                ' first two are named "Details" and "Message Header", and later
                                ' ones are named "Details2", "Details3", and so on. Their
                                ' RelatedID values are "ID_0", "ID_1", and so on.
                                For i As Integer = 0 To _Mail.NumReports - 1
                                    Dim _Report As String = _Mail.GetReport(i)
                                    Dim _Fichier As dst_Messages.FICHIERRow = _FICHIER_DataTable.NewFICHIERRow
                                    _Fichier.IdMessage = _MESSAGE_ID
                                    _Fichier.TypePJ = True
                                    Select Case i
                                        Case 0
                                            _Fichier.Libelle = "Details"
                                            _Fichier.Extension = ".txt"
                                        Case 1
                                            _Fichier.Libelle = "Message Header"
                                            _Fichier.Extension = ".txt"
                                        Case Else
                                            _Fichier.Libelle = ("Details" & i)
                                            _Fichier.Extension = ".txt"
                                    End Select

                                    _Fichier.RelatedID = "ID_" & i
                                    _Fichier.Data = CompressionTool.CompressBytes(Encoding.UTF8.GetBytes(_Report))
                                    _Fichier.IsCompressed = True
                                    _FICHIER_DataTable.AddFICHIERRow(_Fichier)
                                Next
                            End If

                            REM Ajouter dans la base de données
                            Try
                                ' Failures when saving files are shown and the method carries on. The
                                ' message row stays saved without its files.
                                Using FICHIER_TableAdapter As New dst_MessagesTableAdapters.FICHIERTableAdapter
                                    FICHIER_TableAdapter.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                                    ' All file rows for this message go to the database in one
                                    ' adapter Update on the shared messages connection.
                                    FICHIER_TableAdapter.Update(_FICHIER_DataTable)
                                End Using
                            Catch ex As Exception
                                MessageErreur(ex.Message, MSG_TITLE, "AjouterMailToDataTable", MessageBoxIcon.Hand)

                            End Try


                        End Using
                    End If
                Next

                ' The returned row is the one built here, with the Id from the insert and any
                ' changes made by the rules.
                MessageRowToReturn = myRow
            End Using

            ' The row is returned once the message is saved.
            Return MessageRowToReturn

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AjouterMailToDataTable", MessageBoxIcon.Hand)
            ' Nothing tells the caller that the message could not be stored. The error has already
            ' been shown to the user.
            Return Nothing
        End Try
    End Function

#End Region 'Nouveaux Messages

End Class
End Namespace
