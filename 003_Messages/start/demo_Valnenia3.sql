-- Demonstration data of the messaging module's short start (catalog Valnenia3): two users of the
-- ERP; "demo" reads its messages from the messages base (TypeMail 1, POP), and writes to "collegue".
INSERT INTO [dbo].[UTILISATEURS] ([Login], [TypeDroits], [Nom], [Prenom], [Mail], [Desactive], [TypeMail], [Serveur_POP], [Serveur_SMTP], [PortServeur], [PortSortant], [MailTimeout], [Nb_Affaires_Accueil], [Nb_Contacts_Accueil], [DateEntree], [DateHeureCreation], [Password_Serveur_POP])
VALUES ('demo', 0, 'Martin', 'Claire', 'test1@exemple.local', 0, 1, '127.0.0.1', '127.0.0.1', 1110, 2525, 1, 10, 10, '2020-01-06', '2020-01-06T09:00:00', 'motdepasse');
GO
INSERT INTO [dbo].[UTILISATEURS] ([Login], [TypeDroits], [Nom], [Prenom], [Mail], [Desactive], [TypeMail], [Serveur_POP], [Serveur_SMTP], [PortServeur], [PortSortant], [MailTimeout], [Nb_Affaires_Accueil], [Nb_Contacts_Accueil], [DateEntree], [DateHeureCreation])
VALUES ('collegue', 0, 'Bernard', 'Luc', 'collegue@messages.local', 0, 1, '127.0.0.1', '127.0.0.1', 1110, 2525, 1, 10, 10, '2020-01-06', '2020-01-06T09:00:00');
GO
-- The module reads DateEntree and DateHeureCreation of every user without a NULL check
-- (cls_Utilisateur): users seeded elsewhere without them get the date of the demo.
UPDATE [dbo].[UTILISATEURS] SET [DateEntree] = ISNULL([DateEntree], '2020-01-06'), [DateHeureCreation] = ISNULL([DateHeureCreation], '2020-01-06T09:00:00') WHERE [DateEntree] IS NULL OR [DateHeureCreation] IS NULL;
GO
