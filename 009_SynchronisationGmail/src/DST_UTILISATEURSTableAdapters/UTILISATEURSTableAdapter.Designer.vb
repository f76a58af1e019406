Option Strict Off
Option Explicit On

Namespace DST_UTILISATEURSTableAdapters
    
    Partial Public Class UTILISATEURSTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "UTILISATEURS"
            tableMapping.ColumnMappings.Add("Login", "Login")
            tableMapping.ColumnMappings.Add("Password", "Password")
            tableMapping.ColumnMappings.Add("DateHeureCreation", "DateHeureCreation")
            tableMapping.ColumnMappings.Add("TypeDroits", "TypeDroits")
            tableMapping.ColumnMappings.Add("Nom", "Nom")
            tableMapping.ColumnMappings.Add("Prenom", "Prenom")
            tableMapping.ColumnMappings.Add("LoginImage", "LoginImage")
            tableMapping.ColumnMappings.Add("Initiales", "Initiales")
            tableMapping.ColumnMappings.Add("Telephone", "Telephone")
            tableMapping.ColumnMappings.Add("NumeroPoste", "NumeroPoste")
            tableMapping.ColumnMappings.Add("Portable", "Portable")
            tableMapping.ColumnMappings.Add("Mail", "Mail")
            tableMapping.ColumnMappings.Add("PrixHeureHT", "PrixHeureHT")
            tableMapping.ColumnMappings.Add("Service", "Service")
            tableMapping.ColumnMappings.Add("IdFonction", "IdFonction")
            tableMapping.ColumnMappings.Add("DateEntree", "DateEntree")
            tableMapping.ColumnMappings.Add("Desactive", "Desactive")
            tableMapping.ColumnMappings.Add("PrixRevient", "PrixRevient")
            tableMapping.ColumnMappings.Add("Couleur", "Couleur")
            tableMapping.ColumnMappings.Add("NomMachine", "NomMachine")
            tableMapping.ColumnMappings.Add("Serveur_POP", "Serveur_POP")
            tableMapping.ColumnMappings.Add("Serveur_SMTP", "Serveur_SMTP")
            tableMapping.ColumnMappings.Add("Login_Serveur_POP", "Login_Serveur_POP")
            tableMapping.ColumnMappings.Add("Password_Serveur_POP", "Password_Serveur_POP")
            tableMapping.ColumnMappings.Add("Bal_Outlook", "Bal_Outlook")
            tableMapping.ColumnMappings.Add("Activer_Synchro_Calendrier", "Activer_Synchro_Calendrier")
            tableMapping.ColumnMappings.Add("Activer_Synchro_Contact", "Activer_Synchro_Contact")
            tableMapping.ColumnMappings.Add("Activer_Alerte_Notes", "Activer_Alerte_Notes")
            tableMapping.ColumnMappings.Add("Activer_Alerte_Connexion", "Activer_Alerte_Connexion")
            tableMapping.ColumnMappings.Add("Activer_Alerte_Messages", "Activer_Alerte_Messages")
            tableMapping.ColumnMappings.Add("Activer_Alerte_Activites", "Activer_Alerte_Activites")
            tableMapping.ColumnMappings.Add("Activer_Alerte_Libres", "Activer_Alerte_Libres")
            tableMapping.ColumnMappings.Add("Alerte_transparence", "Alerte_transparence")
            tableMapping.ColumnMappings.Add("Alerte_delai", "Alerte_delai")
            tableMapping.ColumnMappings.Add("Fermeture_Manuelle_Alerte_Notes", "Fermeture_Manuelle_Alerte_Notes")
            tableMapping.ColumnMappings.Add("Fermeture_Manuelle_Alerte_Connexion", "Fermeture_Manuelle_Alerte_Connexion")
            tableMapping.ColumnMappings.Add("Fermeture_Manuelle_Alerte_Messages", "Fermeture_Manuelle_Alerte_Messages")
            tableMapping.ColumnMappings.Add("Fermeture_Manuelle_Alerte_Activites", "Fermeture_Manuelle_Alerte_Activites")
            tableMapping.ColumnMappings.Add("Fermeture_Manuelle_Alerte_Libres", "Fermeture_Manuelle_Alerte_Libres")
            tableMapping.ColumnMappings.Add("Activer_Synchro_Message", "Activer_Synchro_Message")
            tableMapping.ColumnMappings.Add("Temps_Synchro_Message", "Temps_Synchro_Message")
            tableMapping.ColumnMappings.Add("Reprendre_Message_Original", "Reprendre_Message_Original")
            tableMapping.ColumnMappings.Add("Confirmer_AR_Message", "Confirmer_AR_Message")
            tableMapping.ColumnMappings.Add("outlookMessagerieDefaut", "outlookMessagerieDefaut")
            tableMapping.ColumnMappings.Add("PortServeur", "PortServeur")
            tableMapping.ColumnMappings.Add("Popssl", "Popssl")
            tableMapping.ColumnMappings.Add("GarderMessageServeur", "GarderMessageServeur")
            tableMapping.ColumnMappings.Add("InsererSignatureMail", "InsererSignatureMail")
            tableMapping.ColumnMappings.Add("SignatureMail", "SignatureMail")
            tableMapping.ColumnMappings.Add("EnteteMail", "EnteteMail")
            tableMapping.ColumnMappings.Add("InsererEnteteMail", "InsererEnteteMail")
            tableMapping.ColumnMappings.Add("optionsSynchroContactsGmail", "optionsSynchroContactsGmail")
            tableMapping.ColumnMappings.Add("optionsSynchroCalendrierGmail", "optionsSynchroCalendrierGmail")
            tableMapping.ColumnMappings.Add("DroitsCalendrier", "DroitsCalendrier")
            tableMapping.ColumnMappings.Add("OutlookDossiersSynchronisation", "OutlookDossiersSynchronisation")
            tableMapping.ColumnMappings.Add("OutlookSynchroniserContactsArchives", "OutlookSynchroniserContactsArchives")
            tableMapping.ColumnMappings.Add("OutlookAjouterContactsDansOutlook", "OutlookAjouterContactsDansOutlook")
            tableMapping.ColumnMappings.Add("OutlookAjouterContactsDansValnenia", "OutlookAjouterContactsDansValnenia")
            tableMapping.ColumnMappings.Add("OutlookSupprimerContactsDansOutlook", "OutlookSupprimerContactsDansOutlook")
            tableMapping.ColumnMappings.Add("OutlookDossierAjoutContact", "OutlookDossierAjoutContact")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[UTILISATEURS] WHERE (([Login] = @Original_Login) AND ((@IsNul"& _ 
                "l_Password = 1 AND [Password] IS NULL) OR ([Password] = @Original_Password)) AND"& _ 
                " ((@IsNull_DateHeureCreation = 1 AND [DateHeureCreation] IS NULL) OR ([DateHeur"& _ 
                "eCreation] = @Original_DateHeureCreation)) AND ([TypeDroits] = @Original_TypeDro"& _ 
                "its) AND ((@IsNull_Nom = 1 AND [Nom] IS NULL) OR ([Nom] = @Original_Nom)) AND (("& _ 
                "@IsNull_Prenom = 1 AND [Prenom] IS NULL) OR ([Prenom] = @Original_Prenom)) AND ("& _ 
                "(@IsNull_Initiales = 1 AND [Initiales] IS NULL) OR ([Initiales] = @Original_Init"& _ 
                "iales)) AND ((@IsNull_Telephone = 1 AND [Telephone] IS NULL) OR ([Telephone] = @"& _ 
                "Original_Telephone)) AND ((@IsNull_NumeroPoste = 1 AND [NumeroPoste] IS NULL) OR"& _ 
                " ([NumeroPoste] = @Original_NumeroPoste)) AND ((@IsNull_Portable = 1 AND [Portab"& _ 
                "le] IS NULL) OR ([Portable] = @Original_Portable)) AND ((@IsNull_Mail = 1 AND [M"& _ 
                "ail] IS NULL) OR ([Mail] = @Original_Mail)) AND ((@IsNull_PrixHeureHT = 1 AND [P"& _ 
                "rixHeureHT] IS NULL) OR ([PrixHeureHT] = @Original_PrixHeureHT)) AND ((@IsNull_S"& _ 
                "ervice = 1 AND [Service] IS NULL) OR ([Service] = @Original_Service)) AND ((@Is"& _ 
                "Null_IdFonction = 1 AND [IdFonction] IS NULL) OR ([IdFonction] = @Original_IdFonc"& _ 
                "tion)) AND ((@IsNull_DateEntree = 1 AND [DateEntree] IS NULL) OR ([DateEntree] ="& _ 
                " @Original_DateEntree)) AND ((@IsNull_Desactive = 1 AND [Desactive] IS NULL) OR "& _ 
                "([Desactive] = @Original_Desactive)) AND ((@IsNull_PrixRevient = 1 AND [PrixRevi"& _ 
                "ent] IS NULL) OR ([PrixRevient] = @Original_PrixRevient)) AND ((@IsNull_Couleur "& _ 
                "= 1 AND [Couleur] IS NULL) OR ([Couleur] = @Original_Couleur)) AND ((@IsNull_Nom"& _ 
                "Machine = 1 AND [NomMachine] IS NULL) OR ([NomMachine] = @Original_NomMachine)) "& _ 
                "AND ((@IsNull_Serveur_POP = 1 AND [Serveur_POP] IS NULL) OR ([Serveur_POP] = @Or"& _ 
                "iginal_Serveur_POP)) AND ((@IsNull_Serveur_SMTP = 1 AND [Serveur_SMTP] IS NULL) "& _ 
                "OR ([Serveur_SMTP] = @Original_Serveur_SMTP)) AND ((@IsNull_Login_Serveur_POP = "& _ 
                "1 AND [Login_Serveur_POP] IS NULL) OR ([Login_Serveur_POP] = @Original_Login_Serv"& _ 
                "eur_POP)) AND ((@IsNull_Password_Serveur_POP = 1 AND [Password_Serveur_POP] IS N"& _ 
                "ULL) OR ([Password_Serveur_POP] = @Original_Password_Serveur_POP)) AND ((@IsNull"& _ 
                "_Bal_Outlook = 1 AND [Bal_Outlook] IS NULL) OR ([Bal_Outlook] = @Original_Bal_Ou"& _ 
                "tlook)) AND ((@IsNull_Activer_Synchro_Calendrier = 1 AND [Activer_Synchro_Calend"& _ 
                "rier] IS NULL) OR ([Activer_Synchro_Calendrier] = @Original_Activer_Synchro_Cale"& _ 
                "ndrier)) AND ((@IsNull_Activer_Synchro_Contact = 1 AND [Activer_Synchro_Contact]"& _ 
                " IS NULL) OR ([Activer_Synchro_Contact] = @Original_Activer_Synchro_Contact)) AN"& _ 
                "D ((@IsNull_Activer_Alerte_Notes = 1 AND [Activer_Alerte_Notes] IS NULL) OR ([Ac"& _ 
                "tiver_Alerte_Notes] = @Original_Activer_Alerte_Notes)) AND ((@IsNull_Activer_Ale"& _ 
                "rte_Connexion = 1 AND [Activer_Alerte_Connexion] IS NULL) OR ([Activer_Alerte_Co"& _ 
                "nnexion] = @Original_Activer_Alerte_Connexion)) AND ((@IsNull_Activer_Alerte_Mess"& _ 
                "ages = 1 AND [Activer_Alerte_Messages] IS NULL) OR ([Activer_Alerte_Messages] = "& _ 
                "@Original_Activer_Alerte_Messages)) AND ((@IsNull_Activer_Alerte_Activites = 1 AN"& _ 
                "D [Activer_Alerte_Activites] IS NULL) OR ([Activer_Alerte_Activites] = @Original"& _ 
                "_Activer_Alerte_Activites)) AND ((@IsNull_Activer_Alerte_Libres = 1 AND [Activer"& _ 
                "_Alerte_Libres] IS NULL) OR ([Activer_Alerte_Libres] = @Original_Activer_Alerte_"& _ 
                "Libres)) AND ((@IsNull_Alerte_transparence = 1 AND [Alerte_transparence] IS NULL"& _ 
                ") OR ([Alerte_transparence] = @Original_Alerte_transparence)) AND ((@IsNull_Aler"& _ 
                "te_delai = 1 AND [Alerte_delai] IS NULL) OR ([Alerte_delai] = @Original_Alerte_d"& _ 
                "elai)) AND ((@IsNull_Fermeture_Manuelle_Alerte_Notes = 1 AND [Fermeture_Manuelle"& _ 
                "_Alerte_Notes] IS NULL) OR ([Fermeture_Manuelle_Alerte_Notes] = @Original_Fermet"& _ 
                "ure_Manuelle_Alerte_Notes)) AND ((@IsNull_Fermeture_Manuelle_Alerte_Connexion = "& _ 
                "1 AND [Fermeture_Manuelle_Alerte_Connexion] IS NULL) OR ([Fermeture_Manuelle_Ale"& _ 
                "rte_Connexion] = @Original_Fermeture_Manuelle_Alerte_Connexion)) AND ((@IsNull_F"& _ 
                "ermeture_Manuelle_Alerte_Messages = 1 AND [Fermeture_Manuelle_Alerte_Messages] I"& _ 
                "S NULL) OR ([Fermeture_Manuelle_Alerte_Messages] = @Original_Fermeture_Manuelle_A"& _ 
                "lerte_Messages)) AND ((@IsNull_Fermeture_Manuelle_Alerte_Activites = 1 AND [Ferme"& _ 
                "ture_Manuelle_Alerte_Activites] IS NULL) OR ([Fermeture_Man"& _ 
                "uelle_Alerte_Activites] = @Original_Fermeture_Manuelle_Alerte_Activites)) AND (("& _ 
                "@IsNull_Fermeture_Manuelle_Alerte_Libres = 1 AND [Fermeture_Manuelle_Alerte_Libre"& _ 
                "s] IS NULL) OR ([Fermeture_Manuelle_Alerte_Libres] = @Original_Fermeture_Manuelle"& _ 
                "_Alerte_Libres)) AND ((@IsNull_Activer_Synchro_Message = 1 AND [Activer_Synchro_"& _ 
                "Message] IS NULL) OR ([Activer_Synchro_Message] = @Original_Activer_Synchro_Messa"& _ 
                "ge)) AND ((@IsNull_Temps_Synchro_Message = 1 AND [Temps_Synchro_Message] IS NULL"& _ 
                ") OR ([Temps_Synchro_Message] = @Original_Temps_Synchro_Message)) AND ((@IsNull_"& _ 
                "Reprendre_Message_Original = 1 AND [Reprendre_Message_Original] IS NULL) OR ([Re"& _ 
                "prendre_Message_Original] = @Original_Reprendre_Message_Original)) AND ((@IsNull"& _ 
                "_Confirmer_AR_Message = 1 AND [Confirmer_AR_Message] IS NULL) OR ([Confirmer_AR_"& _ 
                "Message] = @Original_Confirmer_AR_Message)) AND ((@IsNull_outlookMessagerieDefaut"& _ 
                " = 1 AND [outlookMessagerieDefaut] IS NULL) OR ([outlookMessagerieDefaut] = @Orig"& _ 
                "inal_outlookMessagerieDefaut)) AND ((@IsNull_PortServeur = 1 AND [PortServeur] IS"& _ 
                " NULL) OR ([PortServeur] = @Original_PortServeur)) AND ((@IsNull_Popssl = 1 AND ["& _ 
                "Popssl] IS NULL) OR ([Popssl] = @Original_Popssl)) AND ((@IsNull_GarderMessageSe"& _ 
                "rveur = 1 AND [GarderMessageServeur] IS NULL) OR ([GarderMessageServeur] = @Orig"& _ 
                "inal_GarderMessageServeur)) AND ((@IsNull_InsererSignatureMail = 1 AND [InsererS"& _ 
                "ignatureMail] IS NULL) OR ([InsererSignatureMail] = @Original_InsererSignatureMa"& _ 
                "il)) AND ((@IsNull_InsererEnteteMail = 1 AND [InsererEnteteMail] IS NULL) OR ([I"& _ 
                "nsererEnteteMail] = @Original_InsererEnteteMail)) AND ((@IsNull_OutlookSynchronis"& _ 
                "erContactsArchives = 1 AND [OutlookSynchroniserContactsArchives] IS NULL) OR ([O"& _ 
                "utlookSynchroniserContactsArchives] = @Original_OutlookSynchroniserContactsArchi"& _ 
                "ves)) AND ((@IsNull_OutlookAjouterContactsDansOutlook = 1 AND [OutlookAjouterCont"& _ 
                "actsDansOutlook] IS NULL) OR ([OutlookAjouterContactsDansOutlook] = @Original_Out"& _ 
                "lookAjouterContactsDansOutlook)) AND ((@IsNull_OutlookAjouterContactsDansValnenia"& _ 
                " = 1 AND [OutlookAjouterContactsDansValnenia] IS NULL) OR ([OutlookAjouterContact"& _ 
                "sDansValnenia] = @Original_OutlookAjouterContactsDansValnenia)) AND ((@IsNull_Out"& _ 
                "lookSupprimerContactsDansOutlook = 1 AND [OutlookSupprimerContactsDansOutlook] I"& _ 
                "S NULL) OR ([OutlookSupprimerContactsDansOutlook] = @Original_OutlookSupprimerCo"& _ 
                "ntactsDansOutlook)))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Login", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Password", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Password", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DateHeureCreation", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateHeureCreation", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateHeureCreation", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateHeureCreation", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TypeDroits", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TypeDroits", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Nom", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Nom", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Nom", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Nom", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Prenom", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Prenom", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Prenom", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Prenom", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Initiales", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Initiales", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Initiales", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Initiales", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Telephone", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Telephone", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Telephone", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Telephone", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NumeroPoste", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroPoste", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NumeroPoste", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroPoste", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Portable", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Portable", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Portable", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Portable", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Mail", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Mail", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Mail", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Mail", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_PrixHeureHT", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixHeureHT", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PrixHeureHT", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixHeureHT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Service", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Service", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Service", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Service", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdFonction", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdFonction", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdFonction", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdFonction", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DateEntree", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateEntree", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateEntree", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateEntree", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Desactive", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Desactive", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Desactive", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Desactive", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_PrixRevient", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixRevient", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PrixRevient", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixRevient", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Couleur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Couleur", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Couleur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Couleur", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NomMachine", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NomMachine", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NomMachine", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NomMachine", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Serveur_POP", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_POP", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_POP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Serveur_SMTP", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_SMTP", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Serveur_SMTP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_SMTP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Login_Serveur_POP", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login_Serveur_POP", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Login_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login_Serveur_POP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Password_Serveur_POP", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password_Serveur_POP", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Password_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password_Serveur_POP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Bal_Outlook", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Bal_Outlook", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Bal_Outlook", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Bal_Outlook", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Synchro_Calendrier", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Calendrier", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Synchro_Calendrier", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Calendrier", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Synchro_Contact", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Contact", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Synchro_Contact", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Contact", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Notes", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Notes", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Notes", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Notes", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Connexion", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Connexion", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Connexion", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Connexion", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Messages", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Messages", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Messages", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Messages", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Activites", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Activites", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Activites", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Activites", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Libres", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Libres", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Libres", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Libres", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Alerte_transparence", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_transparence", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Alerte_transparence", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_transparence", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Alerte_delai", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_delai", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Alerte_delai", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_delai", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Notes", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Notes", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Notes", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Notes", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Messages", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Messages", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Messages", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Messages", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Activites", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Activites", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Activites", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Activites", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Libres", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Libres", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Libres", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Libres", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Synchro_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Message", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Synchro_Message", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Message", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Temps_Synchro_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Temps_Synchro_Message", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Temps_Synchro_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Temps_Synchro_Message", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Reprendre_Message_Original", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Reprendre_Message_Original", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Reprendre_Message_Original", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Reprendre_Message_Original", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Confirmer_AR_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Confirmer_AR_Message", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Confirmer_AR_Message", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Confirmer_AR_Message", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_outlookMessagerieDefaut", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "outlookMessagerieDefaut", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_outlookMessagerieDefaut", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "outlookMessagerieDefaut", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_PortServeur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PortServeur", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PortServeur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PortServeur", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Popssl", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Popssl", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Popssl", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Popssl", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_GarderMessageServeur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GarderMessageServeur", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_GarderMessageServeur", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GarderMessageServeur", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_InsererSignatureMail", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererSignatureMail", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_InsererSignatureMail", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererSignatureMail", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_InsererEnteteMail", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererEnteteMail", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_InsererEnteteMail", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererEnteteMail", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_OutlookSynchroniserContactsArchives", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSynchroniserContactsArchives", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OutlookSynchroniserContactsArchives", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSynchroniserContactsArchives", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_OutlookAjouterContactsDansOutlook", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansOutlook", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OutlookAjouterContactsDansOutlook", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansOutlook", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_OutlookAjouterContactsDansValnenia", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansValnenia", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OutlookAjouterContactsDansValnenia", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansValnenia", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_OutlookSupprimerContactsDansOutlook", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSupprimerContactsDansOutlook", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OutlookSupprimerContactsDansOutlook", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSupprimerContactsDansOutlook", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[UTILISATEURS] ([Login], [Password], [DateHeureCreation], [Typ"& _ 
                "eDroits], [Nom], [Prenom], [LoginImage], [Initiales], [Telephone], [NumeroPoste]"& _ 
                ", [Portable], [Mail], [PrixHeureHT], [Service], [IdFonction], [DateEntree], [Des"& _ 
                "active], [PrixRevient], [Couleur], [NomMachine], [Serveur_POP], [Serveur_SMTP], "& _ 
                "[Login_Serveur_POP], [Password_Serveur_POP], [Bal_Outlook], [Activer_Synchro_Cal"& _ 
                "endrier], [Activer_Synchro_Contact], [Activer_Alerte_Notes], [Activer_Alerte_Conn"& _ 
                "exion], [Activer_Alerte_Messages], [Activer_Alerte_Activites], [Activer_Alerte_Li"& _ 
                "bres], [Alerte_transparence], [Alerte_delai], [Fermeture_Manuelle_Alerte_Notes], "& _ 
                "[Fermeture_Manuelle_Alerte_Connexion], [Fermeture_Manuelle_Alerte_Messages], [Fe"& _ 
                "rmeture_Manuelle_Alerte_Activites], [Fermeture_Manuelle_Alerte_Libres], [Activer"& _ 
                "_Synchro_Message], [Temps_Synchro_Message], [Reprendre_Message_Original], [Confi"& _ 
                "rmer_AR_Message], [outlookMessagerieDefaut], [PortServeur], [Popssl], [GarderMes"& _ 
                "sageServeur], [InsererSignatureMail], [SignatureMail], [EnteteMail], [InsererEnt"& _ 
                "eteMail], [optionsSynchroContactsGmail], [optionsSynchroCalendrierGmail], [Droits"& _ 
                "Calendrier], [OutlookDossiersSynchronisation], [OutlookSynchroniserContactsArchiv"& _ 
                "es], [OutlookAjouterContactsDansOutlook], [OutlookAjouterContactsDansValnenia], ["& _ 
                "OutlookSupprimerContactsDansOutlook], [OutlookDossierAjoutContact]) VALUES (@Logi"& _ 
                "n, @Password, @DateHeureCreation, @TypeDroits, @Nom, @Prenom, @LoginImage, @Init"& _ 
                "iales, @Telephone, @NumeroPoste, @Portable, @Mail, @PrixHeureHT, @Service, @IdFo"& _ 
                "nction, @DateEntree, @Desactive, @PrixRevient, @Couleur, @NomMachine, @Serveur_P"& _ 
                "OP, @Serveur_SMTP, @Login_Serveur_POP, @Password_Serveur_POP, @Bal_Outlook, @Act"& _ 
                "iver_Synchro_Calendrier, @Activer_Synchro_Contact, @Activer_Alerte_Notes, @Activ"& _ 
                "er_Alerte_Connexion, @Activer_Alerte_Messages, @Activer_Alerte_Activites, @Active"& _ 
                "r_Alerte_Libres, @Alerte_transparence, @Alerte_delai, @Fermeture_Manuelle_Alerte_"& _ 
                "Notes, @Fermeture_Manuelle_Alerte_Connexion, @Fermeture_Manuelle_Alerte_Messages,"& _ 
                " @Fermeture_Manuelle_Alerte_Activites, @Fermeture_Manuelle_Alerte_Libres, @Activ"& _ 
                "er_Synchro_Message, @Temps_Synchro_Message, @Reprendre_Message_Original, @Confir"& _ 
                "mer_AR_Message, @outlookMessagerieDefaut, @PortServeur, @Popssl, @GarderMessageS"& _ 
                "erveur, @InsererSignatureMail, @SignatureMail, @EnteteMail, @InsererEnteteMail, "& _ 
                "@optionsSynchroContactsGmail, @optionsSynchroCalendrierGmail, @DroitsCalendrier,"& _ 
                " @OutlookDossiersSynchronisation, @OutlookSynchroniserContactsArchives, @Outlook"& _ 
                "AjouterContactsDansOutlook, @OutlookAjouterContactsDansValnenia, @OutlookSupprim"& _ 
                "erContactsDansOutlook, @OutlookDossierAjoutContact);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "SELECT Login, Password, DateHeureCreation, TypeDroits, Nom, Prenom, LoginImage, "& _ 
                "Initiales, Telephone, NumeroPoste, Portable, Mail, PrixHeureHT, Service, IdFoncti"& _ 
                "on, DateEntree, Desactive, PrixRevient, Couleur, NomMachine, Serveur_POP, Serveur"& _ 
                "_SMTP, Login_Serveur_POP, Password_Serveur_POP, Bal_Outlook, Activer_Synchro_Calen"& _ 
                "drier, Activer_Synchro_Contact, Activer_Alerte_Notes, Activer_Alerte_Connexion, A"& _ 
                "ctiver_Alerte_Messages, Activer_Alerte_Activites, Activer_Alerte_Libres, Alerte_t"& _ 
                "ransparence, Alerte_delai, Fermeture_Manuelle_Alerte_Notes, Fermeture_Manuelle_Al"& _ 
                "erte_Connexion, Fermeture_Manuelle_Alerte_Messages, Fermeture_Manuelle_Alerte_Act"& _ 
                "ivites, Fermeture_Manuelle_Alerte_Libres, Activer_Synchro_Message, Temps_Synchro_"& _ 
                "Message, Reprendre_Message_Original, Confirmer_AR_Message, outlookMessagerieDefau"& _ 
                "t, PortServeur, Popssl, GarderMessageServeur, InsererSignatureMail, SignatureMail"& _ 
                ", EnteteMail, InsererEnteteMail, optionsSynchroContactsGmail, optionsSynchroCalen"& _ 
                "drierGmail, DroitsCalendrier, OutlookDossiersSynchronisation, OutlookSynchroniser"& _ 
                "ContactsArchives, OutlookAjouterContactsDansOutlook, OutlookAjouterContactsDans"& _ 
                "Valnenia, OutlookSupprimerContactsDansOutlook, OutlookDossierAjoutContact FROM UTIL"& _ 
                "ISATEURS WHERE (Login = @Login)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Login", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Password", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateHeureCreation", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateHeureCreation", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TypeDroits", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TypeDroits", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Nom", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Nom", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prenom", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Prenom", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginImage", Global.System.Data.SqlDbType.Image, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LoginImage", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Initiales", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Initiales", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Telephone", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Telephone", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumeroPoste", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroPoste", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Portable", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Portable", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Mail", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Mail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PrixHeureHT", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixHeureHT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Service", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Service", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdFonction", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdFonction", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateEntree", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateEntree", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Desactive", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Desactive", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PrixRevient", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixRevient", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Couleur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Couleur", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomMachine", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NomMachine", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_POP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Serveur_SMTP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_SMTP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Login_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login_Serveur_POP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Password_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password_Serveur_POP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Bal_Outlook", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Bal_Outlook", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Synchro_Calendrier", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Calendrier", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Synchro_Contact", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Contact", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Notes", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Notes", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Connexion", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Connexion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Messages", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Messages", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Activites", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Activites", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Libres", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Libres", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Alerte_transparence", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_transparence", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Alerte_delai", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_delai", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Notes", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Notes", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Messages", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Messages", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Activites", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Activites", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Libres", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Libres", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Synchro_Message", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Message", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Temps_Synchro_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Temps_Synchro_Message", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Reprendre_Message_Original", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Reprendre_Message_Original", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Confirmer_AR_Message", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Confirmer_AR_Message", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@outlookMessagerieDefaut", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "outlookMessagerieDefaut", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PortServeur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PortServeur", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Popssl", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Popssl", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@GarderMessageServeur", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GarderMessageServeur", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@InsererSignatureMail", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererSignatureMail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SignatureMail", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SignatureMail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EnteteMail", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EnteteMail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@InsererEnteteMail", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererEnteteMail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@optionsSynchroContactsGmail", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "optionsSynchroContactsGmail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@optionsSynchroCalendrierGmail", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "optionsSynchroCalendrierGmail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DroitsCalendrier", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DroitsCalendrier", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookDossiersSynchronisation", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookDossiersSynchronisation", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookSynchroniserContactsArchives", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSynchroniserContactsArchives", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookAjouterContactsDansOutlook", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansOutlook", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookAjouterContactsDansValnenia", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansValnenia", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookSupprimerContactsDansOutlook", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSupprimerContactsDansOutlook", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookDossierAjoutContact", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookDossierAjoutContact", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[UTILISATEURS] SET [Login] = @Login, [Password] = @Password, [DateH"& _ 
                "eureCreation] = @DateHeureCreation, [TypeDroits] = @TypeDroits, [Nom] = @Nom, [P"& _ 
                "renom] = @Prenom, [LoginImage] = @LoginImage, [Initiales] = @Initiales, [Telepho"& _ 
                "ne] = @Telephone, [NumeroPoste] = @NumeroPoste, [Portable] = @Portable, [Mail] ="& _ 
                " @Mail, [PrixHeureHT] = @PrixHeureHT, [Service] = @Service, [IdFonction] = @IdFo"& _ 
                "nction, [DateEntree] = @DateEntree, [Desactive] = @Desactive, [PrixRevient] = @P"& _ 
                "rixRevient, [Couleur] = @Couleur, [NomMachine] = @NomMachine, [Serveur_POP] = @S"& _ 
                "erveur_POP, [Serveur_SMTP] = @Serveur_SMTP, [Login_Serveur_POP] = @Login_Serveur_"& _ 
                "POP, [Password_Serveur_POP] = @Password_Serveur_POP, [Bal_Outlook] = @Bal_Outloo"& _ 
                "k, [Activer_Synchro_Calendrier] = @Activer_Synchro_Calendrier, [Activer_Synchro_"& _ 
                "Contact] = @Activer_Synchro_Contact, [Activer_Alerte_Notes] = @Activer_Alerte_No"& _ 
                "tes, [Activer_Alerte_Connexion] = @Activer_Alerte_Connexion, [Activer_Alerte_Mes"& _ 
                "sages] = @Activer_Alerte_Messages, [Activer_Alerte_Activites] = @Activer_Alerte_"& _ 
                "Activites, [Activer_Alerte_Libres] = @Activer_Alerte_Libres, [Alerte_transparenc"& _ 
                "e] = @Alerte_transparence, [Alerte_delai] = @Alerte_delai, [Fermeture_Manuelle_Al"& _ 
                "erte_Notes] = @Fermeture_Manuelle_Alerte_Notes, [Fermeture_Manuelle_Alerte_Conne"& _ 
                "xion] = @Fermeture_Manuelle_Alerte_Connexion, [Fermeture_Manuelle_Alerte_Message"& _ 
                "s] = @Fermeture_Manuelle_Alerte_Messages, [Fermeture_Manuelle_Alerte_Activites] ="& _ 
                " @Fermeture_Manuelle_Alerte_Activites, [Fermeture_Manuelle_Alerte_Libres] = @Fer"& _ 
                "meture_Manuelle_Alerte_Libres, [Activer_Synchro_Message] = @Activer_Synchro_Mess"& _ 
                "age, [Temps_Synchro_Message] = @Temps_Synchro_Message, [Reprendre_Message_Origina"& _ 
                "l] = @Reprendre_Message_Original, [Confirmer_AR_Message] = @Confirmer_AR_Message"& _ 
                ", [outlookMessagerieDefaut] = @outlookMessagerieDefaut, [PortServeur] = @PortSer"& _ 
                "veur, [Popssl] = @Popssl, [GarderMessageServeur] = @GarderMessageServeur, [Insere"& _ 
                "rSignatureMail] = @InsererSignatureMail, [SignatureMail] = @SignatureMail, [Ente"& _ 
                "teMail] = @EnteteMail, [InsererEnteteMail] = @InsererEnteteMail, [optionsSynchro"& _ 
                "ContactsGmail] = @optionsSynchroContactsGmail, [optionsSynchroCalendrierGmail] = "& _ 
                "@optionsSynchroCalendrierGmail, [DroitsCalendrier] = @DroitsCalendrier, [OutlookD"& _ 
                "ossiersSynchronisation] = @OutlookDossiersSynchronisation, [OutlookSynchroniserC"& _ 
                "ontactsArchives] = @OutlookSynchroniserContactsArchives, [OutlookAjouterContactsD"& _ 
                "ansOutlook] = @OutlookAjouterContactsDansOutlook, [OutlookAjouterContactsDans"& _ 
                "Valnenia] = @OutlookAjouterContactsDansValnenia, [OutlookSupprimerContactsDansOutlook"& _ 
                "] = @OutlookSupprimerContactsDansOutlook, [OutlookDossierAjoutContact] = @Outlook"& _ 
                "DossierAjoutContact WHERE (([Login] = @Original_Login) AND ((@IsNull_Password = 1"& _ 
                " AND [Password] IS NULL) OR ([Password] = @Original_Password)) AND ((@IsNull_Date"& _ 
                "HeureCreation = 1 AND [DateHeureCreation] IS NULL) OR ([DateHeureCreation] = @Ori"& _ 
                "ginal_DateHeureCreation)) AND ([TypeDroits] = @Original_TypeDroits) AND ((@IsNull"& _ 
                "_Nom = 1 AND [Nom] IS NULL) OR ([Nom] = @Original_Nom)) AND ((@IsNull_Prenom = 1"& _ 
                " AND [Prenom] IS NULL) OR ([Prenom] = @Original_Prenom)) AND ((@IsNull_Initiales"& _ 
                " = 1 AND [Initiales] IS NULL) OR ([Initiales] = @Original_Initiales)) AND ((@IsN"& _ 
                "ull_Telephone = 1 AND [Telephone] IS NULL) OR ([Telephone] = @Original_Telephone"& _ 
                ")) AND ((@IsNull_NumeroPoste = 1 AND [NumeroPoste] IS NULL) OR ([NumeroPoste] = @"& _ 
                "Original_NumeroPoste)) AND ((@IsNull_Portable = 1 AND [Portable] IS NULL) OR ([P"& _ 
                "ortable] = @Original_Portable)) AND ((@IsNull_Mail = 1 AND [Mail] IS NULL) OR (["& _ 
                "Mail] = @Original_Mail)) AND ((@IsNull_PrixHeureHT = 1 AND [PrixHeureHT] IS NULL"& _ 
                ") OR ([PrixHeureHT] = @Original_PrixHeureHT)) AND ((@IsNull_Service = 1 AND [Ser"& _ 
                "vice] IS NULL) OR ([Service] = @Original_Service)) AND ((@IsNull_IdFonction = 1 A"& _ 
                "ND [IdFonction] IS NULL) OR ([IdFonction] = @Original_IdFonction)) AND ((@IsNull"& _ 
                "_DateEntree = 1 AND [DateEntree] IS NULL) OR ([DateEntree] = @Original_DateEntre"& _ 
                "e)) AND ((@IsNull_Desactive = 1 AND [Desactive] IS NULL) OR ([Desactive] = @Orig"& _ 
                "inal_Desactive)) AND ((@IsNull_PrixRevient = 1 AND [PrixRevient] IS NULL) OR ([P"& _ 
                "rixRevient] = @Original_PrixRevient)) AND ((@IsNull_Couleur = 1 AND [Couleur] IS"& _ 
                " NULL) OR ([Couleur] = @Original_Couleur)) AND ((@IsNull_NomMachine = 1 AND [Nom"& _ 
                "Machine] IS NULL) OR ([NomMachine] = @Original_NomMachine)) AND ((@IsNull_Serveu"& _ 
                "r_POP = 1 AND [Serveur_POP] IS NULL) OR ([Serveur_POP] = @Original_Serveur_POP))"& _ 
                " AND ((@IsNull_Serveur_SMTP = 1 AND [Serveur_SMTP] IS NULL) OR ([Serveur_SMTP] ="& _ 
                " @Original_Serveur_SMTP)) AND ((@IsNull_Login_Serveur_POP = 1 AND [Login_Serveur"& _ 
                "_POP] IS NULL) OR ([Login_Serveur_POP] = @Original_Login_Serveur_POP)) AND ((@IsN"& _ 
                "ull_Password_Serveur_POP = 1 AND [Password_Serveur_POP] IS NULL) OR ([Password_S"& _ 
                "erveur_POP] = @Original_Password_Serveur_POP)) AND ((@IsNull_Bal_Outlook = 1 AND "& _ 
                "[Bal_Outlook] IS NULL) OR ([Bal_Outlook] = @Original_Bal_Outlook)) AND ((@IsNull"& _ 
                "_Activer_Synchro_Calendrier = 1 AND [Activer_Synchro_Calendrier] IS NULL) OR ([A"& _ 
                "ctiver_Synchro_Calendrier] = @Original_Activer_Synchro_Calendrier)) AND ((@IsNul"& _ 
                "l_Activer_Synchro_Contact = 1 AND [Activer_Synchro_Contact] IS NULL) OR ([Activ"& _ 
                "er_Synchro_Contact] = @Original_Activer_Synchro_Contact)) AND ((@IsNull_Activer_A"& _ 
                "lerte_Notes = 1 AND [Activer_Alerte_Notes] IS NULL) OR ([Activer_Alerte_Notes] ="& _ 
                " @Original_Activer_Alerte_Notes)) AND ((@IsNull_Activer_Alerte_Connexion = 1 AND"& _ 
                " [Activer_Alerte_Connexion] IS NULL) OR ([Activer_Alerte_Connexion] = @Original_"& _ 
                "Activer_Alerte_Connexion)) AND ((@IsNull_Activer_Alerte_Messages = 1 AND [Activer"& _ 
                "_Alerte_Messages] IS NULL) OR ([Activer_Alerte_Messages] = @Original_Activer_Ale"& _ 
                "rte_Messages)) AND ((@IsNull_Activer_Alerte_Activites = 1 AND [Activer_Alerte_Ac"& _ 
                "tivites] IS NULL) OR ([Activer_Alerte_Activites] = @Original_Activer_Alerte_Activ"& _ 
                "ites)) AND ((@IsNull_Activer_Alerte_Libres = 1 AND [Activer_Alerte_Libres] IS NUL"& _ 
                "L) OR ([Activer_Alerte_Libres] = @Original_Activer_Alerte_Libres)) AND ((@IsNull"& _ 
                "_Alerte_transparence = 1 AND [Alerte_transparence] IS NULL) OR ([Alerte_transpare"& _ 
                "nce] = @Original_Alerte_transparence)) AND ((@IsNull_Alerte_delai = 1 AND [Alerte"& _ 
                "_delai] IS NULL) OR ([Alerte_delai] = @Original_Alerte_delai)) AND ((@IsNull_Ferm"& _ 
                "eture_Manuelle_Alerte_Notes = 1 AND [Fermeture_Manuelle_Alerte_Notes] IS NULL) O"& _ 
                "R ([Fermeture_Manuelle_Alerte_Notes] = @Original_Fermeture_Manuelle_Alerte_Notes"& _ 
                ")) AND ((@IsNull_Fermeture_Manuelle_Alerte_Connexion = 1 AND [Fermeture_Manuelle"& _ 
                "_Alerte_Connexion] IS NULL) OR ([Fermeture_Manuelle_Alerte_Connexion] = @Origina"& _ 
                "l_Fermeture_Manuelle_Alerte_Connexion)) AND ((@IsNull_Fermeture_Manuelle_Alerte_"& _ 
                "Messages = 1 AND [Fermeture_Manuelle_Alerte_Messages] IS NULL) OR ([Fermeture_Ma"& _ 
                "nuelle_Alerte_Messages] = @Original_Fermeture_Manuelle_Alerte_Messages)) AND ((@"& _ 
                "IsNull_Fermeture_Manuelle_Alerte_Activites = 1 AND [Fermeture_Manuelle_Alerte_Ac"& _ 
                "tivites] IS NULL) OR ([Fermeture_Manuelle_Alerte_Activites] = @Original_Fermeture"& _ 
                "_Manuelle_Alerte_Activites)) AND ((@IsNull_Fermeture_Manuelle_Alerte_Libres = 1 "& _ 
                "AND [Fermeture_Manuelle_Alerte_Libres] IS NULL) OR ([Fermeture_Manuelle_Alerte_Li"& _ 
                "bres] = @Original_Fermeture_Manuelle_Alerte_Libres)) AND ((@IsNull_Activer_Synchr"& _ 
                "o_Message = 1 AND [Activer_Synchro_Message] IS NULL) OR ([Activer_Synchro_Message"& _ 
                "] = @Original_Activer_Synchro_Message)) AND ((@IsNull_Temps_Synchro_Message = 1 "& _ 
                "AND [Temps_Synchro_Message] IS NULL) OR ([Temps_Synchro_Message] = @Original_Tem"& _ 
                "ps_Synchro_Message)) AND ((@IsNull_Reprendre_Message_Original = 1 AND [Reprendre"& _ 
                "_Message_Original] IS NULL) OR ([Reprendre_Message_Original] = @Original_Reprend"& _ 
                "re_Message_Original)) AND ((@IsNull_Confirmer_AR_Message = 1 AND [Confirmer_AR_Me"& _ 
                "ssage] IS NULL) OR ([Confirmer_AR_Message] = @Original_Confirmer_AR_Message)) AN"& _ 
                "D ((@IsNull_outlookMessagerieDefaut = 1 AND [outlookMessagerieDefaut] IS NULL) O"& _ 
                "R ([outlookMessagerieDefaut] = @Original_outlookMessagerieDefaut)) AND ((@IsNull"& _ 
                "_PortServeur = 1 AND [PortServeur] IS NULL) OR ([PortServeur] = @Original_PortSe"& _ 
                "rveur)) AND ((@IsNull_Popssl = 1 AND [Popssl] IS NULL) OR ([Popssl] = @Original_"& _ 
                "Popssl)) AND ((@IsNull_GarderMessageServeur = 1 AND [GarderMessageServeur] IS NUL"& _ 
                "L) OR ([GarderMessageServeur] = @Original_GarderMessageServeur)) AND ((@IsNull_In"& _ 
                "sererSignatureMail = 1 AND [InsererSignatureMail] IS NULL) OR ([InsererSignatureM"& _ 
                "ail] = @Original_InsererSignatureMail)) AND ((@IsNull_InsererEnteteMail = 1 AND ["& _ 
                "InsererEnteteMail] IS NULL) OR ([InsererEnteteMail] = @Original_InsererEnteteMail"& _ 
                ")) AND ((@IsNull_OutlookSynchroniserContactsArchives = 1 AND [OutlookSynchroniser"& _ 
                "ContactsArchives] IS NULL) OR ([OutlookSynchroniserContactsArchives] = @Original_"& _ 
                "OutlookSynchroniserContactsArchives)) AND ((@IsNull_OutlookAjouterContactsDansOut"& _ 
                "look = 1 AND [OutlookAjouterContactsDansOutlook] IS NULL) OR ([OutlookAjouterCont"& _ 
                "actsDansOutlook] = @Original_OutlookAjouterContactsDansOutlook)) AND ((@IsNull_Ou"& _ 
                "tlookAjouterContactsDansValnenia = 1 AND [OutlookAjouterContactsDansValnenia] IS "& _ 
                "NULL) OR ([OutlookAjouterContactsDansValnenia] = @Original_OutlookAjouterContacts"& _ 
                "DansValnenia)) AND ((@IsNull_OutlookSupprimerContactsDansOutlook = 1 AND [Outlook"& _ 
                "SupprimerContactsDansOutlook] IS NULL) OR ([OutlookSupprimerContactsDansOutlook]"& _ 
                " = @Original_OutlookSupprimerContactsDansOutlook)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT Login, Password,"& _ 
                " DateHeureCreation, TypeDroits, Nom, Prenom, LoginImage, Initiales, Telephone, Nu"& _ 
                "meroPoste, Portable, Mail, PrixHeureHT, Service, IdFonction, DateEntree, Desactiv"& _ 
                "e, PrixRevient, Couleur, NomMachine, Serveur_POP, Serveur_SMTP, Login_Serveur_POP"& _ 
                ", Password_Serveur_POP, Bal_Outlook, Activer_Synchro_Calendrier, Activer_Synchro_"& _ 
                "Contact, Activer_Alerte_Notes, Activer_Alerte_Connexion, Activer_Alerte_Messages,"& _ 
                " Activer_Alerte_Activites, Activer_Alerte_Libres, Alerte_transparence, Alerte_del"& _ 
                "ai, Fermeture_Manuelle_Alerte_Notes, Fermeture_Manuelle_Alerte_Connexion, Ferme"& _ 
                "ture_Manuelle_Alerte_Messages, Fermeture_Manuelle_Alerte_Activites, Fermeture_Ma"& _ 
                "nuelle_Alerte_Libres, Activer_Synchro_Message, Temps_Synchro_Message, Reprendre_"& _ 
                "Message_Original, Confirmer_AR_Message, outlookMessagerieDefaut, PortServeur, Pop"& _ 
                "ssl, GarderMessageServeur, InsererSignatureMail, SignatureMail, EnteteMail, Inser"& _ 
                "erEnteteMail, optionsSynchroContactsGmail, optionsSynchroCalendrierGmail, DroitsC"& _ 
                "alendrier, OutlookDossiersSynchronisation, OutlookSynchroniserContactsArchives, O"& _ 
                "utlookAjouterContactsDansOutlook, OutlookAjouterContactsDansValnenia, OutlookSuppr"& _ 
                "imerContactsDansOutlook, OutlookDossierAjoutContact FROM UTILISATEURS WHERE (Log"& _ 
                "in = @Login)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Login", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Password", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateHeureCreation", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateHeureCreation", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TypeDroits", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TypeDroits", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Nom", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Nom", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prenom", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Prenom", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginImage", Global.System.Data.SqlDbType.Image, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LoginImage", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Initiales", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Initiales", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Telephone", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Telephone", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumeroPoste", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroPoste", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Portable", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Portable", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Mail", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Mail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PrixHeureHT", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixHeureHT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Service", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Service", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdFonction", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdFonction", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateEntree", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateEntree", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Desactive", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Desactive", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PrixRevient", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixRevient", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Couleur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Couleur", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomMachine", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NomMachine", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_POP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Serveur_SMTP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_SMTP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Login_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login_Serveur_POP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Password_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password_Serveur_POP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Bal_Outlook", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Bal_Outlook", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Synchro_Calendrier", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Calendrier", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Synchro_Contact", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Contact", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Notes", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Notes", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Connexion", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Connexion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Messages", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Messages", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Activites", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Activites", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Alerte_Libres", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Libres", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Alerte_transparence", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_transparence", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Alerte_delai", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_delai", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Notes", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Notes", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Messages", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Messages", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Activites", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Activites", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fermeture_Manuelle_Alerte_Libres", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Libres", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Activer_Synchro_Message", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Message", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Temps_Synchro_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Temps_Synchro_Message", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Reprendre_Message_Original", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Reprendre_Message_Original", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Confirmer_AR_Message", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Confirmer_AR_Message", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@outlookMessagerieDefaut", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "outlookMessagerieDefaut", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PortServeur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PortServeur", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Popssl", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Popssl", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@GarderMessageServeur", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GarderMessageServeur", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@InsererSignatureMail", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererSignatureMail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SignatureMail", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SignatureMail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EnteteMail", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EnteteMail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@InsererEnteteMail", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererEnteteMail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@optionsSynchroContactsGmail", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "optionsSynchroContactsGmail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@optionsSynchroCalendrierGmail", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "optionsSynchroCalendrierGmail", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DroitsCalendrier", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DroitsCalendrier", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookDossiersSynchronisation", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookDossiersSynchronisation", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookSynchroniserContactsArchives", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSynchroniserContactsArchives", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookAjouterContactsDansOutlook", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansOutlook", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookAjouterContactsDansValnenia", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansValnenia", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookSupprimerContactsDansOutlook", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSupprimerContactsDansOutlook", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OutlookDossierAjoutContact", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookDossierAjoutContact", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Login", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Password", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Password", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DateHeureCreation", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateHeureCreation", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateHeureCreation", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateHeureCreation", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TypeDroits", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TypeDroits", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Nom", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Nom", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Nom", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Nom", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Prenom", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Prenom", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Prenom", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Prenom", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Initiales", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Initiales", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Initiales", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Initiales", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Telephone", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Telephone", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Telephone", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Telephone", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NumeroPoste", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroPoste", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NumeroPoste", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroPoste", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Portable", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Portable", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Portable", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Portable", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Mail", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Mail", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Mail", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Mail", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_PrixHeureHT", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixHeureHT", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PrixHeureHT", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixHeureHT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Service", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Service", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Service", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Service", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdFonction", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdFonction", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdFonction", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IdFonction", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DateEntree", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateEntree", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateEntree", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DateEntree", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Desactive", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Desactive", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Desactive", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Desactive", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_PrixRevient", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixRevient", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PrixRevient", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PrixRevient", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Couleur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Couleur", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Couleur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Couleur", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NomMachine", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NomMachine", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NomMachine", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NomMachine", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Serveur_POP", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_POP", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_POP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Serveur_SMTP", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_SMTP", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Serveur_SMTP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Serveur_SMTP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Login_Serveur_POP", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login_Serveur_POP", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Login_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Login_Serveur_POP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Password_Serveur_POP", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password_Serveur_POP", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Password_Serveur_POP", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Password_Serveur_POP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Bal_Outlook", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Bal_Outlook", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Bal_Outlook", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Bal_Outlook", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Synchro_Calendrier", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Calendrier", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Synchro_Calendrier", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Calendrier", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Synchro_Contact", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Contact", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Synchro_Contact", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Contact", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Notes", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Notes", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Notes", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Notes", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Connexion", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Connexion", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Connexion", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Connexion", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Messages", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Messages", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Messages", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Messages", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Activites", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Activites", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Activites", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Activites", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Alerte_Libres", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Libres", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Alerte_Libres", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Alerte_Libres", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Alerte_transparence", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_transparence", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Alerte_transparence", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_transparence", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Alerte_delai", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_delai", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Alerte_delai", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Alerte_delai", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Notes", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Notes", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Notes", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Notes", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Connexion", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Messages", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Messages", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Messages", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Messages", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Activites", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Activites", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Activites", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Activites", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Fermeture_Manuelle_Alerte_Libres", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Libres", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Fermeture_Manuelle_Alerte_Libres", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fermeture_Manuelle_Alerte_Libres", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Activer_Synchro_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Message", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Activer_Synchro_Message", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Activer_Synchro_Message", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Temps_Synchro_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Temps_Synchro_Message", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Temps_Synchro_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Temps_Synchro_Message", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Reprendre_Message_Original", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Reprendre_Message_Original", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Reprendre_Message_Original", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Reprendre_Message_Original", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Confirmer_AR_Message", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Confirmer_AR_Message", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Confirmer_AR_Message", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Confirmer_AR_Message", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_outlookMessagerieDefaut", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "outlookMessagerieDefaut", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_outlookMessagerieDefaut", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "outlookMessagerieDefaut", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_PortServeur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PortServeur", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PortServeur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PortServeur", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Popssl", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Popssl", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Popssl", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Popssl", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_GarderMessageServeur", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GarderMessageServeur", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_GarderMessageServeur", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GarderMessageServeur", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_InsererSignatureMail", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererSignatureMail", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_InsererSignatureMail", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererSignatureMail", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_InsererEnteteMail", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererEnteteMail", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_InsererEnteteMail", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "InsererEnteteMail", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_OutlookSynchroniserContactsArchives", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSynchroniserContactsArchives", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OutlookSynchroniserContactsArchives", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSynchroniserContactsArchives", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_OutlookAjouterContactsDansOutlook", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansOutlook", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OutlookAjouterContactsDansOutlook", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansOutlook", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_OutlookAjouterContactsDansValnenia", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansValnenia", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OutlookAjouterContactsDansValnenia", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookAjouterContactsDansValnenia", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_OutlookSupprimerContactsDansOutlook", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSupprimerContactsDansOutlook", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OutlookSupprimerContactsDansOutlook", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OutlookSupprimerContactsDansOutlook", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
    End Class
    
End Namespace
