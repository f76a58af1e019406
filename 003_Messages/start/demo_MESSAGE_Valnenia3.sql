-- Demonstration data of the messaging module's short start (catalog MESSAGE_Valnenia3): a folder of
-- "demo" under its inbox, and messages in its inbox and in that folder.
INSERT INTO [dbo].[MESSAGE_CLASSEMENT] ([Login], [Libelle], [IdParent], [Compte], [Imap], [Ordre]) VALUES ('demo', N'Chantier Dupont', -1, 'test1@exemple.local', 0, 0);
GO
INSERT INTO [dbo].[MESSAGE] ([DateAjout], [MessageLu], [Flag], [DateReception], [Objet], [Message], [Importance], [PieceJointe], [LoginA], [LoginDe], [LoginDePlus], [Mail_De], [MessageInterne], [ListeDestinataire], [IdClassement], [Compte], [EstLu], [TypeBody], [MailEnvoi])
VALUES ('2026-12-14 09:12:00', 0, 0, '2026-12-14 09:12:00', N'Réunion de chantier jeudi', N'<html><body><p>Bonjour Claire,</p><p>La réunion de chantier est avancée à <b>jeudi 9 h</b>.</p><p>Luc</p></body></html>', 1, 0, 'demo', 'collegue', N'Luc Bernard', 'collegue@messages.local', 1, 'demo', -1, '', 0, 0, 0);
GO
INSERT INTO [dbo].[MESSAGE] ([DateAjout], [MessageLu], [Flag], [DateReception], [Objet], [Message], [Importance], [PieceJointe], [LoginA], [LoginDe], [LoginDePlus], [Mail_De], [MessageInterne], [ListeDestinataire], [IdClassement], [Compte], [EstLu], [TypeBody], [MailEnvoi])
VALUES ('2026-12-13 16:40:00', 1, 0, '2026-12-13 16:40:00', N'Devis menuiseries', N'Le devis des menuiseries est arrivé, il est dans le dossier de l''affaire.', 1, 0, 'demo', 'collegue', N'Luc Bernard', 'collegue@messages.local', 1, 'demo', -1, '', 1, 0, 0);
GO
INSERT INTO [dbo].[MESSAGE] ([DateAjout], [MessageLu], [Flag], [DateReception], [Objet], [Message], [Importance], [PieceJointe], [LoginA], [LoginDe], [LoginDePlus], [Mail_De], [MessageInterne], [ListeDestinataire], [IdClassement], [Compte], [EstLu], [TypeBody], [MailEnvoi])
VALUES ('2026-12-12 11:05:00', 0, 0, '2026-12-12 11:05:00', N'Plans modifiés', N'Voici les plans modifiés du rez-de-chaussée.', 2, 0, 'demo', '', N'Bureau d''études', 'be@cabinet.example', 0, 'test1@exemple.local', 1, 'test1@exemple.local', 0, 0, 0);
GO
