-- The messages database (catalog MESSAGE_Valnenia3, named by the ERP's CONFIG.MESSAGE_Associe) as
-- part 003_Messages uses it: typed DataSets and adapters, XPO classes and inline SQL.

CREATE TABLE [dbo].[MESSAGE] (
    [Id] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DateAjout] datetime NOT NULL,
    [MessageLu] int NOT NULL,
    [AccuseReception] bit,
    [Flag] int NOT NULL,
    [DateReception] datetime,
    [Objet] nvarchar(200),
    [Message] nvarchar(max),
    [Importance] int,
    [PieceJointe] bit,
    [IdAffaire] int,
    [IdContact] int,
    [LoginA] varchar(40) NOT NULL,
    [LoginDe] varchar(max),
    [MessageInterne] bit,
    [ContenuCharge] bit,
    [ListeDestinataire] nvarchar(max),
    [Mail_De] nvarchar(255),
    [MessageID] nvarchar(255),
    [Uidl] nvarchar(255),
    [RelatedContent] bit,
    [MailEnvoi] bit,
    [IdClassement] int,
    [ListeDestinataireCc] nvarchar(max),
    [ListeDestinataireCci] nvarchar(max),
    [LoginDePlus] nvarchar(max),
    [Brouillon] bit,
    [Compte] nvarchar(max),
    [Imap] bit,
    [AccuseLecture] bit,
    [EstLu] bit,
    [TypeBody] int,
    [Classement] nvarchar(255),
    [DateReponse] datetime,
    [IdCalendrier] int,
    [CalendrierRecu] nvarchar(max)
);
GO

CREATE TABLE [dbo].[MESSAGE_CLASSEMENT] (
    [IdClassement] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Login] varchar(255) NOT NULL,
    [Libelle] varchar(255) NOT NULL,
    [IdParent] int NOT NULL,
    [Compte] varchar(255),
    [Imap] bit,
    [Ordre] int
);
GO

CREATE TABLE [dbo].[MESSAGE_REGLE] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Login] varchar(255) NOT NULL,
    [Compte] varchar(255) NOT NULL,
    [Active] bit NOT NULL,
    [Libelle] varchar(255) NOT NULL,
    [Condition] varchar(max),
    [Condition_SQL] varchar(max),
    [Action] int,
    [Action_Valeur] varchar(max),
    [Ordre] int
);
GO

CREATE TABLE [dbo].[FICHIER] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IdMessage] bigint NOT NULL,
    [Libelle] nvarchar(255),
    [Extension] nvarchar(50),
    [Data] varbinary(max),
    [IsCompressed] bit,
    [TypePJ] bit,
    [RelatedID] nvarchar(255)
);
GO

CREATE TABLE [dbo].[MESSAGE_UIDL] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Uidl] nvarchar(255) NOT NULL,
    [Compte] nvarchar(255),
    [Login] varchar(40)
);
GO

CREATE TABLE [dbo].[MESSAGE_CALENDRIER] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Id_Calendrier] int NOT NULL,
    [Uid] nvarchar(255)
);
GO

-- The message list of the sender's other messages (class MessageAvecDossier): Dossier is the
-- folder's name, Classement its id.
CREATE VIEW [dbo].[MESSAGE_AVEC_DOSSIER] AS
SELECT m.Id, m.Objet, c.Libelle AS Dossier, m.DateReception, m.MessageLu, m.LoginA, m.Mail_De, m.LoginDe,
       m.MessageInterne, m.Compte, m.IdClassement AS Classement
FROM [dbo].[MESSAGE] m LEFT JOIN [dbo].[MESSAGE_CLASSEMENT] c ON c.IdClassement = m.IdClassement;
GO
