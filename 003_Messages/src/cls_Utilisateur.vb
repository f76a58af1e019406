' Holds one user's settings as loaded from a row of the UTILISATEURS table: identity, incoming and
' outgoing mail server settings, alert display options, message composing and reading options, and
' Outlook contact sync options. The reader-based constructor copies each column into a private
' field and puts a fixed default in place of each DBNull. It also keeps the SqlConnection it is
' given for later queries. Apart from that, the properties only hold values in memory. Only two
' members go back to the database: the NomMachine indexer when asked to re-read, and
' SauverOptionsAlertes, which writes the alert and message-sync options. Both find the row by the
' current Login value and use the shared connection, opening it when it is not open and closing it
' in their Finally block, so the connection is closed after either call even if it was open
' before.
Imports System.Data.SqlClient
Imports System.IO

Public Class cls_Utilisateur
    ''' <summary>
    ''' Class name passed to Fonctions.MessageErreur together with the method name, so an error
    ''' message shows where it was raised.
    ''' </summary>
    Private Const Nom_Classe As String = "Utilisateur"

    ''' <summary>
    ''' The numbers are what the constructor reads from the TypeMail column through CInt with no
    ''' range check. Renumbering a member changes the meaning of stored rows, and a stored value
    ''' outside 1 to 4, such as 5, is kept as an unnamed enum value. A DBNull column loads as Pop.
    ''' </summary>
    Public Enum TtypeMail
        Pop = 1
        Imap = 2
        Exchange = 3
        Office365 = 4
    End Enum
    ''' <summary>
    ''' Read from the ReponseAR column the same way as TtypeMail: the stored integer becomes the
    ''' enum value unchecked, and DBNull loads as Proposer_envoi.
    ''' </summary>
    Public Enum TReponseAR
        Proposer_envoi = 1
        jamais_envoyer = 2
        Toujours_envoyer = 3
    End Enum
    ''' <summary>
    ''' Matches the integer in the Message_FormatMailDefaut column. The field behind
    ''' FormatMailDefaut is an Integer, so the property converts between the two without checking,
    ''' and a DBNull column loads as 0, which is HTML.
    ''' </summary>
    Public Enum tFormatMail
        HTML = 0
        TexteBrut = 1
    End Enum
    ''' <summary>
    ''' Matches the integer in Message_ImportanceDefaut; a DBNull column loads as 1, so a user with
    ''' no saved value gets Normal.
    ''' </summary>
    Public Enum tImportanceMail
        Faible = 0
        Normal = 1
        Haute = 2
    End Enum
    ''' <summary>
    ''' Value type holding the Outlook contact sync options. OptionsSynchronisationOutlook returns a
    ''' copy, so a single field cannot be set through the property; read it into a variable, change
    ''' the field, and assign the whole structure back.
    ''' </summary>
    Structure SynchronisationOutlook
        ''' <summary>
        ''' Loaded from OutlookDossiersSynchronisation, and an empty string when that column is
        ''' DBNull, as is strDossierAjoutContact for its own column.
        ''' </summary>
        Dim strDossierASynchroniser As String
        Dim blnSynchroniserContactsArchives As Boolean
        ''' <summary>
        ''' Both "add contact" flags load as True when their columns are DBNull, while the archive
        ''' and delete flags load as False.
        ''' </summary>
        Dim blnAjouterContactDansOutlook As Boolean
        Dim blnAjouterContactDansValnenia As Boolean
        Dim blnSupprimerContactOutlook As Boolean
        Dim strDossierAjoutContact As String
    End Structure
    ''' <summary>
    ''' Key for both database calls in this class: NomMachine(True) and SauverOptionsAlertes address
    ''' the row WHERE Login equals this value, passed as a parameter.
    ''' </summary>
    Private m_Login As String
    Private m_Password As String
    Private m_Nom As String
    Private m_Prenom As String
    Private m_Initiales As String
    Private m_Service As String
    Private m_IdFonction As Integer
    Private m_Fonction As String
    ''' <summary>
    ''' Filled from DateEntree with no DBNull check, as is m_Date_Creation from DateHeureCreation;
    ''' the constructor needs both columns to hold a date.
    ''' </summary>
    Private m_Date_Entree As Date
    Private m_Telephone As String
    Private m_Numero_Poste As String
    Private m_Portable As String
    Private m_Mail As String
    Private m_Serveur_POP As String
    Private m_PortServeur As Integer
    Private m_MailTimeout As Integer
    Private m_PopSsl As Boolean
    Private m_GarderMessageServeur As Boolean
    Private m_outlookMessagerieDefaut As Boolean
    Private m_Serveur_SMTP As String
    Private m_Smtp_Requiert_Authentification As Boolean
    ''' <summary>
    ''' Credentials for the mail server, kept apart from m_Login and m_Password, which belong to the
    ''' user row itself; both load as an empty string when DBNull.
    ''' </summary>
    Private m_Login_Serveur_POP As String
    Private m_Password_Serveur_POP As String
    Private m_Prix_Heure_HT As Decimal
    Private m_Prix_Revient_Heure_HT As Decimal
    Private m_Date_Creation As Date
    ''' <summary>
    ''' Red when the Couleur column is DBNull; otherwise built from the stored 32-bit ARGB integer,
    ''' so the alpha byte is part of the stored value.
    ''' </summary>
    Private m_Couleur As System.Drawing.Color
    ''' <summary>
    ''' Cache for the NomMachine column. The constructor does not fill it, so it stays Nothing until
    ''' the setter is used or NomMachine(True) finds a non-null value.
    ''' </summary>
    Private m_NomMachine As String
    Private m_Desactive As Boolean
    Private m_oldLogin As String
    Private m_Bal_Outlook As String
    Private m_Activer_Synchro_Calendrier As Boolean
    Private m_Activer_Synchro_Contact As Boolean
    Private m_Activer_Alerte_Libres As Boolean
    Private m_Activer_AlerteConnexion As Boolean
    Private m_Activer_AlerteNotes As Boolean
    Private m_Activer_AlerteMessage As Boolean
    Private m_Activer_AlerteActivites As Boolean
    Private m_Fermeture_Manuelle_Alerte_Libres As Boolean
    Private m_Fermeture_Manuelle_AlerteConnexion As Boolean
    Private m_Fermeture_Manuelle_AlerteNotes As Boolean
    Private m_Fermeture_Manuelle_AlerteMessage As Boolean
    Private m_Fermeture_Manuelle_AlerteActivites As Boolean
    Private m_Alerte_delai As Integer
    Private m_Alerte_transparence As Integer
    Private m_Activer_Synchro_Message As Boolean
    Private m_Temps_Synchro_Message As Integer
    Private m_Reprendre_Message_Original As Boolean
    Private m_Confirmer_AR_Message As Boolean
    Private m_InsererSignatureMail As Boolean
    Private m_SignatureMail As String
    Private m_InsererEnteteMail As Boolean
    Private m_EnteteMail As String
    Private m_Demander_Accuse_Lecture As Boolean
    Private m_Demander_Accuse_Reception As Boolean
    ''' <summary>
    ''' Kept as an Integer although FormatMailDefaut exposes it as tFormatMail; m_Importance_Defaut
    ''' works the same way with tImportanceMail.
    ''' </summary>
    Private m_Format_Mail_Defaut As Integer
    Private m_Enregistrer_Copie_Envoi As Boolean
    Private m_Importance_Defaut As Integer
    Private m_Telecharger_Image_Auto As Boolean
    Private m_Activer_Apercu_PJ As Boolean
    Private m_Avertir_Avant_OuvrirPJ As Boolean
    Private m_ReprendreMessageOrigine_Repondre As Boolean
    Private m_ReprendreMessageOrigine_Transfert As Boolean
    Private m_RecevoirMessageExterne As Boolean
    Private m_IndiqueMessageLuAuto As Boolean
    Private m_MessageAffecterContactAuto As Boolean
    Private m_optionsSynchroContactsGmail As String
    Private m_optionsSynchroCalendrierGmail As String
    Private m_DroitsCalendrier As String
    'Options pour l'interface
    Private m_LoginImage As Image
    'Options pour la synchro avec Outlook
    Private m_SynchronisationOutlook As SynchronisationOutlook
    ''' <summary>
    ''' Outgoing server port; loads as 25 when its column is DBNull, with SSL off and AuthMethod set
    ''' to the text LOGIN.
    ''' </summary>
    Private m_PortSortant As Integer
    Private m_SSLSMTP As Boolean
    ''' <summary>
    ''' Free text from the AuthMethod column; nothing in this class limits it to any set of values.
    ''' </summary>
    Private m_AuthMethod As String

    ''' <summary>
    ''' Shared connection used by NomMachine(True) and SauverOptionsAlertes. It is set by the
    ''' reader-based constructor or by Connexion_SQL; after the parameterless constructor it is
    ''' Nothing until Connexion_SQL is assigned, and both methods need it set.
    ''' </summary>
    Private m_Connexion As SqlConnection

    ''' <summary>
    ''' Both home-page counts load as 10 when their columns are DBNull; no method here writes them
    ''' back.
    ''' </summary>
    Private m_Nb_Affaires_Accueil As Integer
    Private m_Nb_Contacts_Accueil As Integer

    '(Pour les boites mail)
    Private m_Message_Creer_Event As Boolean

    Private m_TypeMail As TtypeMail
    Private m_ReponseAR As TReponseAR

    ''' <summary>
    ''' Plain storage: nothing in this class fills it from the database or uses it in a query, so it
    ''' holds whatever the caller assigned.
    ''' </summary>
    Property OldLogin() As String
        Get
            Return m_oldLogin
        End Get
        Set(ByVal Value As String)
            m_oldLogin = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing this changes which row NomMachine(True) and SauverOptionsAlertes address; it does
    ''' not rename the row in the table.
    ''' </summary>
    Property Login() As String
        Get
            Return m_Login
        End Get
        Set(ByVal Value As String)
            m_Login = Value
        End Set
    End Property

    Property Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal Value As String)
            m_Password = Value
        End Set
    End Property

    Property Nom() As String
        Get
            Return m_Nom
        End Get
        Set(ByVal Value As String)
            m_Nom = Value
        End Set
    End Property

    Property Prenom() As String
        Get
            Return m_Prenom
        End Get
        Set(ByVal Value As String)
            m_Prenom = Value
        End Set
    End Property

    Property Initiales() As String
        Get
            Return m_Initiales
        End Get
        Set(ByVal Value As String)
            m_Initiales = Value
        End Set
    End Property

    Property Service() As String
        Get
            Return m_Service
        End Get
        Set(ByVal Value As String)
            m_Service = Value
        End Set
    End Property

    Property IdFonction() As Integer
        Get
            Return m_IdFonction
        End Get
        Set(ByVal Value As Integer)
            m_IdFonction = Value
        End Set
    End Property

    ReadOnly Property Fonction() As String
        Get
            Return m_Fonction
        End Get
    End Property

    Property Date_Entree() As Date
        Get
            Return m_Date_Entree
        End Get
        Set(ByVal Value As Date)
            m_Date_Entree = Value
        End Set
    End Property
    Property Bal_Outlook() As String
        Get
            Return m_Bal_Outlook
        End Get
        Set(ByVal Value As String)
            m_Bal_Outlook = Value
        End Set
    End Property

    Property Telephone() As String
        Get
            Return m_Telephone
        End Get
        Set(ByVal Value As String)
            m_Telephone = Value
        End Set
    End Property

    Property Numero_Poste() As String
        Get
            Return m_Numero_Poste
        End Get
        Set(ByVal Value As String)
            m_Numero_Poste = Value
        End Set
    End Property

    Property Portable() As String
        Get
            Return m_Portable
        End Get
        Set(ByVal Value As String)
            m_Portable = Value
        End Set
    End Property

    Property Mail() As String
        Get
            Return m_Mail
        End Get
        Set(ByVal Value As String)
            m_Mail = Value
        End Set
    End Property


    Property Serveur_POP() As String
        Get
            Return m_Serveur_POP
        End Get
        Set(ByVal Value As String)
            m_Serveur_POP = Value
        End Set
    End Property

    ''' <summary>
    ''' Any integer is accepted; the reader constructor puts 110 in its place only when the column
    ''' is DBNull.
    ''' </summary>
    Property PortServeur() As Integer
        Get
            Return m_PortServeur
        End Get
        Set(ByVal Value As Integer)
            m_PortServeur = Value
        End Set
    End Property

    Property PopSsl() As Boolean
        Get
            Return m_PopSsl
        End Get
        Set(ByVal Value As Boolean)
            m_PopSsl = Value
        End Set
    End Property

    Property GarderMessageServeur() As Boolean
        Get
            Return m_GarderMessageServeur
        End Get
        Set(ByVal Value As Boolean)
            m_GarderMessageServeur = Value
        End Set
    End Property

    Property outlookMessagerieDefaut() As Boolean
        Get
            Return m_outlookMessagerieDefaut
        End Get
        Set(ByVal Value As Boolean)
            m_outlookMessagerieDefaut = Value
        End Set
    End Property


    Property Serveur_SMTP() As String
        Get
            Return m_Serveur_SMTP
        End Get
        Set(ByVal Value As String)
            m_Serveur_SMTP = Value
        End Set
    End Property
    Property PortSortant() As Integer
        Get
            Return m_PortSortant
        End Get
        Set(ByVal Value As Integer)
            m_PortSortant = Value
        End Set
    End Property
    Property SSLSMTP() As Boolean
        Get
            Return m_SSLSMTP
        End Get
        Set(ByVal Value As Boolean)
            m_SSLSMTP = Value
        End Set
    End Property
    Property AuthMethod() As String
        Get
            Return m_AuthMethod
        End Get
        Set(ByVal Value As String)
            m_AuthMethod = Value
        End Set
    End Property
    Property Smtp_Requiert_Authentification() As Boolean
        Get
            Return m_Smtp_Requiert_Authentification
        End Get
        Set(ByVal Value As Boolean)
            m_Smtp_Requiert_Authentification = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads as 5 when its column is DBNull; no range is enforced here.
    ''' </summary>
    Property MailTimeout() As Integer
        Get
            Return m_MailTimeout
        End Get
        Set(ByVal Value As Integer)
            m_MailTimeout = Value
        End Set
    End Property

    Property Login_Serveur_POP() As String
        Get
            Return m_Login_Serveur_POP
        End Get
        Set(ByVal Value As String)
            m_Login_Serveur_POP = Value
        End Set
    End Property

    Property Password_Serveur_POP() As String
        Get
            Return m_Password_Serveur_POP
        End Get
        Set(ByVal Value As String)
            m_Password_Serveur_POP = Value
        End Set
    End Property

    Property Prix_Heure_HT() As Decimal
        Get
            Return m_Prix_Heure_HT
        End Get
        Set(ByVal Value As Decimal)
            m_Prix_Heure_HT = Value
        End Set
    End Property

    Property Prix_Revient_Heure_HT() As Decimal
        Get
            Return m_Prix_Revient_Heure_HT
        End Get
        Set(ByVal Value As Decimal)
            m_Prix_Revient_Heure_HT = Value
        End Set
    End Property

    Property DateCreation() As Date
        Get
            Return m_Date_Creation
        End Get
        Set(ByVal Value As Date)
            m_Date_Creation = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: a stored -65536 (0xFFFF0000) gives opaque red, while a stored 16711680 (0x00FF0000)
    ''' has alpha 0 and gives fully transparent red.
    ''' </summary>
    Property Couleur() As System.Drawing.Color
        Get
            Return m_Couleur
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_Couleur = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property. For a user object u, u(True) re-reads NomMachine from the
    ''' UTILISATEURS row whose Login matches, stores it in the cache and returns it; u(False)
    ''' returns the cache without touching the database. When no row matches, the column is null, or
    ''' anything throws, the cached value comes back unchanged, so a failed lookup gives no error.
    ''' </summary>
    Default Property NomMachine(ByVal BlnvachercherTable As Boolean) As String
        Get
            If BlnvachercherTable Then
                Try
                    ' Opens only when not already open, but the Finally below closes it whatever
                    ' its prior state, so a caller that had it open finds it closed afterwards.
                    If m_Connexion.State <> ConnectionState.Open Then
                        m_Connexion.Open()
                    End If
                    Dim Cmd As New SqlClient.SqlCommand("SELECT NomMachine FROM UTILISATEURS WHERE Login = @Login", m_Connexion)
                    ' If() turns a Nothing Login into an empty string, so the parameter always
                    ' carries a value; an empty string matches only a row whose Login is empty.
                    Cmd.Parameters.AddWithValue("@Login", If(Me.Login, ""))
                    ' ExecuteScalar returns the first column of the first row: Nothing when no row
                    ' matches, DBNull.Value when the row exists but NomMachine is null.
                    Dim Resultat As Object = Cmd.ExecuteScalar
                    If Resultat IsNot Nothing AndAlso Resultat IsNot DBNull.Value Then
                        ' Object-to-String conversion happens implicitly, as with the other
                        ' untyped assignments in this class.
                        m_NomMachine = Resultat
                    Else
                        ' Keeps the cached value instead of overwriting it with nothing when the
                        ' row or the column value is missing.
                        Return m_NomMachine
                    End If
                    Return m_NomMachine
                Catch ex As Exception
                    ' Any exception, including a failed Open, is swallowed and the last cached
                    ' value returned.
                    Return m_NomMachine
                Finally
                    ' Runs on every path, including the Returns above, so the connection always
                    ' ends closed here.
                    If m_Connexion.State <> ConnectionState.Closed Then
                        m_Connexion.Close()
                    End If
                End Try
            Else
                Return m_NomMachine
            End If
        End Get
        Set(ByVal value As String)
            ' The Boolean index is ignored on Set: u(True) = x and u(False) = x both just replace
            ' the cache, and the table is not updated.
            m_NomMachine = value
        End Set
    End Property

    ''' <summary>
    ''' Friend members such as this one are visible only inside this assembly.
    ''' </summary>
    Friend Property Desactive() As Boolean
        Get
            Return m_Desactive
        End Get
        Set(ByVal Value As Boolean)
            m_Desactive = Value
        End Set
    End Property

    Friend Property Activer_Synchro_Calendrier() As Boolean
        Get
            Return m_Activer_Synchro_Calendrier
        End Get
        Set(ByVal Value As Boolean)
            m_Activer_Synchro_Calendrier = Value
        End Set
    End Property

    Friend Property Activer_Synchro_Contact() As Boolean
        Get
            Return m_Activer_Synchro_Contact
        End Get
        Set(ByVal Value As Boolean)
            m_Activer_Synchro_Contact = Value
        End Set
    End Property

    Property ActiverAlerte_Libres() As Boolean
        Get
            Return m_Activer_Alerte_Libres
        End Get
        Set(ByVal Value As Boolean)
            m_Activer_Alerte_Libres = Value
        End Set
    End Property

    Property ActiverAlerteConnexion() As Boolean
        Get
            Return m_Activer_AlerteConnexion
        End Get
        Set(ByVal Value As Boolean)
            m_Activer_AlerteConnexion = Value
        End Set
    End Property

    Property ActiverAlerteNotes() As Boolean
        Get
            Return m_Activer_AlerteNotes
        End Get
        Set(ByVal Value As Boolean)
            m_Activer_AlerteNotes = Value
        End Set
    End Property

    Property ActiverAlerteMessage() As Boolean
        Get
            Return m_Activer_AlerteMessage
        End Get
        Set(ByVal Value As Boolean)
            m_Activer_AlerteMessage = Value
        End Set
    End Property

    Property ActiverAlerteActivites() As Boolean
        Get
            Return m_Activer_AlerteActivites
        End Get
        Set(ByVal Value As Boolean)
            m_Activer_AlerteActivites = Value
        End Set
    End Property

    Property Fermeture_Manuelle_Alerte_Libres() As Boolean
        Get
            Return m_Fermeture_Manuelle_Alerte_Libres
        End Get
        Set(ByVal Value As Boolean)
            m_Fermeture_Manuelle_Alerte_Libres = Value
        End Set
    End Property
    Property Fermeture_Manuelle_AlerteConnexion() As Boolean
        Get
            Return m_Fermeture_Manuelle_AlerteConnexion
        End Get
        Set(ByVal Value As Boolean)
            m_Fermeture_Manuelle_AlerteConnexion = Value
        End Set
    End Property

    Property Fermeture_Manuelle_AlerteNotes() As Boolean
        Get
            Return m_Fermeture_Manuelle_AlerteNotes
        End Get
        Set(ByVal Value As Boolean)
            m_Fermeture_Manuelle_AlerteNotes = Value
        End Set
    End Property

    Property Fermeture_Manuelle_AlerteMessage() As Boolean
        Get
            Return m_Fermeture_Manuelle_AlerteMessage
        End Get
        Set(ByVal Value As Boolean)
            m_Fermeture_Manuelle_AlerteMessage = Value
        End Set
    End Property

    Property Fermeture_Manuelle_AlerteActivites() As Boolean
        Get
            Return m_Fermeture_Manuelle_AlerteActivites
        End Get
        Set(ByVal Value As Boolean)
            m_Fermeture_Manuelle_AlerteActivites = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads as 10 when DBNull and is written back by SauverOptionsAlertes as a bare number in the
    ''' UPDATE text.
    ''' </summary>
    Property Alerte_delai() As Integer
        Get
            Return m_Alerte_delai
        End Get
        Set(ByVal Value As Integer)
            m_Alerte_delai = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads as 20 when DBNull and is saved by SauverOptionsAlertes; no range is enforced here.
    ''' </summary>
    Property Alerte_transparence() As Integer
        Get
            Return m_Alerte_transparence
        End Get
        Set(ByVal Value As Integer)
            m_Alerte_transparence = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads as True when DBNull. It is one of the four message options SauverOptionsAlertes writes
    ''' back, with Temps_Synchro_Message, Reprendre_Message_Original and Confirmer_AR_Message.
    ''' </summary>
    Friend Property Activer_Synchro_Message() As Boolean
        Get
            Return m_Activer_Synchro_Message
        End Get
        Set(ByVal Value As Boolean)
            m_Activer_Synchro_Message = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads as 5 when DBNull and is saved as a bare number by SauverOptionsAlertes.
    ''' </summary>
    Friend Property Temps_Synchro_Message() As Integer
        Get
            Return m_Temps_Synchro_Message
        End Get
        Set(ByVal Value As Integer)
            m_Temps_Synchro_Message = Value
        End Set
    End Property

    Friend Property Reprendre_Message_Original() As Boolean
        Get
            Return m_Reprendre_Message_Original
        End Get
        Set(ByVal Value As Boolean)
            m_Reprendre_Message_Original = Value
        End Set
    End Property
    ''' <summary>
    ''' Backed by m_MessageAffecterContactAuto, which is loaded from the Message_AffecterContactAuto
    ''' column; the property name matches neither.
    ''' </summary>
    Friend Property Affecter_Contact_Automatiquement() As Boolean
        Get
            Return m_MessageAffecterContactAuto
        End Get
        Set(ByVal Value As Boolean)
            m_MessageAffecterContactAuto = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads as False when DBNull and is saved by SauverOptionsAlertes. ReponseAR is a separate
    ''' setting read from its own column.
    ''' </summary>
    Friend Property Confirmer_AR_Message() As Boolean
        Get
            Return m_Confirmer_AR_Message
        End Get
        Set(ByVal Value As Boolean)
            m_Confirmer_AR_Message = Value
        End Set
    End Property

    Friend Property InsererEnteteMail() As Boolean
        Get
            Return m_InsererEnteteMail
        End Get
        Set(ByVal value As Boolean)
            m_InsererEnteteMail = value
        End Set
    End Property
    Friend Property InsererSignatureMail() As Boolean
        Get
            Return m_InsererSignatureMail
        End Get
        Set(ByVal value As Boolean)
            m_InsererSignatureMail = value
        End Set
    End Property
    Friend Property SignatureMail() As String
        Get
            Return m_SignatureMail
        End Get
        Set(ByVal value As String)
            m_SignatureMail = value
        End Set
    End Property
    Friend Property EnteteMail() As String
        Get
            Return m_EnteteMail
        End Get
        Set(ByVal value As String)
            m_EnteteMail = value
        End Set
    End Property
    ''' <summary>
    ''' After a complete load by the reader constructor this is never Nothing: a DBNull column or
    ''' undecodable bytes give the placeholder resource image.
    ''' </summary>
    Friend Property LoginImage() As Image
        Get
            Return m_LoginImage
        End Get
        Set(ByVal value As Image)
            m_LoginImage = value
        End Set
    End Property
    ''' <summary>
    ''' Returns a copy of the structure; see SynchronisationOutlook for how to change one field.
    ''' </summary>
    Friend Property OptionsSynchronisationOutlook() As SynchronisationOutlook
        Get
            Return m_SynchronisationOutlook
        End Get
        Set(ByVal Value As SynchronisationOutlook)
            m_SynchronisationOutlook = Value
        End Set
    End Property

    ''' <summary>
    ''' The only way to attach a connection after the parameterless constructor; it is write-only,
    ''' so the stored connection cannot be read back through it.
    ''' </summary>
    Friend WriteOnly Property Connexion_SQL() As SqlClient.SqlConnection
        Set(ByVal value As SqlClient.SqlConnection)
            m_Connexion = value
        End Set
    End Property
    Friend Property DemanderAccuseLecture() As Boolean
        Get
            Return m_Demander_Accuse_Lecture
        End Get
        Set(value As Boolean)
            m_Demander_Accuse_Lecture = value
        End Set
    End Property
    Friend Property DemanderAccuseReception() As Boolean
        Get
            Return m_Demander_Accuse_Reception
        End Get
        Set(value As Boolean)
            m_Demander_Accuse_Reception = value
        End Set
    End Property
    ''' <summary>
    ''' Converts the Integer field to and from tFormatMail with no range check. For example, a
    ''' stored 1 reads as TexteBrut, while a stored 7 reads as an unnamed enum value.
    ''' </summary>
    Friend Property FormatMailDefaut() As tFormatMail
        Get
            Return m_Format_Mail_Defaut
        End Get
        Set(value As tFormatMail)
            m_Format_Mail_Defaut = value
        End Set
    End Property
    Friend Property EnregistrerCopieEnvoi() As Boolean
        Get
            Return m_Enregistrer_Copie_Envoi
        End Get
        Set(value As Boolean)
            m_Enregistrer_Copie_Envoi = value
        End Set
    End Property
    ''' <summary>
    ''' Same unchecked conversion as FormatMailDefaut: a stored 2 reads as Haute, and the DBNull
    ''' default of 1 reads as Normal.
    ''' </summary>
    Friend Property ImportanceDefaut() As tImportanceMail
        Get
            Return m_Importance_Defaut
        End Get
        Set(value As tImportanceMail)
            m_Importance_Defaut = value
        End Set
    End Property
    Friend Property TelechargerImageAuto() As Boolean
        Get
            Return m_Telecharger_Image_Auto
        End Get
        Set(value As Boolean)
            m_Telecharger_Image_Auto = value
        End Set
    End Property
    Friend Property ActiverApercuPJ() As Boolean
        Get
            Return m_Activer_Apercu_PJ
        End Get
        Set(value As Boolean)
            m_Activer_Apercu_PJ = value
        End Set
    End Property
    Friend Property AvertirAvantOuvrirPJ() As Boolean
        Get
            Return m_Avertir_Avant_OuvrirPJ
        End Get
        Set(value As Boolean)
            m_Avertir_Avant_OuvrirPJ = value
        End Set
    End Property
    ''' <summary>
    ''' The property name ends in Reponse, while the field and its column end in Repondre.
    ''' </summary>
    Friend Property ReprendreMessageOrigine_Reponse() As Boolean
        Get
            Return m_ReprendreMessageOrigine_Repondre
        End Get
        Set(value As Boolean)
            m_ReprendreMessageOrigine_Repondre = value
        End Set
    End Property
    Friend Property ReprendreMessageOrigine_Transfert() As Boolean
        Get
            Return m_ReprendreMessageOrigine_Transfert
        End Get
        Set(value As Boolean)
            m_ReprendreMessageOrigine_Transfert = value
        End Set
    End Property
    Friend Property RecevoirMessageExterne() As Boolean
        Get
            Return m_RecevoirMessageExterne
        End Get
        Set(value As Boolean)
            m_RecevoirMessageExterne = value
        End Set
    End Property
    Friend Property IndiquerMessageCommeLuAuto() As Boolean
        Get
            Return m_IndiqueMessageLuAuto
        End Get
        Set(value As Boolean)
            m_IndiqueMessageLuAuto = value
        End Set
    End Property
    ''' <summary>
    ''' Not written back by SauverOptionsAlertes, so a change here lasts only as long as this
    ''' object.
    ''' </summary>
    Property Nb_Affaires_Accueil As Integer
        Get
            Return m_Nb_Affaires_Accueil
        End Get
        Set(value As Integer)
            m_Nb_Affaires_Accueil = value
        End Set
    End Property

    Property Nb_Contacts_Accueil As Integer
        Get
            Return m_Nb_Contacts_Accueil
        End Get
        Set(value As Integer)
            m_Nb_Contacts_Accueil = value
        End Set
    End Property

    ''' <summary>
    ''' Loads as False when the Message_Creer_Event column is DBNull.
    ''' </summary>
    Property Message_Creer_Event() As Boolean
        Get
            Return m_Message_Creer_Event
        End Get
        Set(ByVal value As Boolean)
            m_Message_Creer_Event = value
        End Set
    End Property

    ''' <summary>
    ''' Loads as Pop when the TypeMail column is DBNull.
    ''' </summary>
    Public Property TypeMail As TtypeMail
        Get
            Return m_TypeMail
        End Get
        Set(value As TtypeMail)
            m_TypeMail = value
        End Set
    End Property

    Public Property ReponseAR As TReponseAR
        Get
            Return m_ReponseAR
        End Get
        Set(value As TReponseAR)
            m_ReponseAR = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every field at its type default: Nothing strings, 0, False, an empty Color and no
    ''' connection. None of the reader constructor's defaults apply, so set Connexion_SQL and Login
    ''' before calling NomMachine(True) or SauverOptionsAlertes.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Expects dr_User positioned on a row, with Read already returning True, and every column
    ''' named below present; Item throws for a missing column. Everything runs in one Try, so the
    ''' first failure shows an error through Fonctions.MessageErreur and leaves all later fields at
    ''' their type defaults, yet the object is still created.
    ''' </summary>
    Public Sub New(ByVal dr_User As SqlClient.SqlDataReader, ByVal _Connexion As SqlClient.SqlConnection)
        Try
            ' Stored first, so the object keeps its connection even when a later column read
            ' throws.
            m_Connexion = _Connexion
            ' IIf evaluates both branches before choosing, which does no harm here because each
            ' branch only reads the same column; ToString then turns the Object result into a
            ' String.
            Me.m_Login = IIf(dr_User.Item("Login") Is DBNull.Value, "", dr_User.Item("Login")).ToString
            Me.m_Password = IIf(dr_User.Item("Password") Is DBNull.Value, "", dr_User.Item("Password")).ToString
            Me.m_Nom = IIf(dr_User.Item("Nom") Is DBNull.Value, "", dr_User.Item("Nom")).ToString
            Me.m_Prenom = IIf(dr_User.Item("Prenom") Is DBNull.Value, "", dr_User.Item("Prenom")).ToString
            Me.m_Initiales = IIf(dr_User.Item("Initiales") Is DBNull.Value, "", dr_User.Item("Initiales")).ToString
            Me.m_Service = IIf(dr_User.Item("Service") Is DBNull.Value, "", dr_User.Item("Service")).ToString
            ' The Object from IIf is converted to Integer on assignment, so a non-numeric value
            ' throws and ends the load.
            Me.m_IdFonction = IIf(dr_User.Item("IdFonction") Is DBNull.Value, 0, dr_User.Item("IdFonction"))
            ' No DBNull check: a null DateEntree or DateHeureCreation makes the Date conversion
            ' throw, and the catch below then skips every field after this line.
            Me.m_Date_Entree = dr_User.Item("DateEntree")
            Me.m_Date_Creation = dr_User.Item("DateHeureCreation")
            Me.m_Telephone = IIf(dr_User.Item("Telephone") Is DBNull.Value, "", dr_User.Item("Telephone")).ToString
            Me.m_Numero_Poste = IIf(dr_User.Item("NumeroPoste") Is DBNull.Value, "", dr_User.Item("NumeroPoste")).ToString
            Me.m_Portable = IIf(dr_User.Item("Portable") Is DBNull.Value, "", dr_User.Item("Portable")).ToString
            Me.m_Mail = IIf(dr_User.Item("Mail") Is DBNull.Value, "", dr_User.Item("Mail")).ToString
            Me.m_Serveur_POP = IIf(dr_User.Item("Serveur_POP") Is DBNull.Value, "", dr_User.Item("Serveur_POP")).ToString
            Me.m_Smtp_Requiert_Authentification = IIf(dr_User.Item("Smtp_Requiert_Authentification") Is DBNull.Value, False, dr_User.Item("Smtp_Requiert_Authentification"))
            ' Loads as 110, the standard POP3 port, when DBNull.
            Me.m_PortServeur = IIf(dr_User.Item("PortServeur") Is DBNull.Value, 110, dr_User.Item("PortServeur"))
            Me.m_PopSsl = IIf(dr_User.Item("PopSsl") Is DBNull.Value, False, dr_User.Item("PopSsl"))
            ' GarderMessageServeur and outlookMessagerieDefaut load as True when DBNull, unlike
            ' the SMTP-authentication and SSL flags just above.
            Me.m_GarderMessageServeur = IIf(dr_User.Item("GarderMessageServeur") Is DBNull.Value, True, dr_User.Item("GarderMessageServeur"))
            Me.m_outlookMessagerieDefaut = IIf(dr_User.Item("outlookMessagerieDefaut") Is DBNull.Value, True, dr_User.Item("outlookMessagerieDefaut"))
            Me.m_Serveur_SMTP = IIf(dr_User.Item("Serveur_SMTP") Is DBNull.Value, "", dr_User.Item("Serveur_SMTP")).ToString
            Me.m_Login_Serveur_POP = IIf(dr_User.Item("Login_Serveur_POP") Is DBNull.Value, "", dr_User.Item("Login_Serveur_POP")).ToString
            Me.m_Password_Serveur_POP = IIf(dr_User.Item("Password_Serveur_POP") Is DBNull.Value, "", dr_User.Item("Password_Serveur_POP")).ToString
            ' IIf yields either the Integer 0 or the column value as Object; both are converted to
            ' Decimal on assignment.
            Me.m_Prix_Heure_HT = IIf(dr_User.Item("PrixHeureHT") Is DBNull.Value, 0, dr_User.Item("PrixHeureHT"))
            Me.m_Prix_Revient_Heure_HT = IIf(dr_User.Item("PrixRevient") Is DBNull.Value, 0, dr_User.Item("PrixRevient"))

            ' FromArgb takes the whole 32-bit value, alpha byte included, so the stored integer
            ' sets transparency as well as colour.
            If dr_User.Item("Couleur") Is DBNull.Value Then
                Me.m_Couleur = System.Drawing.Color.Red
            Else
                Me.m_Couleur = System.Drawing.Color.FromArgb(dr_User.Item("Couleur"))
            End If

            Me.m_Desactive = IIf(dr_User.Item("Desactive") Is DBNull.Value, False, dr_User.Item("Desactive"))


            Me.m_Bal_Outlook = IIf(dr_User.Item("Bal_Outlook") Is DBNull.Value, "", dr_User.Item("Bal_Outlook")).ToString

            ' From here on, columns are read with If blocks rather than IIf; the effect is the
            ' same, with the first branch giving the DBNull default.
            If dr_User.Item("Activer_Synchro_Calendrier") Is DBNull.Value Then
                Me.m_Activer_Synchro_Calendrier = False
            Else
                Me.m_Activer_Synchro_Calendrier = dr_User.Item("Activer_Synchro_Calendrier")
            End If
            If dr_User.Item("Activer_Synchro_Contact") Is DBNull.Value Then
                Me.m_Activer_Synchro_Contact = False
            Else
                Me.m_Activer_Synchro_Contact = dr_User.Item("Activer_Synchro_Contact")
            End If

            ' All five Activer_Alerte_* and all five Fermeture_Manuelle_Alerte_* columns load as
            ' True when DBNull, while the two sync flags above load as False.
            If dr_User.Item("Activer_Alerte_Libres") Is DBNull.Value Then
                Me.m_Activer_Alerte_Libres = True
            Else
                Me.m_Activer_Alerte_Libres = dr_User.Item("Activer_Alerte_Libres")
            End If
            If dr_User.Item("Activer_Alerte_Activites") Is DBNull.Value Then
                Me.m_Activer_AlerteActivites = True
            Else
                Me.m_Activer_AlerteActivites = dr_User.Item("Activer_Alerte_Activites")
            End If
            If dr_User.Item("Activer_Alerte_Connexion") Is DBNull.Value Then
                Me.m_Activer_AlerteConnexion = True
            Else
                Me.m_Activer_AlerteConnexion = dr_User.Item("Activer_Alerte_Connexion")
            End If
            ' The column name is plural, Activer_Alerte_Messages, and SauverOptionsAlertes writes
            ' to that same column name.
            If dr_User.Item("Activer_Alerte_Messages") Is DBNull.Value Then
                Me.m_Activer_AlerteMessage = True
            Else
                Me.m_Activer_AlerteMessage = dr_User.Item("Activer_Alerte_Messages")
            End If
            If dr_User.Item("Activer_Alerte_Notes") Is DBNull.Value Then
                Me.m_Activer_AlerteNotes = True
            Else
                Me.m_Activer_AlerteNotes = dr_User.Item("Activer_Alerte_Notes")
            End If
            If dr_User.Item("Fermeture_Manuelle_Alerte_Libres") Is DBNull.Value Then
                Me.m_Fermeture_Manuelle_Alerte_Libres = True
            Else
                Me.m_Fermeture_Manuelle_Alerte_Libres = dr_User.Item("Fermeture_Manuelle_Alerte_Libres")
            End If
            If dr_User.Item("Fermeture_Manuelle_Alerte_Activites") Is DBNull.Value Then
                Me.m_Fermeture_Manuelle_AlerteActivites = True
            Else
                Me.m_Fermeture_Manuelle_AlerteActivites = dr_User.Item("Fermeture_Manuelle_Alerte_Activites")
            End If
            If dr_User.Item("Fermeture_Manuelle_Alerte_Connexion") Is DBNull.Value Then
                Me.m_Fermeture_Manuelle_AlerteConnexion = True
            Else
                Me.m_Fermeture_Manuelle_AlerteConnexion = dr_User.Item("Fermeture_Manuelle_Alerte_Connexion")
            End If
            If dr_User.Item("Fermeture_Manuelle_Alerte_Messages") Is DBNull.Value Then
                Me.m_Fermeture_Manuelle_AlerteMessage = True
            Else
                Me.m_Fermeture_Manuelle_AlerteMessage = dr_User.Item("Fermeture_Manuelle_Alerte_Messages")
            End If
            If dr_User.Item("Fermeture_Manuelle_Alerte_Notes") Is DBNull.Value Then
                Me.m_Fermeture_Manuelle_AlerteNotes = True
            Else
                Me.m_Fermeture_Manuelle_AlerteNotes = dr_User.Item("Fermeture_Manuelle_Alerte_Notes")
            End If
            ' Loads as 10 when DBNull; Alerte_transparence below loads as 20.
            If dr_User.Item("Alerte_delai") Is DBNull.Value Then
                Me.m_Alerte_delai = 10
            Else
                Me.m_Alerte_delai = dr_User.Item("Alerte_delai")
            End If
            If dr_User.Item("Alerte_transparence") Is DBNull.Value Then
                Me.m_Alerte_transparence = 20
            Else
                Me.m_Alerte_transparence = dr_User.Item("Alerte_transparence")
            End If

            ' Message sync defaults: on, with an interval value of 5, and keeping the original
            ' message.
            If dr_User.Item("Activer_Synchro_Message") Is DBNull.Value Then
                Me.m_Activer_Synchro_Message = True
            Else
                Me.m_Activer_Synchro_Message = dr_User.Item("Activer_Synchro_Message")
            End If
            If dr_User.Item("Temps_Synchro_Message") Is DBNull.Value Then
                Me.m_Temps_Synchro_Message = 5
            Else
                Me.m_Temps_Synchro_Message = dr_User.Item("Temps_Synchro_Message")
            End If
            If dr_User.Item("Reprendre_Message_Original") Is DBNull.Value Then
                Me.m_Reprendre_Message_Original = True
            Else
                Me.m_Reprendre_Message_Original = dr_User.Item("Reprendre_Message_Original")
            End If

            ' Attachment preview loads as off, but the warning before opening an attachment loads
            ' as on.
            If dr_User.Item("Message_ActiverApercuPJ") Is DBNull.Value Then
                Me.m_Activer_Apercu_PJ = False
            Else
                Me.m_Activer_Apercu_PJ = dr_User.Item("Message_ActiverApercuPJ")
            End If

            If dr_User.Item("Message_AvertirAvantOuvrirPJ") Is DBNull.Value Then
                Me.m_Avertir_Avant_OuvrirPJ = True
            Else
                Me.m_Avertir_Avant_OuvrirPJ = dr_User.Item("Message_AvertirAvantOuvrirPJ")
            End If

            ' Read and delivery receipt requests both load as False when DBNull.
            If dr_User.Item("Message_Demander_Accuse_Lecture") Is DBNull.Value Then
                Me.m_Demander_Accuse_Lecture = False
            Else
                Me.m_Demander_Accuse_Lecture = dr_User.Item("Message_Demander_Accuse_Lecture")
            End If
            If dr_User.Item("Message_Demander_Accuse_Reception") Is DBNull.Value Then
                Me.m_Demander_Accuse_Reception = False
            Else
                Me.m_Demander_Accuse_Reception = dr_User.Item("Message_Demander_Accuse_Reception")
            End If
            ' Saving a copy of sent mail loads as True when DBNull.
            If dr_User.Item("Message_EnregistrerCopieEnvoi") Is DBNull.Value Then
                Me.m_Enregistrer_Copie_Envoi = True
            Else
                Me.m_Enregistrer_Copie_Envoi = dr_User.Item("Message_EnregistrerCopieEnvoi")
            End If
            ' 0 is tFormatMail.HTML.
            If dr_User.Item("Message_FormatMailDefaut") Is DBNull.Value Then
                Me.m_Format_Mail_Defaut = 0
            Else
                Me.m_Format_Mail_Defaut = dr_User.Item("Message_FormatMailDefaut")
            End If
            ' 1 is tImportanceMail.Normal.
            If dr_User.Item("Message_ImportanceDefaut") Is DBNull.Value Then
                Me.m_Importance_Defaut = 1
            Else
                Me.m_Importance_Defaut = dr_User.Item("Message_ImportanceDefaut")
            End If
            If dr_User.Item("Message_ReprendreMessageOrigine_Repondre") Is DBNull.Value Then
                Me.m_ReprendreMessageOrigine_Repondre = True
            Else
                Me.m_ReprendreMessageOrigine_Repondre = dr_User.Item("Message_ReprendreMessageOrigine_Repondre")
            End If
            If dr_User.Item("Message_ReprendreMessageOrigine_Transfert") Is DBNull.Value Then
                Me.m_ReprendreMessageOrigine_Transfert = True
            Else
                Me.m_ReprendreMessageOrigine_Transfert = dr_User.Item("Message_ReprendreMessageOrigine_Transfert")
            End If
            If dr_User.Item("Message_TelechargerImage_Auto") Is DBNull.Value Then
                Me.m_Telecharger_Image_Auto = False
            Else
                Me.m_Telecharger_Image_Auto = dr_User.Item("Message_TelechargerImage_Auto")
            End If
            If dr_User.Item("Message_RecevoirMessageExterne") Is DBNull.Value Then
                Me.m_RecevoirMessageExterne = True
            Else
                Me.m_RecevoirMessageExterne = dr_User.Item("Message_RecevoirMessageExterne")
            End If
            If dr_User.Item("Message_IndiqueMessageLuAuto") Is DBNull.Value Then
                Me.m_IndiqueMessageLuAuto = True
            Else
                Me.m_IndiqueMessageLuAuto = dr_User.Item("Message_IndiqueMessageLuAuto")
            End If

            '(Pour les boites mail)
            If dr_User.Item("Message_Creer_Event") Is DBNull.Value Then
                Me.m_Message_Creer_Event = False
            Else
                Me.m_Message_Creer_Event = dr_User.Item("Message_Creer_Event")
            End If

            ' Loads as False when DBNull, as do InsererSignatureMail and InsererEnteteMail below.
            If dr_User.Item("Confirmer_AR_Message") Is DBNull.Value Then
                Me.m_Confirmer_AR_Message = False
            Else
                Me.m_Confirmer_AR_Message = dr_User.Item("Confirmer_AR_Message")
            End If
            If dr_User.Item("InsererSignatureMail") Is DBNull.Value Then
                Me.m_InsererSignatureMail = False
            Else
                Me.m_InsererSignatureMail = dr_User.Item("InsererSignatureMail")
            End If
            ' Signature and header text load as an empty string when DBNull, never Nothing.
            If dr_User.Item("SignatureMail") Is DBNull.Value Then
                Me.m_SignatureMail = ""
            Else
                Me.m_SignatureMail = dr_User.Item("SignatureMail").ToString
            End If
            If dr_User.Item("InsererEnteteMail") Is DBNull.Value Then
                Me.m_InsererEnteteMail = False
            Else
                Me.m_InsererEnteteMail = dr_User.Item("InsererEnteteMail")
            End If
            If dr_User.Item("EnteteMail") Is DBNull.Value Then
                Me.m_EnteteMail = ""
            Else
                Me.m_EnteteMail = dr_User.Item("EnteteMail").ToString
            End If

            ' Kept as raw text, with an empty string when DBNull; the same holds for
            ' optionsSynchroCalendrierGmail and DroitsCalendrier below.
            If dr_User.Item("optionsSynchroContactsGmail") Is DBNull.Value Then
                Me.m_optionsSynchroContactsGmail = ""
            Else
                Me.m_optionsSynchroContactsGmail = dr_User.Item("optionsSynchroContactsGmail").ToString

            End If
            If dr_User.Item("optionsSynchroCalendrierGmail") Is DBNull.Value Then
                Me.m_optionsSynchroCalendrierGmail = ""
            Else
                Me.m_optionsSynchroCalendrierGmail = dr_User.Item("optionsSynchroCalendrierGmail").ToString

            End If

            If dr_User.Item("DroitsCalendrier") Is DBNull.Value Then
                Me.m_DroitsCalendrier = ""
            Else
                Me.m_DroitsCalendrier = dr_User.Item("DroitsCalendrier").ToString
            End If

            ''Options pour la synchro Outlook
            If dr_User.Item("OutlookDossiersSynchronisation") Is DBNull.Value Then
                ' Writing straight into a member works here because m_SynchronisationOutlook is a
                ' field, not the property, which returns a copy.
                Me.m_SynchronisationOutlook.strDossierASynchroniser = ""
            Else
                Me.m_SynchronisationOutlook.strDossierASynchroniser = dr_User.Item("OutlookDossiersSynchronisation").ToString
            End If

            If dr_User.Item("OutlookSynchroniserContactsArchives") Is DBNull.Value Then
                Me.m_SynchronisationOutlook.blnSynchroniserContactsArchives = False
            Else
                Me.m_SynchronisationOutlook.blnSynchroniserContactsArchives = dr_User.Item("OutlookSynchroniserContactsArchives")
            End If
            ' Both "add contact" directions load as True when DBNull; deleting in Outlook and
            ' syncing archived contacts load as False.
            If dr_User.Item("OutlookAjouterContactsDansValnenia") Is DBNull.Value Then
                Me.m_SynchronisationOutlook.blnAjouterContactDansValnenia = True
            Else
                Me.m_SynchronisationOutlook.blnAjouterContactDansValnenia = dr_User.Item("OutlookAjouterContactsDansValnenia")
            End If
            If dr_User.Item("OutlookAjouterContactsDansOutlook") Is DBNull.Value Then
                Me.m_SynchronisationOutlook.blnAjouterContactDansOutlook = True
            Else
                Me.m_SynchronisationOutlook.blnAjouterContactDansOutlook = dr_User.Item("OutlookAjouterContactsDansOutlook")
            End If
            If dr_User.Item("OutlookSupprimerContactsDansOutlook") Is DBNull.Value Then
                Me.m_SynchronisationOutlook.blnSupprimerContactOutlook = False
            Else
                Me.m_SynchronisationOutlook.blnSupprimerContactOutlook = dr_User.Item("OutlookSupprimerContactsDansOutlook")
            End If

            If dr_User.Item("OutlookDossierAjoutContact") Is DBNull.Value Then
                Me.m_SynchronisationOutlook.strDossierAjoutContact = ""
            Else
                Me.m_SynchronisationOutlook.strDossierAjoutContact = dr_User.Item("OutlookDossierAjoutContact").ToString
            End If

            ' A DBNull column gives the placeholder resource image.
            If dr_User.Item("LoginImage") Is DBNull.Value Then
                Me.m_LoginImage = My.Resources.no_image_200_132
            Else
                ' The inner Try keeps a corrupt or non-image blob, or one that is not a byte
                ' array, from ending the rest of the load; it falls back to the same placeholder.
                Try
                    Dim Donnees() As Byte = CType(dr_User.Item("LoginImage"), Byte())
                    ' The MemoryStream is not disposed, because a Bitmap built from a stream needs
                    ' that stream for as long as the image is in use.
                    Me.m_LoginImage = New Bitmap(New MemoryStream(Donnees))
                Catch ex As Exception
                    Me.m_LoginImage = My.Resources.no_image_200_132
                End Try
            End If

            '(Pour définir le type de mail)
            If dr_User.Item("TypeMail") Is DBNull.Value Then
                ' A DBNull column loads as Pop.
                Me.m_TypeMail = cls_Utilisateur.TtypeMail.Pop
            Else
                ' CInt followed by an implicit enum conversion; nothing checks that the number is
                ' one of the four members.
                Me.m_TypeMail = CInt(dr_User.Item("TypeMail"))
            End If

            '(Pour définir la réponse auto si l'email expéditeur souhaite un accusé réception)
            If dr_User.Item("ReponseAR") Is DBNull.Value Then
                Me.m_ReponseAR = cls_Utilisateur.TReponseAR.Proposer_envoi
            Else
                ' Same unchecked conversion as TypeMail, with Proposer_envoi for DBNull.
                Me.m_ReponseAR = CInt(dr_User.Item("ReponseAR"))
            End If

            ' Loads as 5 when DBNull.
            If dr_User.Item("MailTimeout") Is DBNull.Value Then
                Me.m_MailTimeout = 5
            Else
                Me.m_MailTimeout = dr_User.Item("MailTimeout")
            End If

            If dr_User.Item("PortSortant") Is DBNull.Value Then
                ' Loads as 25, the standard SMTP port, when DBNull.
                Me.m_PortSortant = 25
            Else
                Me.m_PortSortant = dr_User.Item("PortSortant")
            End If

            If dr_User.Item("SSLSMTP") Is DBNull.Value Then
                Me.m_SSLSMTP = False
            Else
                Me.m_SSLSMTP = dr_User.Item("SSLSMTP")
            End If

            If dr_User.Item("AuthMethod") Is DBNull.Value Then
                Me.m_AuthMethod = "LOGIN"
            Else
                Me.m_AuthMethod = dr_User.Item("AuthMethod").ToString
            End If

            ' Feeds Affecter_Contact_Automatiquement; loads as False when DBNull.
            If dr_User.Item("Message_AffecterContactAuto") Is DBNull.Value Then
                Me.m_MessageAffecterContactAuto = False
            Else
                Me.m_MessageAffecterContactAuto = dr_User.Item("Message_AffecterContactAuto")
            End If

            ' Both home-page counts load as 10 when DBNull.
            If dr_User.Item("Nb_Affaires_Accueil") Is DBNull.Value Then
                Me.m_Nb_Affaires_Accueil = 10
            Else
                Me.m_Nb_Affaires_Accueil = dr_User.Item("Nb_Affaires_Accueil")
            End If
            If dr_User.Item("Nb_Contacts_Accueil") Is DBNull.Value Then
                Me.m_Nb_Contacts_Accueil = 10
            Else
                Me.m_Nb_Contacts_Accueil = dr_User.Item("Nb_Contacts_Accueil")
            End If


        Catch ex As Exception
            ' Shows the message and returns normally, so the caller receives a partly filled
            ' object and nothing in the return tells it so.
            Fonctions.MessageErreur(ex.Message, Nom_Classe, "New", MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the ten alert flags, the alert delay and transparency, and the four message options
    ''' to the UTILISATEURS row matching Login. Every other property changed in memory stays
    ''' unsaved. If no row has that Login, the UPDATE changes nothing and raises no error. Failures
    ''' are shown through Fonctions.MessageErreur rather than thrown, and the connection is closed
    ''' in every case.
    ''' </summary>
    Public Sub SauverOptionsAlertes()
        Try
            ' Opens only when not already open, but the Finally below closes it regardless.
            If Me.m_Connexion.State <> ConnectionState.Open Then
                Me.m_Connexion.Open()
            End If

            ' Booleans are concatenated as the text True or False inside quotes, which SQL Server
            ' converts to bit 1 or 0, while integers go in as bare numbers; only Login is a
            ' parameter. For example, with a delay of 10 the text contains Alerte_delai = 10.
            Dim Cmd As New SqlClient.SqlCommand("UPDATE UTILISATEURS SET " & _
                                                "Activer_Alerte_Notes = '" & Me.m_Activer_AlerteNotes & "'," & _
                                                "Activer_Alerte_Connexion = '" & Me.m_Activer_AlerteConnexion & "'," & _
                                                "Activer_Alerte_Messages = '" & Me.m_Activer_AlerteMessage & "'," & _
                                                "Activer_Alerte_Activites = '" & Me.m_Activer_AlerteActivites & "'," & _
                                                "Activer_Alerte_Libres = '" & Me.m_Activer_Alerte_Libres & "'," & _
                                                "Fermeture_Manuelle_Alerte_Notes = '" & Me.m_Fermeture_Manuelle_AlerteNotes & "'," & _
                                                "Fermeture_Manuelle_Alerte_Connexion = '" & Me.m_Fermeture_Manuelle_AlerteConnexion & "'," & _
                                                "Fermeture_Manuelle_Alerte_Messages = '" & Me.m_Fermeture_Manuelle_AlerteMessage & "'," & _
                                                "Fermeture_Manuelle_Alerte_Activites = '" & Me.m_Fermeture_Manuelle_AlerteActivites & "'," & _
                                                "Fermeture_Manuelle_Alerte_Libres = '" & Me.m_Fermeture_Manuelle_Alerte_Libres & "'," & _
                                                "Alerte_delai = " & Me.m_Alerte_delai & "," & _
                                                "Alerte_transparence = " & Me.m_Alerte_transparence & "," & _
                                                "Activer_Synchro_Message = '" & Me.m_Activer_Synchro_Message & "'," & _
                                                "Temps_Synchro_Message = " & Me.m_Temps_Synchro_Message & "," & _
                                                "Reprendre_Message_Original = '" & Me.m_Reprendre_Message_Original & "'," & _
                                                "Confirmer_AR_Message = '" & Me.m_Confirmer_AR_Message & "' " & _
                                                "WHERE Login = @Login", Me.m_Connexion)
            ' Same empty-string substitution as in NomMachine, so a Nothing Login targets only a
            ' row whose Login is empty.
            Cmd.Parameters.AddWithValue("@Login", If(Me.m_Login, ""))
            ' ExecuteScalar runs the UPDATE and its return value is dropped, so the number of rows
            ' changed is not checked.
            Cmd.ExecuteScalar()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, Nom_Classe, "sauverOptionsAlertes", MessageBoxIcon.Hand)
        Finally
            ' Runs after success or failure, leaving the connection closed.
            If Me.m_Connexion.State <> ConnectionState.Closed Then
                Me.m_Connexion.Close()
            End If
        End Try

    End Sub
End Class
