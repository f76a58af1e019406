Imports System.IO

''' <summary>
''' The message window: a new message, a reply, a transfer, or an open message. Sending stores the
''' message for each recipient who is a user (an internal message in his inbox) and hands the
''' others to MesMessages.Envoyer (SMTP and the sent copy); a distribution list counts as its members.
''' The address fields are ChampAdresseDestinataire (suggestions, lists, the picker).
''' </summary>
Public Class frm_Message

#Region "Constantes"
    ''' <summary>
    ''' Caption of every error and information box this window shows.
    ''' </summary>
    Private Const MSG_TITLE As String = "Message"
#End Region

#Region "Enum"
    ''' <summary>
    ''' How the window was opened. Nouveau starts empty or with an address. AfficherMessage edits an
    ''' existing message held in m_Message, which is how a draft reopens. Ouvrir shows m_Origine
    ''' read-only. Repondre and Transferer quote m_Origine under a new body.
    ''' </summary>
    Public Enum tModeOuverture As Integer
        Nouveau = 0
        Ouvrir = 1
        AfficherMessage = 2
        Repondre = 3
        Transferer = 4
    End Enum

    ''' <summary>
    ''' Passed with RepondreTransferer by the three buttons that only the read-only (Ouvrir) window
    ''' shows.
    ''' </summary>
    Public Enum tModeRepondreTransfert As Integer
        Repondre = 0
        RepondreTous = 1
        Transfert = 2
    End Enum
#End Region

#Region "Evenements"
    Public Event MessageClosed(ByVal _Fenetre As frm_Message)
    ''' <summary>
    ''' The Boolean is True when nothing went out by SMTP: either every recipient was a user or
    ''' UniquementInterne was set.
    ''' </summary>
    Public Event MessageEnvoye(ByVal _Fenetre As frm_Message, ByVal _UniquementInterne As Boolean)
    Public Event Ajouter_Message_Journal(ByVal _Fenetre As frm_Message)
    ''' <summary>
    ''' Raised by Envoyer only when the message sent was a draft (m_Message.Brouillon).
    ''' </summary>
    Public Event BrouillonSupprime(ByVal _Fenetre As frm_Message)
    Public Event MessageUpdated(ByVal _Fenetre As frm_Message)
    Public Event MessageDeleted(ByVal _Fenetre As frm_Message)
    Public Event ReproduireMiseEnForme()
    Public Event RepondreTransferer(ByVal _Message As MyMessage, ByVal _Mode As tModeRepondreTransfert)
    Public Event MessageDeplace(ByVal _Fiche As frm_Message, ByVal _Dossier As DevExpress.XtraTreeList.Nodes.TreeListNode)
    Public Event AvancementEnvoiMessage(ByVal sender As Object, ByVal args As Chilkat.PercentDoneEventArgs)
    Public Event RafraichirAvancementMessage(ByVal _Texte As String, ByVal _Contenu As String)
    Public Event BrouillonAdded(ByVal _Mail As Chilkat.Email, ByVal _MessageId As String, ByVal _Uid As Integer, ByVal _Fiche As frm_Message)
    Public Event BrouillonUpdated(ByVal _Mail As Chilkat.Email, ByVal _MessageId_Origine As String, ByVal _Uid As Integer, ByVal _Uid_Origine As Integer, ByVal _Fiche As frm_Message)
    Public Event BrouillonAdded_Exchange(ByVal _Mail As Microsoft.Exchange.WebServices.Data.EmailMessage, ByVal _MessageId As String, ByVal _Uid As Integer, ByVal _Fiche As frm_Message)
    Public Event BrouillonUpdated_Exchange(ByVal _Mail As Microsoft.Exchange.WebServices.Data.EmailMessage, ByVal _MessageId_Origine As String, ByVal _Uid As Integer, ByVal _Uid_Origine As Integer, ByVal _Fiche As frm_Message)
    Public Event NouveauMessage(ByVal _Adresse As String)
    Public Event Action_Calendrier(ByVal _Fiche As frm_Message, ByVal _Action As Defaut.tAction_Calendrier, ByVal _ModeReponse As frm_CalendrierRepondre.tReponse)
    ''' <summary>
    ''' Raised with True just before MesMessages.Envoyer and with False just after it. An exception
    ''' from Envoyer skips the False raise and goes to the error box.
    ''' </summary>
    Public Event ThreadEnvoyer(ByVal _Debut As Boolean)
#End Region

#Region "Declaration"
    ''' <summary>
    ''' Set only by the constructors and read by Load, MarquerOrigine and Fermer.
    ''' </summary>
    Private m_Mode As tModeOuverture = tModeOuverture.Nouveau
    ''' <summary>
    ''' Holds a message only in AfficherMessage mode. Composer then fills that same object instead
    ''' of a new one.
    ''' </summary>
    Private m_Message As MyMessage
    ''' <summary>
    ''' The message answered, transferred or opened read-only. It is Nothing for a new message.
    ''' </summary>
    Private m_Origine As MyMessage
    ''' <summary>
    ''' The mailbox that sends by SMTP. Envoyer falls back to g_Liste_Message.Messages when it is
    ''' Nothing.
    ''' </summary>
    Private m_Messages As MesMessages
    ''' <summary>
    ''' Never Nothing (the constructor maps Nothing to ""). Load splits it on ";" and "," into the
    ''' To field.
    ''' </summary>
    Private m_AdresseInitiale As String = ""
    ''' <summary>
    ''' Full paths of the files to attach. AjouterPiecesJointes and ReprendrePiecesJointes fill it,
    ''' and Composer turns each path into a PiecesJointe only for a new message.
    ''' </summary>
    Private m_PJ As New List(Of String)
    ''' <summary>
    ''' Set once a send completes, so that Fermer does not also store the sent message as a draft.
    ''' </summary>
    Private m_Envoye As Boolean
#End Region

#Region "Proprietes"
    ''' <summary>True once the window is built; the callers show it only then.</summary>
    Public Property NewReussi As Boolean
    ''' <summary>
    ''' Stays DBNull for a new message, a reply or a transfer. The constructor sets it for an opened
    ''' message or a draft.
    ''' </summary>
    Public Property MessageId As Object = DBNull.Value
    Public Property Dossier As String = ""
    Public Property Contacts_Valnenia As dst_Contact.CONTACTDataTable
    Public Property Affaires_Valnenia As dst_Affaire.AFFAIREDataTable
    Public Property Connnexion_SQL As Defaut.tConnexion
    Public Property ConnexionIMAP As Chilkat.Imap
    Public Property ConnexionEXCHANGE As Microsoft.Exchange.WebServices.Data.ExchangeService
    Public Property Options As Defaut.tOptions
    Public Property Arbre_Dossiers As Arbre_Dossier
    Public Property Users As List(Of cls_Utilisateur)
    ''' <summary>
    ''' -1 means no contact. Composer and EnvoyerInterne copy it only when it is 0 or more, and
    ''' IdAffaire follows the same rule.
    ''' </summary>
    Public Property IdContact As Integer = -1
    Public Property IdAffaire As Integer = -1
    ''' <summary>
    ''' Passed to the three address fields and to the picker. In Envoyer, outside addresses are
    ''' still collected but are not handed to SMTP.
    ''' </summary>
    Public Property UniquementInterne As Boolean
    ''' <summary>
    ''' Oui forces the Cc field visible and Non forces it hidden, overriding both the options and
    ''' any recipient present. Defaut leaves the choice to those two.
    ''' </summary>
    Public Property ForcerAfficherCc As Defaut.tValeur_Afficher = Defaut.tValeur_Afficher.Defaut
    Public Property ForcerAfficherCci As Defaut.tValeur_Afficher = Defaut.tValeur_Afficher.Defaut
    ''' <summary>The addresses sent outside (to no user), known after sending.</summary>
    Public _ListeExterne As New List(Of String)
    ''' <summary>The message as sent, Nothing before.</summary>
    Public Property NouveauMessageEnvoye As MyMessage

    ''' <summary>The importance, read and delivery receipts and flag of the message written.</summary>
    Public Property Importance As Integer = cls_Utilisateur.tImportanceMail.Normal
    Public Property AccuseLecture As Boolean
    Public Property AccuseReception As Boolean
    Public Property Flag As Boolean

    ''' <summary>The reply also goes to the original recipients (Cc).</summary>
    Public Property RepondreATous As Boolean

    ''' <summary>The message shown (an open message) or being written.</summary>
    Public ReadOnly Property Message As MyMessage
        Get
            ' In AfficherMessage this is the message being edited. In every other mode it is
            ' m_Origine, so in a reply it is the message answered, and in Nouveau it is Nothing.
            Return If(m_Message, m_Origine)
        End Get
    End Property
#End Region

#Region "Constructeurs"
    Public Sub New()
        ' A new message with no recipient: Adresses("") yields an empty list.
        Me.New("")
    End Sub

    Public Sub New(ByVal _Adresse As String)
        InitializeComponent()
        ' Nothing becomes "", so Load can split it without a null check.
        m_AdresseInitiale = If(_Adresse, "")
        m_Mode = tModeOuverture.Nouveau
        NewReussi = True
    End Sub

    ''' <summary>
    ''' _Message is the message to edit (AfficherMessage), or the one to answer, transfer or show
    ''' (the other modes).
    ''' </summary>
    Public Sub New(ByVal _Mode As tModeOuverture, ByVal _Message As MyMessage, ByVal _Messages As MesMessages)
        InitializeComponent()
        ' A draft opened goes on being written; the list knows its window by the draft's id.
        If _Mode = tModeOuverture.Ouvrir AndAlso _Message IsNot Nothing AndAlso _Message.Brouillon Then
            ' A draft asked for read-only is switched to editing, so it lands in m_Message below
            ' and Composer reuses the draft object.
            _Mode = tModeOuverture.AfficherMessage
            MessageId = _Message.MessageId
        End If
        ' Stored only after the draft switch above, so every later step sees the corrected mode.
        m_Mode = _Mode
        m_Messages = _Messages
        ' Only AfficherMessage keeps the message as m_Message. This choice decides what the
        ' Message property returns.
        If _Mode = tModeOuverture.AfficherMessage Then
            m_Message = _Message
        Else
            m_Origine = _Message
        End If
        ' An open message's window is known by the message's id (the list finds it again by it).
        If _Mode = tModeOuverture.Ouvrir AndAlso _Message IsNot Nothing Then MessageId = _Message.MessageId
        NewReussi = True
    End Sub
#End Region

#Region "Affichage"
    Private Sub frm_Message_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Connnexion_SQL and Options must be set before the window loads. A missing one raises
        ' here and is shown by the error box, and the window still opens.
        Try
            If Connnexion_SQL.Utilisateur IsNot Nothing Then
                ' The user's names are joined and trimmed, so an empty Prenom and a Nom "Dupont"
                ' give "Dupont <mail>".
                txt_De.Text = (Connnexion_SQL.Utilisateur.Prenom & " " & Connnexion_SQL.Utilisateur.Nom).Trim & " <" & Connnexion_SQL.Utilisateur.Mail & ">"
            End If
            ' The three fields get the users, the connection and the internal-only flag before any
            ' recipient is added to them below.
            For Each Champ As ChampAdresseDestinataire In {txt_A, txt_Cc, txt_Cci}
                Champ.Users = If(Users, New List(Of cls_Utilisateur))
                Champ.Connexion_SQL = Connnexion_SQL
                Champ.UniquementInterne = UniquementInterne
            Next
            Select Case m_Mode
                Case tModeOuverture.Nouveau
                    txt_A.AjouterDestinataires(Adresses(m_AdresseInitiale))
                Case tModeOuverture.AfficherMessage
                    ' A reopened draft gets back its To, Cc and Cci lists and its subject. Its
                    ' body is shown as text through TexteDuMessage.
                    txt_A.AjouterDestinataires(Adresses(m_Message.Destinataire))
                    txt_Cc.AjouterDestinataires(Adresses(m_Message.DestinataireCc))
                    txt_Cci.AjouterDestinataires(Adresses(m_Message.DestinataireCci))
                    txt_Objet.Text = m_Message.Objet
                    txt_Message.Text = TexteDuMessage(m_Message)
                Case tModeOuverture.Repondre
                    txt_A.AjouterDestinataires(Adresses(m_Origine.Expediteur_Mail))
                    ' Reply-all puts the original To and Cc into Cc. JoindreAdresses drops blank
                    ' lists, so To "a@x" with an empty Cc gives just "a@x".
                    If RepondreATous Then txt_Cc.AjouterDestinataires(Adresses(JoindreAdresses(m_Origine.Destinataire, m_Origine.DestinataireCc)))
                    ' The prefix is added every time, so answering "RE : Devis" gives "RE : RE :
                    ' Devis".
                    txt_Objet.Text = "RE : " & m_Origine.Objet
                    txt_Message.Text = vbLf & vbLf & Citation(m_Origine)
                Case tModeOuverture.Transferer
                    txt_Objet.Text = "TR : " & m_Origine.Objet
                    txt_Message.Text = vbLf & vbLf & Citation(m_Origine)
                    ' A transfer keeps no recipient but copies the original's attachments into
                    ' m_PJ, so they are sent again.
                    ReprendrePiecesJointes(m_Origine)
                Case tModeOuverture.Ouvrir
                    txt_De.Text = m_Origine.Expediteur
                    txt_A.AjouterDestinataires(Adresses(m_Origine.Destinataire))
                    txt_Cc.AjouterDestinataires(Adresses(m_Origine.DestinataireCc))
                    txt_Cci.AjouterDestinataires(Adresses(m_Origine.DestinataireCci))
                    txt_Objet.Text = m_Origine.Objet
                    txt_Message.Text = TexteDuMessage(m_Origine)
                    ' The attachments are only listed by name and are not added to m_PJ, so
                    ' nothing here will be re-sent.
                    If m_Origine.PossedePJ Then lst_PJ.Items.AddRange(m_Origine.Recuperer_PJ.Select(Function(PJ) PJ.NomComplet).ToArray)
                    For Each c As Control In New Control() {txt_A, txt_Cc, txt_Cci}
                        c.Enabled = False
                    Next
                    txt_Objet.ReadOnly = True
                    txt_Message.ReadOnly = True
            End Select
            ' Only messages being written get the header and signature; a reopened draft already
            ' has them. With header "H", signature "S" and body LF LF quote, the result is "H" LF
            ' LF LF "S" LF LF quote.
            If m_Mode = tModeOuverture.Nouveau OrElse m_Mode = tModeOuverture.Repondre OrElse m_Mode = tModeOuverture.Transferer Then txt_Message.Text = AvecEnteteEtSignature(txt_Message.Text)
            ' Ouvrir is the only read-only mode. It swaps the editing buttons for reply, transfer,
            ' delete and print.
            Dim Lecture As Boolean = (m_Mode = tModeOuverture.Ouvrir)
            btn_Envoyer.Visible = Not Lecture
            btn_Enregistrer.Visible = Not Lecture
            btn_Joindre.Visible = Not Lecture
            btn_Repondre.Visible = Lecture
            btn_RepondreTous.Visible = Lecture
            btn_Transferer.Visible = Lecture
            btn_Supprimer.Visible = Lecture
            btn_Imprimer.Visible = Lecture
            ' A field is shown when the options ask for it or it already has recipients (as after
            ' reply-all), unless the force setting below says Non.
            Dim AfficherCc As Boolean = Options.Message.AfficherChampsCc OrElse txt_Cc.PossedeDestinataire OrElse ForcerAfficherCc = Defaut.tValeur_Afficher.Oui
            Dim AfficherCci As Boolean = Options.Message.AfficherChampsCci OrElse txt_Cci.PossedeDestinataire OrElse ForcerAfficherCci = Defaut.tValeur_Afficher.Oui
            If ForcerAfficherCc = Defaut.tValeur_Afficher.Non Then AfficherCc = False
            If ForcerAfficherCci = Defaut.tValeur_Afficher.Non Then AfficherCci = False
            lbl_Cc.Visible = AfficherCc : txt_Cc.Visible = AfficherCc
            lbl_Cci.Visible = AfficherCci : txt_Cci.Visible = AfficherCci
            ' Lists every file in m_PJ, including those added by AjouterPiecesJointes before the
            ' window had a handle.
            For Each PJ As String In m_PJ
                lst_PJ.Items.Add(Path.GetFileName(PJ))
            Next
            ' An empty subject titles the window "Nouveau message".
            Me.Text = If(txt_Objet.Text = "", "Nouveau message", txt_Objet.Text)
            RafraichirBoutonReproduireMeF()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "frm_Message_Load", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The text of a message: HTML shows as its text, RTF as its text.</summary>
    Private Shared Function TexteDuMessage(_Message As MyMessage) As String
        ' The checks run in order: RTF first by its "{\rtf" start, then HTML by any "<html",
        ' "<body" or "<br" (case ignored), else the text is returned as it is.
        Dim Contenu As String = If(_Message.Message, "")
        If Contenu.TrimStart.StartsWith("{\rtf") Then
            Using r As New RichTextBox
                r.Rtf = Contenu
                Return r.Text
            End Using
        End If
        ' A single marker is enough, so "Bonjour<br>merci" goes through the rich edit control and
        ' comes back as plain text.
        If Contenu.IndexOf("<html", StringComparison.OrdinalIgnoreCase) >= 0 OrElse Contenu.IndexOf("<body", StringComparison.OrdinalIgnoreCase) >= 0 OrElse Contenu.IndexOf("<br", StringComparison.OrdinalIgnoreCase) >= 0 Then
            Using r As New DevExpress.XtraRichEdit.RichEditControl
                r.HtmlText = Contenu
                Return r.Text
            End Using
        End If
        Return Contenu
    End Function

    Private Shared Function Citation(_Message As MyMessage) As String
        ' The quote block's date uses DateReception's default ToString, so its format follows the
        ' current culture.
        Return "----- Message d'origine -----" & vbLf &
               "De : " & _Message.Expediteur & vbLf &
               "Date : " & _Message.DateReception.ToString & vbLf &
               "À : " & _Message.Destinataire & vbLf &
               "Objet : " & _Message.Objet & vbLf & vbLf &
               TexteDuMessage(_Message)
    End Function

    Private Shared Function JoindreAdresses(ParamArray _Listes As String()) As String
        ' Blank or empty lists are skipped, so ("a@x", "", "b@y") gives "a@x;b@y" with no empty
        ' entry.
        Return String.Join(";", _Listes.Where(Function(l) Not String.IsNullOrWhiteSpace(l)))
    End Function

    ''' <summary>The addresses of a field, split on ";" and ",".</summary>
    Private Shared Function Adresses(_Texte As String) As List(Of String)
        ' Both ";" and "," separate, parts are trimmed and empty ones dropped: " a@x ; ,b@y" gives
        ' a@x and b@y, and Nothing gives an empty list.
        Return (From a In If(_Texte, "").Split(";"c, ","c) Let t = a.Trim Where t <> "" Select t).ToList
    End Function

    ''' <summary>The recipients of an address field (the text still typed in it first taken), each distribution list replaced by its members.</summary>
    Private Function Adresses(_Champ As ChampAdresseDestinataire) As List(Of String)
        ' Valider first turns the text still typed in the field into a recipient row, so it is not
        ' lost.
        _Champ.Valider()
        Dim Resultat As New List(Of String)
        For Each Ligne As DataRow In _Champ.Destinataires.Rows
            ' Each list gets a fresh visited set, so an address reached through two lists appears
            ' twice here. Envoyer's Distinct removes the duplicate when it builds Tous.
            If CInt(Ligne("TypeDestinataire")) = ChampAdresseDestinataire.tTypeContact.Liste Then Resultat.AddRange(Membres(CStr(Ligne("Adresse")), New List(Of String))) Else Resultat.Add(CStr(Ligne("Adresse")))
        Next
        Return Resultat
    End Function

    ''' <summary>The members of the user's distribution list of that name: users by login, contacts by address, lists by their own members.</summary>
    Private Function Membres(_Liste As String, _Vues As List(Of String)) As List(Of String)
        Dim Resultat As New List(Of String)
        ' Names are compared lower-cased. If list A holds B and B holds A, the second visit to A
        ' returns nothing, so the recursion ends and each list's members come once.
        If _Vues.Contains(_Liste.ToLower) Then Return Resultat
        _Vues.Add(_Liste.ToLower)
        Using Listes As New dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable, Contenu As New dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSDataTable
            Using Adaptateur As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSIONTableAdapter With {.Connection = Connnexion_SQL.Connection}
                ' Only lists owned by the current user's login, matched by name. Every row found
                ' with that name is expanded by the loop below.
                Adaptateur.FillByLibelle(Listes, Connnexion_SQL.Utilisateur.Login, _Liste)
            End Using
            Using Adaptateur As New dst_ListeDiffusionTableAdapters.CONTACT_LISTE_DIFFUSION_CONTACTSTableAdapter With {.Connection = Connnexion_SQL.Connection}
                ' The whole contents table is loaded at each call, nested lists included, and then
                ' filtered in memory by list id.
                Adaptateur.Fill(Contenu)
            End Using
            For Each Liste As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONRow In Listes
                ' The typed Select returns member rows directly: for list 12 the filter is
                ' "IdListe = 12".
                For Each Membre As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSRow In Contenu.Select("IdListe = " & Liste.Id)
                    Select Case Membre.Type
                        Case frm_ListeDistribution.enu_TypeContactListe.Contact : Resultat.Add(Membre.Adresse)
                        ' A user member is added by Libelle, which Utilisateur then matches
                        ' against the users' logins.
                        Case frm_ListeDistribution.enu_TypeContactListe.Utilisateur : Resultat.Add(Membre.Libelle)
                        ' A nested list recurses with the same visited set, so cycles across
                        ' levels stop too.
                        Case frm_ListeDistribution.enu_TypeContactListe.Liste : Resultat.AddRange(Membres(Membre.Libelle, _Vues))
                    End Select
                Next
            Next
        End Using
        Return Resultat
    End Function

    ''' <summary>Enter or Tab in an address field takes the suggestion chosen in its list.</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As Keys) As Boolean
        ' Only the focused address field is asked. When ValiderSelection takes the key it is
        ' consumed; otherwise Enter and Tab act as usual, for instance Tab moving the focus.
        If keyData = Keys.Enter OrElse keyData = Keys.Tab Then
            For Each Champ As ChampAdresseDestinataire In {txt_A, txt_Cc, txt_Cci}
                If Champ.PossedeFocus AndAlso Champ.ValiderSelection Then Return True
            Next
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Public Sub RafraichirBoutonReproduireMeF()
        btn_ReproduireMiseEnForme.Checked = g_bln_ReproduireMiseEnForme
    End Sub

    Public Sub DefinirMessageCharge()
        ' In a reply or transfer this marks the original message, since Message returns m_Origine
        ' there.
        If Message IsNot Nothing Then Message.SetContenuCharge(True)
    End Sub

    Public Sub AjouterPiecesJointes(ByVal _PJ As List(Of String))
        ' The paths always go into m_PJ. The list box is filled here only once the window exists,
        ' because Load lists m_PJ itself.
        m_PJ.AddRange(_PJ)
        If IsHandleCreated Then
            For Each PJ As String In _PJ
                lst_PJ.Items.Add(Path.GetFileName(PJ))
            Next
        End If
    End Sub
#End Region

#Region "Envoi"
    ''' <summary>The message written in the window.</summary>
    Private Function Composer() As MyMessage
        Dim Nouveau As MyMessage = If(m_Message, New MyMessage())
        If m_Message Is Nothing Then
            For Each a As String In Adresses(txt_A)
                Nouveau.Ajouter_Destinataire(a, MyMessage.tTypeDestinataire.A)
            Next
            For Each a As String In Adresses(txt_Cc)
                Nouveau.Ajouter_Destinataire(a, MyMessage.tTypeDestinataire.Cc)
            Next
            For Each a As String In Adresses(txt_Cci)
                Nouveau.Ajouter_Destinataire(a, MyMessage.tTypeDestinataire.Cci)
            Next
            For Each PJ As String In m_PJ
                Nouveau.Ajouter_PJ(New PiecesJointe(PJ))
            Next
        End If
        Nouveau.Importance = Importance
        Nouveau.AccuseLecture = AccuseLecture
        Nouveau.AccuseReception = AccuseReception
        Nouveau.Objet = txt_Objet.Text
        Nouveau.Message = txt_Message.Text
        ' The body is always stored as plain text, since the editor gives plain text.
        Nouveau.TypeBody = MyMessage.tTypeTexte.Texte
        Nouveau.DateReception = Now
        If IdContact >= 0 Then Nouveau.IdContact = IdContact
        If IdAffaire >= 0 Then Nouveau.IdAffaire = IdAffaire
        Return Nouveau
    End Function

    ''' <summary>The user whose login or address is this one, Nothing for an outside address.</summary>
    Private Function Utilisateur(_Adresse As String) As cls_Utilisateur
        ' Without a user list, every address counts as outside.
        If Users Is Nothing Then Return Nothing
        ' Matches a login or a non-empty mail, case ignored, so "JDupont" finds the login
        ' "jdupont". A user with no mail is matched only by login.
        Return Users.FirstOrDefault(Function(u) String.Equals(u.Login, _Adresse, StringComparison.OrdinalIgnoreCase) OrElse (Not String.IsNullOrEmpty(u.Mail) AndAlso String.Equals(u.Mail, _Adresse, StringComparison.OrdinalIgnoreCase)))
    End Function

    ''' <summary>Stores the message in the inbox of a user (an internal message).</summary>
    Private Sub EnvoyerInterne(_Message As MyMessage, _Destinataire As cls_Utilisateur)
        ' Connnexion_SQL.Utilisateur must be set: its login and names fill the sender columns
        ' below.
        Dim Expediteur As cls_Utilisateur = Connnexion_SQL.Utilisateur
        Using Table As New dst_Messages.MESSAGEDataTable
            Dim Ligne As dst_Messages.MESSAGERow = Table.NewMESSAGERow
            Ligne.DateAjout = Now
            Ligne.MessageLu = MyMessage.tEtatMessage.MessageNonLu
            Ligne.Flag = 0
            Ligne.Objet = If(_Message.Objet, "")
            Ligne.Message = If(_Message.Message, "")
            Ligne.Importance = _Message.Importance
            Ligne.PieceJointe = _Message.PieceJointe
            Ligne.LoginA = _Destinataire.Login
            Ligne.LoginDe = Expediteur.Login
            Ligne.LoginDePlus = (Expediteur.Prenom & " " & Expediteur.Nom).Trim
            Ligne.Mail_De = If(Expediteur.Mail, "")
            Ligne.MessageInterne = True
            ' The internal copies are stored before Envoyer narrows the lists to outside
            ' addresses, so a user sees every original recipient.
            Ligne.ListeDestinataire = _Message.Destinataire
            Ligne.ListeDestinataireCc = _Message.DestinataireCc
            Ligne.IdClassement = Defaut.tClassementStandard.BoiteReception
            ' An empty account marks a message that belongs to no mail account.
            Ligne.Compte = ""
            Ligne.EstLu = False
            Ligne.TypeBody = MyMessage.tTypeTexte.Texte
            If IdAffaire >= 0 Then Ligne.IdAffaire = IdAffaire
            If IdContact >= 0 Then Ligne.IdContact = IdContact
            Table.AddMESSAGERow(Ligne)
            Using Adaptateur As New dst_MessagesTableAdapters.MESSAGETableAdapter
                Adaptateur.Connection = Connnexion_SQL.Messages_Connection
                Adaptateur.Update(Table)
            End Using
            ' Uses the id of the row just inserted. Each user's row gets its own compressed copy
            ' of every attachment.
            If _Message.PieceJointe Then EnregistrerPiecesJointes(Ligne.Id, _Message)
        End Using
    End Sub

    ''' <summary>
    ''' Sends the message: to each user as an internal message, to the other addresses through
    ''' MesMessages (unless UniquementInterne). The window closes once sent.
    ''' </summary>
    Public Sub Envoyer()
        Try
            Dim Nouveau As MyMessage = Composer()
            ' Duplicates across To, Cc and Cci are dropped with case ignored, so "A@x" in To and
            ' "a@x" in Cc count once.
            Dim Tous As List(Of String) = Adresses(txt_A).Concat(Adresses(txt_Cc)).Concat(Adresses(txt_Cci)).Distinct(StringComparer.OrdinalIgnoreCase).ToList
            ' With no recipient nothing is stored and the window stays open.
            If Tous.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Indiquez au moins un destinataire.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Cleared at each call, so a new attempt does not keep the outside addresses of the
            ' previous one.
            _ListeExterne.Clear()
            For Each a As String In Tous
                ' Users are stored before SMTP runs. If SMTP then fails, their messages are
                ' already stored, and sending again stores them once more.
                Dim Destinataire As cls_Utilisateur = Utilisateur(a)
                If Destinataire IsNot Nothing Then
                    EnvoyerInterne(Nouveau, Destinataire)
                Else
                    _ListeExterne.Add(a)
                End If
            Next
            Dim Envoi As MesMessages = If(m_Messages, If(g_Liste_Message IsNot Nothing, g_Liste_Message.Messages, Nothing))
            If _ListeExterne.Count > 0 AndAlso Not UniquementInterne Then
                If Envoi Is Nothing Then Throw New InvalidOperationException("Aucune messagerie n'est ouverte pour l'envoi.")
                ' SMTP carries the outside addresses only: the users have their internal message.
                Nouveau.ListeDestinataire = String.Join(";", Adresses(Nouveau.Destinataire).Intersect(_ListeExterne))
                ' With Cc "a@x;jdupont" where jdupont is a user, only "a@x" is left for SMTP.
                Nouveau.ListeDestinataireCc = String.Join(";", Adresses(Nouveau.DestinataireCc).Intersect(_ListeExterne))
                Nouveau.ListeDestinataireCci = String.Join(";", Adresses(Nouveau.DestinataireCci).Intersect(_ListeExterne))
                RaiseEvent ThreadEnvoyer(True)
                Envoi.Envoyer(Nouveau)
                RaiseEvent ThreadEnvoyer(False)
            ElseIf _ListeExterne.Count < Tous.Count Then
                EnregistrerCopieInterne(Nouveau, Envoi)
            End If
            ' Set only after every recipient was handled, so callers reading it see Nothing after
            ' a failed send.
            NouveauMessageEnvoye = Nouveau
            m_Envoye = True
            ' A draft once sent leaves "Brouillons": the list deletes it.
            If m_Message IsNot Nothing AndAlso m_Message.Brouillon Then RaiseEvent BrouillonSupprime(Me)
            ' A reply or transfer now marks its original as answered or transferred.
            MarquerOrigine()
            RaiseEvent MessageEnvoye(Me, _ListeExterne.Count = 0 OrElse UniquementInterne)
            RaiseEvent Ajouter_Message_Journal(Me)
            ' Under Mono a box of the send thread (SMTP refused) disables every window, and a disabled window does not close.
            Me.Enabled = True
            ' Closing raises MessageClosed through FormClosed.
            Me.Close()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Envoyer", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Closes the window; a written message not sent is kept as a draft when asked.</summary>
    Public Sub Fermer(ByVal Enregistrer As Boolean)
        ' A draft is stored only when asked, when nothing was sent, and when the window was not
        ' read-only.
        If Enregistrer AndAlso Not m_Envoye AndAlso m_Mode <> tModeOuverture.Ouvrir Then EnregistrerBrouillon()
        Me.Close()
    End Sub

    ''' <summary>Stores the message being written in the drafts folder of the user.</summary>
    Private Sub EnregistrerBrouillon()
        Try
            ' Each call inserts a new row from an empty table, so two clicks on Enregistrer store
            ' two drafts.
            Dim Brouillon As MyMessage = Composer()
            Using Table As New dst_Messages.MESSAGEDataTable
                Dim Ligne As dst_Messages.MESSAGERow = Table.NewMESSAGERow
                Ligne.DateAjout = Now
                Ligne.DateReception = Now
                ' Three markers agree that this is a draft: the state, the Brouillon flag and the
                ' drafts folder.
                Ligne.MessageLu = MyMessage.tEtatMessage.Brouillon
                Ligne.Flag = 0
                Ligne.Objet = If(Brouillon.Objet, "")
                Ligne.Message = If(Brouillon.Message, "")
                ' Sender and addressee are both the current user, so the draft sits in his own
                ' mailbox.
                Ligne.LoginA = Connnexion_SQL.Utilisateur.Login
                Ligne.LoginDe = Connnexion_SQL.Utilisateur.Login
                Ligne.Mail_De = If(Connnexion_SQL.Utilisateur.Mail, "")
                Ligne.ListeDestinataire = Brouillon.Destinataire
                Ligne.ListeDestinataireCc = Brouillon.DestinataireCc
                Ligne.ListeDestinataireCci = Brouillon.DestinataireCci
                Ligne.MessageInterne = False
                Ligne.Brouillon = True
                Ligne.IdClassement = Defaut.tClassementStandard.Brouillons
                Ligne.Compte = If(Connnexion_SQL.Utilisateur.Mail, "")
                Ligne.TypeBody = MyMessage.tTypeTexte.Texte
                Table.AddMESSAGERow(Ligne)
                Using Adaptateur As New dst_MessagesTableAdapters.MESSAGETableAdapter
                    Adaptateur.Connection = Connnexion_SQL.Messages_Connection
                    Adaptateur.Update(Table)
                End Using
            End Using
            ' Raised only after the insert succeeded; an error goes to the box instead.
            RaiseEvent MessageUpdated(Me)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "EnregistrerBrouillon", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Boutons"
    Private Sub btn_Envoyer_Click(sender As Object, e As EventArgs) Handles btn_Envoyer.Click
        Envoyer()
    End Sub

    Private Sub btn_Enregistrer_Click(sender As Object, e As EventArgs) Handles btn_Enregistrer.Click
        EnregistrerBrouillon()
    End Sub

    ''' <summary>A click on "À :", "Cc :" or "Cci :" opens the recipients' picker (frm_Selection_Mail) on the three fields.</summary>
    Private Sub Choisir_Destinataires(sender As Object, e As EventArgs) Handles lbl_A.Click, lbl_Cc.Click, lbl_Cci.Click
        ' The label's index (0 for À, 1 for Cc, 2 for Cci) becomes the picker's default field.
        Using Choix As New frm_Selection_Mail(CType(Array.IndexOf({lbl_A, lbl_Cc, lbl_Cci}, sender), frm_Selection_Mail.tDestinataireDefaut), UniquementInterne)
            Choix.Options = Options
            Choix.Connexion_SQL = Connnexion_SQL
            Choix.Users = Users
            Choix.Contacts_Valnenia = Contacts_Valnenia
            ' The three recipient tables go to the picker and come back only on OK. Cancel leaves
            ' the fields as they were.
            Choix.A = txt_A.Destinataires : Choix.Cc = txt_Cc.Destinataires : Choix.Cci = txt_Cci.Destinataires
            If Choix.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            txt_A.Destinataires = Choix.A : txt_Cc.Destinataires = Choix.Cc : txt_Cci.Destinataires = Choix.Cci
        End Using
    End Sub

    Private Sub btn_Joindre_Click(sender As Object, e As EventArgs) Handles btn_Joindre.Click
        Using Dialogue As New OpenFileDialog With {.Multiselect = True, .Title = "Joindre un fichier"}
            ' Several files can be picked; each path joins m_PJ through AjouterPiecesJointes.
            If Dialogue.ShowDialog(Me) = DialogResult.OK Then AjouterPiecesJointes(Dialogue.FileNames.ToList)
        End Using
    End Sub

    Private Sub btn_Repondre_Click(sender As Object, e As EventArgs) Handles btn_Repondre.Click
        ' In the read-only window Message is the message opened, which is the one answered.
        RaiseEvent RepondreTransferer(Message, tModeRepondreTransfert.Repondre)
    End Sub

    Private Sub btn_RepondreTous_Click(sender As Object, e As EventArgs) Handles btn_RepondreTous.Click
        RaiseEvent RepondreTransferer(Message, tModeRepondreTransfert.RepondreTous)
    End Sub

    Private Sub btn_Transferer_Click(sender As Object, e As EventArgs) Handles btn_Transferer.Click
        RaiseEvent RepondreTransferer(Message, tModeRepondreTransfert.Transfert)
    End Sub

    ''' <summary>The list deletes the message (after asking, to the deleted items or for good) and closes the window.</summary>
    Private Sub btn_Supprimer_Click(sender As Object, e As EventArgs) Handles btn_Supprimer.Click
        If Message IsNot Nothing Then RaiseEvent MessageDeleted(Me)
    End Sub

    Private Sub btn_Imprimer_Click(sender As Object, e As EventArgs) Handles btn_Imprimer.Click
        If Message IsNot Nothing Then Message.Imprimer(True, Connnexion_SQL)
    End Sub

    Private Sub btn_ReproduireMiseEnForme_Click(sender As Object, e As EventArgs) Handles btn_ReproduireMiseEnForme.Click
        ' The shared flag changes for every window. The event lets the others follow.
        g_bln_ReproduireMiseEnForme = btn_ReproduireMiseEnForme.Checked
        RaiseEvent ReproduireMiseEnForme()
    End Sub

    Private Sub frm_Message_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Raised on every close, whether the message was sent, saved or dropped.
        RaiseEvent MessageClosed(Me)
    End Sub
#End Region

End Class
