' A DevExpress user control that lists mail messages from a database mapped through XPO.
' Initialiser binds the affair and contact lookup tables, connects the control's unit of work to a
' data layer built from the user's connection string, and picks a persisted message class from the
' user's mail type: POP, IMAP or Exchange. The chosen _Selection_Mode is shared state that
' MessagesEnSelection reads later to decide which selection collection to wrap. Messages must be
' assigned before Initialiser runs, because Initialiser reads everything through m_Messages. The
' GetMessage overloads query the same unit of work.
Imports Microsoft.Exchange.WebServices.Data
Imports DevExpress.XtraEditors

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Stays True from construction until the Load event clears it, so it marks the period before
    ''' the control is first shown.
    ''' </summary>
    Private m_bln_ChargementEnCours As Boolean = True
    ''' <summary>
    ''' Preview layout, which defaults to the right-hand position.
    ''' </summary>
    Private Disposition As tModeDispositionApercu = tModeDispositionApercu.Droite

#Region "Variables"
    ''' <summary>
    ''' Message forms currently open. MessagesOuvert returns this same list, so callers that add or
    ''' remove forms change this field directly.
    ''' </summary>
    Private m_tbl_Form_Message As List(Of frm_Message) = New List(Of frm_Message)
    Private m_ThreadEnvoiMessage_EnCours As Boolean = False
    Private m_ThreadActualiserMessage_EnCours As Boolean = False

#End Region


#Region "Declaration des delegués"
    Private m_bln_RechargerApercu As Boolean = True
    Private m_bln_Arreter_EnvoyerRecevoir As Boolean = False

#End Region

    ''' <summary>
    ''' Set True while Initialiser rebinds the grid's data source, and set back to False once the
    ''' grid is bound.
    ''' </summary>
    Private bln_RafraichirDonnees As Boolean = False

#Region "Declaration des evennements"

#Region "Evennements"

    Private WithEvents _SelectionDossier As ChangementDeDossier

#End Region

#Region "Evennement Delegate"


#End Region

#End Region

#Region "Propriétes"


    Public Property ListEmailMessage As List(Of Microsoft.Exchange.WebServices.Data.EmailMessage)


    Public Property Messages As MesMessages
        Get
            Return m_Messages

        End Get
        Set(value As MesMessages)
            m_Messages = value
            ' Also passes the value to the preview control, so the list and the preview work on
            ' the same MesMessages object.
            Apercu_Message.Messages = value

        End Set
    End Property


    Private WriteOnly Property Contacts As dst_Contact.CONTACTDataTable
        Set(value As dst_Contact.CONTACTDataTable)
            _CONTACT_DataTable = value
            ' Binds the grid's contact lookup editor to this table, so contact id cells can be
            ' shown through it.
            Repository_IdContact.DataSource = _CONTACT_DataTable
        End Set
    End Property

    Private WriteOnly Property Affaires As dst_Affaire.AFFAIREDataTable
        Set(value As dst_Affaire.AFFAIREDataTable)
            _AFFAIRE_DataTable = value
            ' Binds the grid's affair lookup editor in the same way for affair ids.
            Repository_IdAffaire.DataSource = _AFFAIRE_DataTable
        End Set
    End Property
#End Region


    Public ReadOnly Property MyUnitOfWork As DevExpress.Xpo.UnitOfWork

        Get
            Return UnitOfWork_Message
        End Get

    End Property
    Public ReadOnly Property MessagesOuvert As List(Of frm_Message)
        Get
            Return m_tbl_Form_Message
        End Get
    End Property


    ''' <summary>
    ''' Builds a new list on each read from whichever selection collection matches _Selection_Mode.
    ''' IMAP and Exchange items are wrapped in new MyMessage objects, while internal items are added
    ''' as they are. Any other mode value gives an empty list.
    ''' </summary>
    Public ReadOnly Property MessagesEnSelection As List(Of MyMessage)
        Get
            Dim _Liste As New List(Of MyMessage)
            Select Case _Selection_Mode
                Case tModeSelection.Imap
                    For Each _Item In _Selection_Messages_Imap
                        _Liste.Add(New MyMessage(_Item))
                    Next
                Case tModeSelection.Interne
                    For Each _Item In _Selection_Messages
                        _Liste.Add(_Item)
                    Next
                Case tModeSelection.Exchange
                    For Each _Item In _Selection_Messages_Exchange
                        _Liste.Add(New MyMessage(_Item))
                    Next
            End Select

            Return _Liste
        End Get
    End Property

#Region "Propriétes Booleans"
    Friend ReadOnly Property SelectionEnCours As Boolean
        Get
            ' With no folder change object yet, no selection can be running.
            If _SelectionDossier IsNot Nothing Then
                Return _SelectionDossier.EnCours
            Else
                Return False
            End If
        End Get
    End Property


#End Region

    Private Sub Liste_Message_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_bln_ChargementEnCours = False
    End Sub

    Public Sub New()
        InitializeComponent()
        g_Liste_Message = Me
        ' Wires the delegates to this instance's handlers, so the data-change, refresh and
        ' draft-deletion callbacks reach this control.
        _SelectionDesMails = New SelectionDesMails(AddressOf _SelectionDossier_DataChanged)
        _RafraichirDonnees = New RafraichirDonnees(AddressOf Rafraichir_Donnees)
        _Brouillon_Supprimer = New Brouillon_Supprimer(AddressOf BrouillonSupprime)
        GridView_ClassementDossier.OptionsView.WaitAnimationOptions = WaitAnimationOptions.Panel
        AdvBandedView_Messages.OptionsView.WaitAnimationOptions = WaitAnimationOptions.Panel
    End Sub

    Private Sub RafraichirEtat(ByVal _Texte As String, ByVal _Valeur As Integer, ByVal _Mode As Defaut.tModeRafraichirEtatMessage, ByVal _Contenu As String)
        RaiseEvent RafraichirAvancementMessage(_Texte, _Valeur, _Mode, _Contenu)
    End Sub

    Public Sub Initialiser()
        Try
            Affaires = m_Messages.Affaires_Valnenia
            Contacts = m_Messages.Contacts_Valnenia

            bln_RafraichirDonnees = True
            Dim _XpoInfo As DevExpress.Xpo.Metadata.XPClassInfo = Nothing
            ' Replaces the process-wide default XPO data layer on every call. DatabaseAndSchema
            ' lets XPO create the database and its tables when they are missing.
            DevExpress.Xpo.XpoDefault.DataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(m_Messages.Connexion_Valnenia.str_Messages_Chaine_Connexion, DevExpress.Xpo.DB.AutoCreateOption.DatabaseAndSchema)
            ' A unit of work that is still connected is disconnected first, so Connect can attach
            ' it to the new data layer.
            If UnitOfWork_Message IsNot Nothing Then
                If UnitOfWork_Message.IsConnected Then
                    UnitOfWork_Message.Disconnect()
                End If
            End If
            UnitOfWork_Message.Connect(DevExpress.Xpo.XpoDefault.DataLayer)
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    ' POP messages use the base MyMessage class, with no fixed filter, so every
                    ' stored row of that class is listed.
                    _Selection_Mode = tModeSelection.Interne
                    _XpoInfo = UnitOfWork_Message.GetClassInfo(GetType(MyMessage))
                    XpServerCollectionSource_Messages = New DevExpress.Xpo.XPServerCollectionSource(UnitOfWork_Message, _XpoInfo)
                Case cls_Utilisateur.TtypeMail.Imap
                    _Selection_Mode = tModeSelection.Imap
                    _XpoInfo = UnitOfWork_Message.GetClassInfo(GetType(MyMessage_Imap))
                    XpServerCollectionSource_Messages = New DevExpress.Xpo.XPServerCollectionSource(UnitOfWork_Message, _XpoInfo)
                    ' The two ? placeholders are filled in order, first with the login and then
                    ' with the mail address. The result is that only INBOX rows of the current
                    ' user and account are shown, whatever filter the grid adds on top.
                    XpServerCollectionSource_Messages.FixedFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("Classement = 'INBOX' AND LoginA LIKE ? AND (Compte LIKE ?)", m_Messages.Connexion_Valnenia.Utilisateur.Login, m_Messages.Connexion_Valnenia.Utilisateur.Mail)

                Case cls_Utilisateur.TtypeMail.Exchange
                    _Selection_Mode = tModeSelection.Exchange
                    _XpoInfo = UnitOfWork_Message.GetClassInfo(GetType(MyMessage_Exchange))
                    XpServerCollectionSource_Messages = New DevExpress.Xpo.XPServerCollectionSource(UnitOfWork_Message, _XpoInfo)
                    ' Exchange uses the same INBOX, login and account restriction as IMAP, but on
                    ' the MyMessage_Exchange class.
                    XpServerCollectionSource_Messages.FixedFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("Classement = 'INBOX' AND LoginA LIKE ? AND (Compte LIKE ?)", m_Messages.Connexion_Valnenia.Utilisateur.Login, m_Messages.Connexion_Valnenia.Utilisateur.Mail)
            End Select

            gridControl_Message.DataSource = XpServerCollectionSource_Messages
            bln_RafraichirDonnees = False

        Catch ex As Exception
            ' Any failure during setup is reported in a message box rather than thrown.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "InitialiserConnexion", MessageBoxIcon.Hand)
        End Try
    End Sub

    Public Function GetMessage(ByVal _IdMessage As Integer) As MyMessage

        Try
            ' FirstOrDefault returns Nothing when no row has this Id. Any other query failure is
            ' reported through MessageErreur and then also returns Nothing.
            Return (From _Ligne In New DevExpress.Xpo.XPQuery(Of MyMessage)(UnitOfWork_Message) Where _Ligne.Id = _IdMessage).FirstOrDefault
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "GetMessage", MessageBoxIcon.Hand)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Looks up an IMAP message by its MessageID string rather than by its numeric Id. It returns
    ''' Nothing when no row matches or when the query fails.
    ''' </summary>
    Public Function GetMessage(ByVal _MessageId As String) As MyMessage_Imap

        Try
            Return (From _Ligne In New DevExpress.Xpo.XPQuery(Of MyMessage_Imap)(UnitOfWork_Message) Where _Ligne.MessageID = _MessageId).FirstOrDefault
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "GetMessage", MessageBoxIcon.Hand)
            Return Nothing
        End Try
    End Function

End Class
End Namespace
