-- The ERP database (catalog Valnenia3) as parts 003_Messages and 009_SynchronisationGmail use it:
-- columns, types and identities from their typed DataSets, table adapters and inline SQL.
-- The CONFIG row names the messages database (sql/MESSAGE_Valnenia3.sql).

CREATE TABLE [dbo].[CONFIG] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MESSAGE_Associe] nvarchar(255),
    [SS_DOSSIER_MESSAGES] nvarchar(255),
    [REPERTOIRE_ValneNia] nvarchar(255)
);
GO

INSERT INTO [dbo].[CONFIG] ([MESSAGE_Associe]) VALUES (N'MESSAGE_Valnenia3');
GO

CREATE TABLE [dbo].[UTILISATEURS] (
    [Login] varchar(40) NOT NULL PRIMARY KEY,
    [Password] varchar(40),
    [DateHeureCreation] datetime,
    [TypeDroits] int NOT NULL,
    [Nom] varchar(40),
    [Prenom] varchar(40),
    [LoginImage] image,
    [Initiales] varchar(4),
    [Telephone] varchar(40),
    [NumeroPoste] varchar(5),
    [Portable] varchar(40),
    [Mail] varchar(40),
    [PrixHeureHT] money,
    [Service] varchar(40),
    [IdFonction] int,
    [DateEntree] datetime,
    [Desactive] bit,
    [PrixRevient] money,
    [Couleur] int,
    [NomMachine] varchar(50),
    [Serveur_POP] varchar(50),
    [Serveur_SMTP] varchar(50),
    [Login_Serveur_POP] varchar(50),
    [Password_Serveur_POP] varchar(50),
    [Bal_Outlook] varchar(255),
    [Activer_Synchro_Calendrier] bit,
    [Activer_Synchro_Contact] bit,
    [Activer_Alerte_Notes] bit,
    [Activer_Alerte_Connexion] bit,
    [Activer_Alerte_Messages] bit,
    [Activer_Alerte_Activites] bit,
    [Activer_Alerte_Libres] bit,
    [Alerte_transparence] int,
    [Alerte_delai] int,
    [Fermeture_Manuelle_Alerte_Notes] bit,
    [Fermeture_Manuelle_Alerte_Connexion] bit,
    [Fermeture_Manuelle_Alerte_Messages] bit,
    [Fermeture_Manuelle_Alerte_Activites] bit,
    [Fermeture_Manuelle_Alerte_Libres] bit,
    [Activer_Synchro_Message] bit,
    [Temps_Synchro_Message] int,
    [Reprendre_Message_Original] bit,
    [Confirmer_AR_Message] bit,
    [outlookMessagerieDefaut] bit,
    [PortServeur] int,
    [Popssl] bit,
    [GarderMessageServeur] bit,
    [InsererSignatureMail] bit,
    [SignatureMail] nvarchar(max),
    [EnteteMail] nvarchar(max),
    [InsererEnteteMail] bit,
    [optionsSynchroContactsGmail] nvarchar(max),
    [optionsSynchroCalendrierGmail] nvarchar(max),
    [DroitsCalendrier] nvarchar(max),
    [OutlookDossiersSynchronisation] nvarchar(max),
    [OutlookSynchroniserContactsArchives] bit,
    [OutlookAjouterContactsDansOutlook] bit,
    [OutlookAjouterContactsDansValnenia] bit,
    [OutlookSupprimerContactsDansOutlook] bit,
    [OutlookDossierAjoutContact] nvarchar(max),
    [TypeMail] int,
    [ReponseAR] int,
    [MailTimeout] int,
    [PortSortant] int,
    [SSLSMTP] bit,
    [AuthMethod] varchar(50),
    [Smtp_Requiert_Authentification] bit,
    [Message_ActiverApercuPJ] bit,
    [Message_AvertirAvantOuvrirPJ] bit,
    [Message_Demander_Accuse_Lecture] bit,
    [Message_Demander_Accuse_Reception] bit,
    [Message_EnregistrerCopieEnvoi] bit,
    [Message_FormatMailDefaut] int,
    [Message_ImportanceDefaut] int,
    [Message_ReprendreMessageOrigine_Repondre] bit,
    [Message_ReprendreMessageOrigine_Transfert] bit,
    [Message_TelechargerImage_Auto] bit,
    [Message_RecevoirMessageExterne] bit,
    [Message_IndiqueMessageLuAuto] bit,
    [Message_Creer_Event] bit,
    [Message_AffecterContactAuto] bit,
    [Nb_Affaires_Accueil] int,
    [Nb_Contacts_Accueil] int
);
GO

CREATE TABLE [dbo].[CONTACT] (
    [IdContact] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodeContact] nvarchar(80),
    [Nom] nvarchar(255),
    [Prenom] nvarchar(255),
    [Titre] nvarchar(255),
    [Societe] nvarchar(255),
    [Affiche_Comme] nvarchar(255),
    [PageWeb] nvarchar(255),
    [Adresse_IM] nvarchar(50),
    [Image] image,
    [Notes] nvarchar(max),
    [Chiffre_Affaire] decimal(18, 2),
    [SIREN] nvarchar(11),
    [SIRET] nvarchar(17),
    [NumTVA] nvarchar(17),
    [Fonction] nvarchar(50),
    [Service] nvarchar(50),
    [Bureau] nvarchar(50),
    [Poste] nvarchar(50),
    [Tel_Bureau] nvarchar(25),
    [Tel_Bureau_2] nvarchar(25),
    [Tel_Telecopie] nvarchar(25),
    [Tel_Telecopie_2] nvarchar(25),
    [Tel_Domicile] nvarchar(25),
    [Tel_Domicile_2] nvarchar(25),
    [Tel_Mobile] nvarchar(25),
    [Tel_Mobile_2] nvarchar(25),
    [Tel_Principal] nvarchar(25),
    [TypeTel_1] smallint,
    [TypeTel_2] smallint,
    [TypeTel_3] smallint,
    [TypeTel_4] smallint,
    [TypeAdresse] smallint,
    [TypeMail] smallint,
    [Mail_1] nvarchar(255),
    [Mail_2] nvarchar(255),
    [Mail_3] nvarchar(255),
    [Rue_Bureau] nvarchar(255),
    [Rue_Domicile] nvarchar(255),
    [Rue_Autre] nvarchar(255),
    [CP_Bureau] nvarchar(8),
    [CP_Domicile] nvarchar(8),
    [CP_Autre] nvarchar(8),
    [Ville_Bureau] nvarchar(50),
    [Ville_Domicile] nvarchar(50),
    [Ville_Autre] nvarchar(50),
    [Type_AdressePostale] smallint,
    [Dept_Bureau] nvarchar(50),
    [Dept_Domicile] nvarchar(50),
    [Dept_Autre] nvarchar(50),
    [Archive] bit,
    [DateModif] datetime,
    [OutlookId] nvarchar(255),
    [ModificationOutlook] bit,
    [Categories] nvarchar(max),
    [NomDossierContact] nvarchar(255),
    [ContactPrive] bit,
    [LoginCreateur] nvarchar(40),
    [DateModifInfosContactspourSynchro] datetime,
    [BlnImageModifeepourSynchro] bit
);
GO

CREATE TABLE [dbo].[CONTACT_INTERLOCUTEUR] (
    [IdInterlocuteur] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Libelle] nvarchar(255),
    [Commentaire] nvarchar(255),
    [Telephone] varchar(25),
    [Mail] varchar(255),
    [IdContact] int NOT NULL,
    [TelMobile] varchar(25),
    [IdFonction] int,
    [Titre_Interlocuteur] varchar(255)
);
GO

CREATE TABLE [dbo].[CONTACT_CATEGORIES] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Libelle] nvarchar(40),
    [Couleur] int
);
GO

CREATE TABLE [dbo].[CONTACT_RECENT] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Login] varchar(40) NOT NULL,
    [IdContact] int NOT NULL,
    [DateAcces] datetime
);
GO

CREATE TABLE [dbo].[CONTACT_LISTE_DIFFUSION] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Libelle] nvarchar(255),
    [estPrive] bit,
    [Login] varchar(40)
);
GO

CREATE TABLE [dbo].[CONTACT_LISTE_DIFFUSION_CONTACTS] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IdListe] int NOT NULL,
    [Type] int,
    [Libelle] nvarchar(255),
    [Adresse] nvarchar(255)
);
GO

CREATE TABLE [dbo].[AFFAIRE] (
    [IdAffaire] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodeAffaire] varchar(255) NOT NULL,
    [NomAffaire] varchar(255) NOT NULL,
    [DossierClassement] varchar(255),
    [NomDossierAffaire] varchar(255),
    [DateCreation] datetime,
    [DateModif] datetime,
    [DateFin] datetime,
    [LoginAjout] varchar(255),
    [EtatAffaire] varchar(255),
    [CategorieAffaire] varchar(255),
    [AffairePublic] bit,
    [Prospect] bit,
    [Archive] bit,
    [ComparaisonAvecBudget] bit,
    [Descriptif] nvarchar(255),
    [Rue] nvarchar(255),
    [CodePostal] varchar(255),
    [Ville] varchar(255),
    [Departement] varchar(255),
    [Pays] varchar(255),
    [TelephoneChantier] varchar(255),
    [Agence] varchar(255),
    [TypeTravaux] varchar(255),
    [Budget] decimal(15, 2),
    [TypeMission] varchar(255),
    [Classement] varchar(255),
    [Dossier_Allplan] varchar(255),
    [HeureTravaillee] decimal(4, 2),
    [IdImportance] int,
    [IdPhase] int,
    [LoginResponsableAffaire] varchar(255),
    [Terrain] varchar(255),
    [SuperficieSHON] decimal(18, 2),
    [TempsGlobal] int,
    [NomDossierAffaireOrigine] varchar(255),
    [DateDebut] datetime,
    [AffaireMultiDoc] nvarchar(255),
    [Numero_Pc] varchar(255),
    [Couleur_Affaire] int,
    [DemarcheQualite] nvarchar(255),
    [SITUATION_Apparence_Grid] varchar(255),
    [SITUATION_Date_Demarrage] date,
    [SITUATION_Date_Reception_Prevue] date,
    [SITUATION_Date_Reception_Effective] date,
    [Image_Affaire] image
);
GO

CREATE TABLE [dbo].[AFFAIRE_RECENTE] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Login] varchar(40) NOT NULL,
    [IdAffaire] int NOT NULL,
    [DateAcces] datetime
);
GO

CREATE TABLE [dbo].[ACTIONS] (
    [IdAction] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TypeAction] int,
    [TypeReceptionAction] int,
    [DateHeureAction] datetime,
    [ObjetAction] varchar(255),
    [AuteurAction] varchar(255),
    [IdDossierAction] int,
    [IdAffaireAction] int,
    [LibelleAction] nvarchar(255),
    [EtatAction] int,
    [PiecesJointesAction] nvarchar(255),
    [Archive] bit,
    [TypeEnregistrement] int,
    [CheminSousDossier] nvarchar(255),
    [PathFichier] varchar(255),
    [LiaisonCourrier] bit,
    [IdMail] bigint,
    [IsMail] bit
);
GO

CREATE TABLE [dbo].[ACTIONS_CONTACTS] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IdAction] int NOT NULL,
    [IdContact] int,
    [IdInterlocuteur] int
);
GO

CREATE TABLE [dbo].[RENDEZVOUS] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Datedebut] datetime,
    [Datefin] datetime,
    [Description] nvarchar(max),
    [Status] int,
    [Sujet] varchar(max),
    [Type] int,
    [Journee] bit,
    [Location] varchar(255),
    [Label] int,
    [Reminder] varchar(max),
    [Recurrence] varchar(max),
    [Ressource] varchar(max),
    [IdContact] int,
    [NomContactExtra] varchar(255),
    [IdAffaire] int,
    [Auteur] varchar(max),
    [Rdv_Outlook] bit,
    [DateModif] datetime
);
GO

CREATE TABLE [dbo].[RENDEZVOUS_CATEGORIES] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Libelle] nvarchar(100),
    [Couleur] int,
    [Estprivee] bit
);
GO

CREATE TABLE [dbo].[SYNCHRO_GMAIL] (
    [IdSynchro] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Compte] nvarchar(255) NOT NULL,
    [LastmailUpdate] datetime
);
GO

CREATE TABLE [dbo].[SYNCHRO_GMAIL_CALENDAR] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Compte] nvarchar(255) NOT NULL,
    [IdRDV] int,
    [IdGmail] nvarchar(255),
    [Calendrier] nvarchar(255)
);
GO
