Imports System.Data.SqlClient

Namespace Liste_Message
''' <summary>
''' The members of the message list that its other pieces, the folder tree and the window call:
''' unread counts, preview, display options, read state, links to the ERP, copies and forwards of
''' rule-matched messages, read receipts and the answers to meeting invitations.
''' </summary>
Partial Public Class Liste_Message

#Region "Non lus"
    Private Function Compter(ByVal _Condition As String, ParamArray _Parametres As Object()) As Integer
        Using Commande As New SqlCommand("SELECT COUNT(*) FROM MESSAGE WHERE ISNULL(EstLu, 0) = 0 AND LoginA = @Login AND " & _Condition, m_Messages.Connexion_Valnenia.Messages_Connection)
            Commande.Parameters.AddWithValue("@Login", m_Messages.Connexion_Valnenia.Utilisateur.Login)
            Commande.Parameters.AddWithValue("@Compte", If(m_Messages.Connexion_Valnenia.Utilisateur.Mail, ""))
            For i As Integer = 0 To _Parametres.Length - 1
                Commande.Parameters.AddWithValue("@p" & i, If(_Parametres(i), DBNull.Value))
            Next
            Dim Ouverte As Boolean = Commande.Connection.State = ConnectionState.Open
            If Not Ouverte Then Commande.Connection.Open()
            Try
                Return CInt(Commande.ExecuteScalar())
            Finally
                If Not Ouverte Then Commande.Connection.Close()
            End Try
        End Using
    End Function

    ''' <summary>The unread messages of a folder of the messages base (POP), internal messages included.</summary>
    Public Function Compter_NombreMessage_NonLu(ByVal _IdClassement As Integer) As Integer
        Try
            Return Compter("IdClassement = @p0 AND (Compte LIKE @Compte OR MessageInterne = 1)", _IdClassement)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Compter_NombreMessage_NonLu", MessageBoxIcon.Error)
            Return 0
        End Try
    End Function

    ''' <summary>The unread messages of an IMAP folder, with the internal messages when they show there.</summary>
    Public Function Compter_NombreMessage_NonLu_Imap(ByVal _Dossier As String, ByVal _AvecMessagesInternes As Boolean) As Integer
        Try
            Return Compter("((Classement = @p0 AND Compte LIKE @Compte)" & If(_AvecMessagesInternes AndAlso _Dossier = "INBOX", " OR MessageInterne = 1", "") & ")", _Dossier)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Compter_NombreMessage_NonLu_Imap", MessageBoxIcon.Error)
            Return 0
        End Try
    End Function

    ''' <summary>The unread messages of an Exchange folder, counted as those of an IMAP folder.</summary>
    Public Function Compter_NombreMessage_NonLu_Exchange(ByVal _Dossier As String, ByVal _AvecMessagesInternes As Boolean) As Integer
        Return Compter_NombreMessage_NonLu_Imap(_Dossier, _AvecMessagesInternes)
    End Function

    ''' <summary>The unread internal messages of the user.</summary>
    Public Function Compter_MessagesInterne_NonLu() As Integer
        Try
            Return Compter("MessageInterne = 1")
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Compter_MessagesInterne_NonLu", MessageBoxIcon.Error)
            Return 0
        End Try
    End Function
#End Region

#Region "Apercu et affichage"
    ''' <summary>Shows the selected message in the preview (the group of messages when several are selected).</summary>
    Private Sub AfficherApercu()
        Try
            ' A preview thread started while the list closes has no window left to show in.
            If Apercu_Message Is Nothing OrElse Apercu_Message.IsDisposed OrElse Not Apercu_Message.IsHandleCreated Then Exit Sub
            ' Copied (ToArray), not enumerated: the UI thread may be filling the next selection meanwhile
            ' (View_SelectionChanged), and enumerating it throws "Collection was modified" here.
            Dim Selection As New List(Of Object)
            Select Case _Selection_Mode
                Case tModeSelection.Imap, tModeSelection.Mixe
                    If _Selection_Messages_Imap IsNot Nothing Then Selection.AddRange(_Selection_Messages_Imap.ToArray)
                Case tModeSelection.Exchange
                    If _Selection_Messages_Exchange IsNot Nothing Then Selection.AddRange(_Selection_Messages_Exchange.ToArray)
                Case Else
                    If _Selection_Messages IsNot Nothing Then Selection.AddRange(_Selection_Messages.ToArray)
            End Select
            If Selection.Count = 1 Then
                Apercu_Message.AfficherMessage(Selection(0))
            ElseIf Selection.Count > 1 Then
                Apercu_Message.AfficherMessage(Selection)
            Else
                Apercu_Message.AfficherMessage(CObj(Nothing))
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AfficherApercu", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The fonts and colours of read and unread messages, from the options.</summary>
    Public Sub AppliquerAffichage(ByVal _Options As Defaut.tOptionsMessage)
        Try
            For Each Vue As DevExpress.XtraGrid.Views.Grid.GridView In New DevExpress.XtraGrid.Views.Grid.GridView() {AdvBandedView_Messages, GridView_ClassementDossier}
                For Each Condition As DevExpress.XtraGrid.StyleFormatCondition In Vue.FormatConditions
                    Dim Lu As Boolean = CBool(Condition.Value1)
                    If Lu AndAlso _Options.Activer_AffichageLu Then
                        Condition.Appearance.Font = New Font(_Options.Affichage_Lu_Font_Family, _Options.Affichage_Lu_Font_Taille, _Options.Affichage_Lu_Font_Style)
                        Condition.Appearance.ForeColor = _Options.Affichage_Lu_Font_Color
                    ElseIf Not Lu AndAlso _Options.Activer_AffichageNonLu Then
                        Condition.Appearance.Font = New Font(_Options.Affichage_NonLu_Font_Family, _Options.Affichage_NonLu_Font_Taille, _Options.Affichage_NonLu_Font_Style)
                        Condition.Appearance.ForeColor = _Options.Affichage_NonLu_Font_Color
                    End If
                Next
                Vue.LayoutChanged()
            Next
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AppliquerAffichage", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Lu / non lu"
    ''' <summary>Marks the selected messages read (or unread); every message of the selected folder when _TousLesMessages.</summary>
    Public Sub MarquerCommeLu(ByVal _Lu As Boolean, ByVal _TousLesMessages As Boolean)
        Try
            If _TousLesMessages AndAlso _NoeudEnSelection IsNot Nothing Then
                Dim Tag As String = _NoeudEnSelection.Tag.ToString
                Select Case _Selection_Mode
                    Case tModeSelection.Imap, tModeSelection.Mixe
                        Dim Dossier As String = If(IsNumeric(Tag) AndAlso CInt(Tag) = -1, "INBOX", Tag)
                        For Each _Message As MyMessage_Imap In UnitOfWork_Message.Query(Of MyMessage_Imap)().Where(Function(m) m.Classement = Dossier AndAlso m.LoginA = m_Messages.Connexion_Valnenia.Utilisateur.Login AndAlso m.EstLu <> _Lu).ToList
                            _Message.DefinirCommeLu(_Lu, False)
                            _Message.EnregistrerLuNonLu(_Message)
                        Next
                    Case tModeSelection.Exchange
                        For Each _Message As MyMessage_Exchange In UnitOfWork_Message.Query(Of MyMessage_Exchange)().Where(Function(m) m.Classement = Tag AndAlso m.LoginA = m_Messages.Connexion_Valnenia.Utilisateur.Login AndAlso m.EstLu <> _Lu).ToList
                            _Message.DefinirCommeLu(_Lu, False)
                            _Message.EnregistrerLuNonLu(_Message)
                        Next
                    Case Else
                        For Each _Message As MyMessage In UnitOfWork_Message.Query(Of MyMessage)().Where(Function(m) m.IdClassement = CInt(Tag) AndAlso m.LoginA = m_Messages.Connexion_Valnenia.Utilisateur.Login AndAlso m.EstLu <> _Lu).ToList
                            _Message.DefinirCommeLu(_Lu, False)
                        Next
                End Select
            Else
                ' DefinirCommeLu is Friend: typed calls (late binding reaches only public members).
                For Each _Message As Object In SelectionCourante()
                    If TypeOf _Message Is MyMessage_Imap Then
                        CType(_Message, MyMessage_Imap).DefinirCommeLu(_Lu, False)
                        CType(_Message, MyMessage_Imap).EnregistrerLuNonLu(_Message)
                    ElseIf TypeOf _Message Is MyMessage_Exchange Then
                        CType(_Message, MyMessage_Exchange).DefinirCommeLu(_Lu, False)
                        CType(_Message, MyMessage_Exchange).EnregistrerLuNonLu(_Message)
                    Else
                        CType(_Message, MyMessage).DefinirCommeLu(_Lu, False)
                    End If
                Next
            End If
            UnitOfWork_Message.CommitChanges()
            Rafraichir_Donnees(False)
            If _NoeudEnSelection IsNot Nothing Then Arbre_Dossiers.RafraichirDossier(_NoeudEnSelection)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MarquerCommeLu", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function SelectionCourante() As List(Of Object)
        Dim Selection As New List(Of Object)
        Select Case _Selection_Mode
            Case tModeSelection.Imap, tModeSelection.Mixe
                If _Selection_Messages_Imap IsNot Nothing Then Selection.AddRange(_Selection_Messages_Imap)
            Case tModeSelection.Exchange
                If _Selection_Messages_Exchange IsNot Nothing Then Selection.AddRange(_Selection_Messages_Exchange)
            Case Else
                If _Selection_Messages IsNot Nothing Then Selection.AddRange(_Selection_Messages)
        End Select
        Return Selection
    End Function
#End Region

#Region "Liens avec l'ERP"
    Public Sub OuvrirContact(ByVal _IdContact As Integer)
        RaiseEvent OuvrirContactValnenia(_IdContact)
    End Sub

    Public Sub OuvrirAffaire(ByVal _IdAffaire As Integer)
        RaiseEvent OuvrirAffaireValnenia(_IdAffaire)
    End Sub

    ''' <summary>A message arrived in the Exchange mailbox: the folder shown is loaded again from the server (its new mail stored).</summary>
    Public Sub NouveauMessage(ByVal _Message As Microsoft.Exchange.WebServices.Data.EmailMessage)
        If Me.InvokeRequired Then
            Me.Invoke(Sub() NouveauMessage(_Message))
            Exit Sub
        End If
        If _Selection_Mode = tModeSelection.Exchange AndAlso _NoeudEnSelection IsNot Nothing Then SelectionnerMails(_NoeudEnSelection)
    End Sub
#End Region

#Region "Regles"
    ''' <summary>Copies the values of a message row into another (all but the key) and returns it.</summary>
    Private Function DupliquerMessage(ByVal _Source As dst_Messages.MESSAGERow, ByVal _Copie As dst_Messages.MESSAGERow, ByVal _MarquerLu As Boolean) As dst_Messages.MESSAGERow
        For Each Colonne As DataColumn In _Source.Table.Columns
            If Colonne.AutoIncrement OrElse Colonne.ReadOnly Then Continue For
            _Copie(Colonne.ColumnName) = _Source(Colonne.ColumnName)
        Next
        If _MarquerLu Then
            _Copie.EstLu = True
            _Copie.MessageLu = MyMessage.tEtatMessage.MessageLu
        End If
        Return _Copie
    End Function

    ''' <summary>Forwards a message (the one just received) to the addresses of a rule.</summary>
    Private Sub TransfererMail_DepuisRegles(ByVal _MailOrigine As dst_Messages.MESSAGERow, ByVal _Destinataires As List(Of String), ByVal _MailExterne As Chilkat.Email)
        Try
            Dim Origine As New MyMessage(_MailOrigine, m_Messages.Connexion_Valnenia)
            Dim Transfert As New MyMessage()
            Transfert.Objet = "TR : " & Origine.Objet
            Transfert.Message = Origine.Message
            Transfert.TypeBody = Origine.TypeBody
            For Each Adresse As String In _Destinataires
                If Adresse.Trim <> "" Then Transfert.Ajouter_Destinataire(Adresse.Trim, MyMessage.tTypeDestinataire.A)
            Next
            If Transfert.Destinataire <> "" Then m_Messages.Envoyer(Transfert)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "TransfererMail_DepuisRegles", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Accuse de lecture et calendrier"
    ''' <summary>Sends the read receipt that the sender of a message asked for.</summary>
    Private Sub Envoyer_AccuseLecture(ByVal _Message As MyMessage)
        Try
            If String.IsNullOrEmpty(_Message.Expediteur_Mail) Then Exit Sub
            Dim Accuse As New MyMessage()
            Accuse.Objet = "Lu : " & _Message.Objet
            Accuse.Message = "Votre message" & vbCrLf & vbCrLf & "  À : " & m_Messages.Connexion_Valnenia.Utilisateur.Mail & vbCrLf & "  Objet : " & _Message.Objet & vbCrLf & "  Date : " & _Message.DateReception.ToString & vbCrLf & vbCrLf & "a été lu le " & Now.ToString & "."
            Accuse.Ajouter_Destinataire(_Message.Expediteur_Mail, MyMessage.tTypeDestinataire.A)
            m_Messages.Envoyer(Accuse)
            _Message.AccuseLecture = False
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Envoyer_AccuseLecture", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Answers a meeting invitation (accept, tentative, decline, propose a time): keeps the answer in
    ''' the invitation, sends the organizer the iCalendar reply (or opens it to be edited first, or
    ''' sends none) and has the host place an accepted meeting in its calendar; asks the host to show
    ''' its calendar or to delete a cancelled meeting.
    ''' </summary>
    Private Sub Message_Action_Calendrier(ByVal _Message As MyMessage, ByVal _Action As Defaut.tAction_Calendrier, ByVal _ModeReponse As frm_CalendrierRepondre.tReponse) Handles Apercu_Message.Action_Calendrier
        Try
            If _Message Is Nothing Then Exit Sub
            Dim Etat As MyMessage.tEtatMessage
            Dim Prefixe As String
            Select Case _Action
                Case Defaut.tAction_Calendrier.Accepter
                    Etat = MyMessage.tEtatMessage.Calendrier_Accepte : Prefixe = "Accepté : "
                Case Defaut.tAction_Calendrier.AccepterProvisoire
                    Etat = MyMessage.tEtatMessage.Calendrier_AccepteProvisoire : Prefixe = "Provisoire : "
                Case Defaut.tAction_Calendrier.Refuser
                    Etat = MyMessage.tEtatMessage.Calendrier_Refuse : Prefixe = "Refusé : "
                Case Defaut.tAction_Calendrier.Proposer
                    Etat = MyMessage.tEtatMessage.Calendrier_ProposerAutreDate : Prefixe = "Nouvel horaire proposé : "
                Case Defaut.tAction_Calendrier.Calendrier
                    If _Message.Calendrier IsNot Nothing AndAlso _Message.Calendrier.Events.Count > 0 Then RaiseEvent AfficherCalendrier(_Message.Calendrier.Events(0).Start.Local)
                    Exit Sub
                Case Else
                    If _Message.IdCalendrier > 0 Then RaiseEvent SupprimerCalendrier(_Message.IdCalendrier)
                    ' Shown again, the preview looks the meeting up by its UID: without the host's link, no deletion is offered.
                    _Message.IdCalendrier = 0
                    _Message.Enregistrer()
                    Apercu_Message.AfficherMessage(CObj(_Message))
                    Exit Sub
            End Select

            If _Message.Calendrier Is Nothing OrElse _Message.Calendrier.Events.Count = 0 Then Exit Sub
            Dim Invitation As DDay.iCal.iCalendar = _Message.Calendrier
            Dim CalendrierReponse As DDay.iCal.iCalendar = Invitation
            If _Action = Defaut.tAction_Calendrier.Proposer AndAlso Invitation.Events.Count > 1 Then
                ' The preview appended the proposed times as the last event: the reply carries them
                ' in the meeting's first event, which Creer_Mail reads.
                Dim Proposition As DDay.iCal.Event = Invitation.Events.Last
                Invitation.Events.Remove(Proposition)
                Dim Origine As DDay.iCal.Event = Invitation.Events(0)
                Dim Propose As New DDay.iCal.Event With {.UID = Origine.UID, .Start = Proposition.Start, .End = Proposition.End, .Location = Origine.Location, .IsAllDay = Origine.IsAllDay, .Priority = Origine.Priority, .Sequence = Origine.Sequence, .Created = Origine.Created}
                Propose.Attendees.AddRange(Origine.Attendees)
                CalendrierReponse = New DDay.iCal.iCalendar
                CalendrierReponse.Events.Add(Propose)
            End If

            ' The answer is kept in the invitation (the attendees' PARTSTAT), so that its answer bar
            ' is no longer shown.
            For Each Participant As DDay.iCal.Attendee In Invitation.Events(0).Attendees
                Participant.ParticipationStatus = If(_Action = Defaut.tAction_Calendrier.Accepter, "ACCEPTED", If(_Action = Defaut.tAction_Calendrier.Refuser, "DECLINED", "TENTATIVE"))
            Next
            _Message.CalendrierRecu = New DDay.iCal.Serialization.iCalendar.iCalendarSerializer(Invitation).SerializeToString()
            _Message.Enregistrer()

            If _ModeReponse <> frm_CalendrierRepondre.tReponse.NePasEnvoyer Then
                Dim Reponse As New MyMessage()
                Reponse.Objet = Prefixe & _Message.Objet
                Reponse.Message = ""
                Reponse.Ajouter_Destinataire(_Message.Expediteur_Mail, MyMessage.tTypeDestinataire.A)
                Reponse.Definir_Calendrier(CalendrierReponse)
                Reponse.MessageLu = Etat
                Reponse.ReponseCalendrierModifie = (_ModeReponse = frm_CalendrierRepondre.tReponse.Modifier)
                ' "Modifier avant envoi": the reply opens in a message window, for the comment, and is sent from there.
                If Reponse.ReponseCalendrierModifie Then m_Messages.Afficher(Reponse) Else m_Messages.Envoyer(Reponse)
            End If

            ' An accepted meeting is placed in the calendar by the host (which records it with CreerCalendrier).
            If _Action = Defaut.tAction_Calendrier.Accepter OrElse _Action = Defaut.tAction_Calendrier.AccepterProvisoire Then RaiseEvent Creer_Nouveau_RDV(_Message)
            ' A declined meeting goes to "Éléments supprimés", as the answer dialog says.
            If _Action = Defaut.tAction_Calendrier.Refuser Then _Message.Deplacer(Defaut.tClassementStandard.ElementSupprimes)
            Rafraichir_Donnees(True)
            Apercu_Message.AfficherMessage(CObj(_Message))
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Message_Action_Calendrier", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
End Namespace
