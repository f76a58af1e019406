' Shared helpers for the messages module. They build the SQL Server connections from a
' configuration table, list active users, convert RTF to HTML, create temporary folders and unique
' file names, set up the French spell checker and map scheduler recurrences onto iCalendar rules.
' Lire_Table_Config has to run before anything uses the messages database: it reads that
' database's name from the main database's configuration table and stores both connection strings
' in the connection record and in My.Settings. Most failures are shown through MessageErreur
' rather than thrown, so callers get Nothing, a partial result or their own input back.
Imports System.Math
Imports System.Uri
Imports System.Text
Imports System.Reflection
Imports System.Net.Mail
Imports System.IO
Imports System.Globalization
Imports System.Windows.Forms
Imports Microsoft.Exchange.WebServices.Data
Imports Microsoft.Exchange.WebServices.Autodiscover
Imports Microsoft.SqlServer.Management.Smo

Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker


Module Fonctions


    ''' <summary>
    ''' Used as the window part of the error caption, for example "Fonctions [Lister_Utilisateur]".
    ''' </summary>
    Private Const MSG_TITLE As String = "Fonctions"

    ''' <summary>
    ''' The week of the month of a recurrence as the rule's BYSETPOS: 1 to 4, and -1 for the last.
    ''' </summary>
    Friend Sub AjouterSemaineDuMois(ByVal _Regle As DDay.iCal.RecurrencePattern, ByVal _Semaine As DevExpress.XtraScheduler.WeekOfMonth)
        ' Any other WeekOfMonth value falls through every case and leaves BySetPosition unchanged.
        Select Case _Semaine
            Case DevExpress.XtraScheduler.WeekOfMonth.First
                _Regle.BySetPosition.Add(1)
            Case DevExpress.XtraScheduler.WeekOfMonth.Second
                _Regle.BySetPosition.Add(2)
            Case DevExpress.XtraScheduler.WeekOfMonth.Third
                _Regle.BySetPosition.Add(3)
            Case DevExpress.XtraScheduler.WeekOfMonth.Fourth
                _Regle.BySetPosition.Add(4)
            Case DevExpress.XtraScheduler.WeekOfMonth.Last
                _Regle.BySetPosition.Add(-1)
        End Select
    End Sub

    Friend Sub MessageErreur(ByVal str_Message As String, ByVal str_Fenetre As String, ByVal str_Titre As String, Optional ByVal Type_Icone As MessageBoxIcon = MessageBoxIcon.Error)
        ' The caption combines both names, so MessageErreur("x", "FONCTIONS", "Lire_Table_Config")
        ' shows "FONCTIONS [Lire_Table_Config]" above the fixed French intro line, a blank line
        ' and the message.
        XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbNewLine & vbNewLine & str_Message, str_Fenetre & " [" & str_Titre & "]", MessageBoxButtons.OK, Type_Icone)
    End Sub


    ''' <summary>
    ''' Doubles every apostrophe so the text can sit inside a SQL string literal: "l'eau" becomes
    ''' "l''eau". An empty string is returned as it is.
    ''' </summary>
    Friend Function DoubleQuote(ByVal strText As String) As String
        If strText <> "" Then
            strText = Replace(strText, "'", "''")
        End If
        DoubleQuote = strText
    End Function

    Friend Sub Lire_Table_Config(ByRef _Connexion As Defaut.tConnexion, ByRef _Messages As MesMessages)

        ' Counts the stage reached (1 main connection, 2 reading the configuration, 3 building the
        ' messages connection) so the error message shows where the failure happened.
        Dim Etape As Integer = 0
        Try

            Etape += 1
            Dim CRCSQLConnectionstringbuilder As New SqlClient.SqlConnectionStringBuilder
            CRCSQLConnectionstringbuilder.DataSource = _Connexion.str_Nom_Serveur
            CRCSQLConnectionstringbuilder.Password = My.Settings.SQLSERVER_Password
            CRCSQLConnectionstringbuilder.UserID = "sa"
            CRCSQLConnectionstringbuilder.IntegratedSecurity = False ''Le  SQL COMPACT  ne supporte pas l'intégration au serveur
            CRCSQLConnectionstringbuilder.InitialCatalog = _Connexion.str_Nom_Base_Donnees
            _Connexion.Connection = New SqlClient.SqlConnection(CRCSQLConnectionstringbuilder.ConnectionString)
            _Connexion.str_Chaine_Connexion = CRCSQLConnectionstringbuilder.ConnectionString
            ' The main connection is opened only for the configuration read and is closed again
            ' below.
            _Connexion.Connection.Open()

            Etape += 1
            ' connexion pour aller lire les éléments du registre
            Dim oCmd As New SqlClient.SqlCommand("SELECT TOP 1 * FROM " & Declaration.tTableValneNia.TBL_CONFIG, _Connexion.Connection)
            Dim oReader As SqlClient.SqlDataReader = oCmd.ExecuteReader

            ' TOP 1 limits this loop to one pass at most. If the table is empty, neither the
            ' messages database name nor Repertoire_Messages is touched.
            While oReader.Read
                If (Not oReader("MESSAGE_Associe") Is DBNull.Value) Then
                    _Connexion.str_Messages_Nom_Base_Donnees = oReader("MESSAGE_Associe").ToString
                End If
                If (Not oReader("SS_DOSSIER_MESSAGES") Is DBNull.Value) Then
                    _Messages.Repertoire_Messages = oReader("SS_DOSSIER_MESSAGES").ToString
                Else
                    _Messages.Repertoire_Messages = ""
                End If
            End While
            oReader.Close()
            _Connexion.Connection.Close()

            Etape += 1
            Dim MessagesSQLConnectionstringbuilder As New SqlClient.SqlConnectionStringBuilder
            MessagesSQLConnectionstringbuilder.DataSource = _Connexion.str_Nom_Serveur
            MessagesSQLConnectionstringbuilder.Password = My.Settings.SQLSERVER_Password
            MessagesSQLConnectionstringbuilder.UserID = "sa"
            MessagesSQLConnectionstringbuilder.IntegratedSecurity = False ''Le  SQL COMPACT  ne supporte pas l'intégration au serveur
            ' Relies on the name read at stage 2. Messages_Connection is only created here and is
            ' never opened.
            MessagesSQLConnectionstringbuilder.InitialCatalog = _Connexion.str_Messages_Nom_Base_Donnees
            _Connexion.Messages_Connection = New SqlClient.SqlConnection(MessagesSQLConnectionstringbuilder.ConnectionString)
            _Connexion.str_Messages_Chaine_Connexion = MessagesSQLConnectionstringbuilder.ConnectionString

            My.Settings("MESSAGE_ConnectionString") = _Connexion.str_Messages_Chaine_Connexion
            ' The CRC and VALNENIA settings both receive the main database's connection string.
            My.Settings("CRC_ConnectionString") = _Connexion.str_Chaine_Connexion
            My.Settings("VALNENIA_ConnectionString") = _Connexion.str_Chaine_Connexion

        Catch ex As Exception
            ' Closes the main connection if the failure happened while it was still open. Closing
            ' an already closed connection is harmless.
            If _Connexion.Connection IsNot Nothing Then _Connexion.Connection.Close()
            MessageErreur(_Connexion.str_Nom_Serveur & " / " & _Connexion.str_Nom_Base_Donnees & vbNewLine &
                          Etape & vbNewLine & ex.Message, "FONCTIONS", "Lire_Table_Config", MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the non-disabled users of str_Base on str_Serveur, each built from its reader row.
    ''' If the query step fails, the list built so far is returned; if setting up the connection
    ''' fails, Nothing is returned.
    ''' </summary>
    Friend Function Lister_Utilisateur(ByRef _Connexion As Defaut.tConnexion, ByVal str_Serveur As String, ByVal str_Base As String) As List(Of cls_Utilisateur)

        Dim m_Serveur As Server = Nothing
        Try
            Dim Retour As New List(Of cls_Utilisateur)

            Dim MessagesSQLConnectionstringbuilder As New SqlClient.SqlConnectionStringBuilder
            MessagesSQLConnectionstringbuilder.DataSource = str_Serveur
            MessagesSQLConnectionstringbuilder.Password = My.Settings.SQLSERVER_Password
            MessagesSQLConnectionstringbuilder.UserID = "sa"
            MessagesSQLConnectionstringbuilder.IntegratedSecurity = False ''Le  SQL COMPACT  ne supporte pas l'intégration au serveur
            MessagesSQLConnectionstringbuilder.InitialCatalog = str_Base

            Dim Connexion As New SqlClient.SqlConnection(MessagesSQLConnectionstringbuilder.ConnectionString)
            Connexion.Open()

            ' Replaces any SMO server object held in the connection record with one that uses this
            ' function's connection string.
            _Connexion.Serveur = Nothing
            _Connexion.Serveur = New Server
            _Connexion.Serveur.ConnectionContext.ConnectionString = MessagesSQLConnectionstringbuilder.ConnectionString

            ' SMO returns Nothing for a database that does not exist. The next line then throws,
            ' and the inner handler reports it while an empty list is still returned.
            Dim Base As Database = _Connexion.Serveur.Databases(str_Base)


            Try
                ' Checks through SMO that the user table exists before querying it, so a database
                ' without it yields an empty list instead of a SQL error.
                If Base.Tables(Declaration.tTableValneNia.TBL_USER) IsNot Nothing Then
                    Dim lCommand As New SqlClient.SqlCommand("SELECT  * FROM " & Declaration.tTableValneNia.TBL_USER & " WHERE Desactive = 0", Connexion)
                    Dim lReader As SqlClient.SqlDataReader = lCommand.ExecuteReader
                    While lReader.Read
                        ' Each user receives the reader positioned on its row and the open
                        ' connection, which it may use while the reader is still open.
                        Dim User As New cls_Utilisateur(lReader, Connexion)
                        Retour.Add(User)
                    End While
                    lReader.Close()
                End If
            Catch ex As Exception
                MessageErreur(ex.Message, MSG_TITLE, "Lister_Utilisateur", MessageBoxIcon.Error)
            End Try


            Return Retour
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Lister_Utilisateur", MessageBoxIcon.Error)
            Return Nothing
        Finally
            If (m_Serveur IsNot Nothing) Then
                m_Serveur.ConnectionContext.Disconnect()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Result of the RTF conversion. StringRtf holds the converter's output on success and the
    ''' unchanged input on failure; tabImage is left as Nothing on failure.
    ''' </summary>
    Friend Structure tRetourConversion
        Public StringRtf As String
        Public tabImage As ArrayList
    End Structure

    Friend Function ExporterRtfenHtmlsansimage(ByVal StrRtf As String) As tRetourConversion

        Try

            Dim Convertisseur As SautinSoft.RtfToHtml.Converter = New SautinSoft.RtfToHtml.Converter
            Convertisseur.ImageStyle.ImagesFormat = SautinSoft.RtfToHtml.eImageFormat.Png
            Convertisseur.ImageStyle.PreserveImages = False
            Convertisseur.Encoding = SautinSoft.RtfToHtml.eEncoding.UTF_8

            Dim varRetour As New tRetourConversion
            varRetour.tabImage = New ArrayList()

            ' The converter fills tabImage through the list passed in, which is why the list is
            ' created before the call.
            varRetour.StringRtf = Convertisseur.ConvertString(StrRtf, varRetour.tabImage)


            Return varRetour

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "ExporterRtfenHtml", MessageBoxIcon.Error)
            Return New tRetourConversion With {.StringRtf = StrRtf}
        End Try
    End Function

    Friend Function GenererDossierAleatoire() As DirectoryInfo
        Try
            ' The first candidate sits under the program's temporary folder. If that name is
            ' taken, the retries draw names under the system temporary path instead.
            Dim dir As New DirectoryInfo(Path.Combine(Declaration.m_Dir_Tmp_dir_tmp.FullName, Path.GetRandomFileName()))
            While dir.Exists
                dir = New DirectoryInfo(System.IO.Path.Combine(System.IO.Path.GetTempPath, System.IO.Path.GetRandomFileName()))
            End While
            dir.Create()

            Return dir

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "GenererDossierAleatoire", MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function


    Friend Sub InitialiserDictionnaire()
        Try
            ' The registry value supplies the user dictionary path, with DicoPerso.dict in the
            ' startup folder as the default.
            g_CHEMIN_USER_DICO = CStr(g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Dictionnaire", "Chemin_Dico_User", System.IO.Path.Combine(Application.StartupPath, "DicoPerso.dict"), Nothing))

            ' An empty path or a file that does not exist falls back to the default in the startup
            ' folder.
            If (g_CHEMIN_USER_DICO = "" OrElse Not File.Exists(g_CHEMIN_USER_DICO)) Then
                g_CHEMIN_USER_DICO = System.IO.Path.Combine(Application.StartupPath, "DicoPerso.dict")
            End If

            g_SpellChecker = New SpellChecker()
            g_SharedDictionaryStorage = New SharedDictionaryStorage()
            Dim dictionary As New SpellCheckerDictionary()
            g_SpellChecker.CheckAsYouTypeOptions.CheckControlsInParentContainer = True
            g_SpellChecker.Culture = New CultureInfo("fr-FR")
            dictionary.AlphabetPath = ""

            g_SpellChecker.Dictionaries.Add(dictionary)
            g_SpellChecker.ParentContainer = Nothing
            g_SpellChecker.SpellCheckMode = SpellCheckMode.AsYouType

            ' The spell checker's saved options are reloaded from the registry key under the root
            ' the registry helper uses.
            g_SpellChecker.RestoreFromRegistry(g_o_Registre.REGISTRE.Name & "\SOFTWARE\TALSAVAN\ValneNia5\Options\Dictionnaire")
            Dim myCulture As New CultureInfo("fr-FR")
            ' Sets the culture again after the restore so that fr-FR is the culture in effect.
            g_SpellChecker.Culture = myCulture

            ' Cleared first so that repeated calls do not stack duplicate dictionaries in the
            ' shared storage.
            g_SharedDictionaryStorage.Dictionaries.Clear()

            Dim openOfficeDictionary As New SpellCheckerOpenOfficeDictionary()
            openOfficeDictionary.Culture = myCulture
            openOfficeDictionary.DictionaryPath = System.IO.Path.Combine(Application.StartupPath, "fr_FR.dic")
            openOfficeDictionary.GrammarPath = System.IO.Path.Combine(Application.StartupPath, "fr_FR.aff")
            ' Each dictionary is added before Load. Any exception is swallowed by the empty
            ' handler, so a missing file leaves the storage with the dictionaries added up to that
            ' point.
            g_SharedDictionaryStorage.Dictionaries.Add(openOfficeDictionary)
            openOfficeDictionary.Load()
            Dim hunspellDictionary As New HunspellDictionary()
            hunspellDictionary.Culture = myCulture
            hunspellDictionary.DictionaryPath = System.IO.Path.Combine(Application.StartupPath, "fr_FR1.dic")
            hunspellDictionary.GrammarPath = System.IO.Path.Combine(Application.StartupPath, "fr_FR1.aff")
            g_SharedDictionaryStorage.Dictionaries.Add(hunspellDictionary)
            hunspellDictionary.Load()

            If (g_CHEMIN_USER_DICO <> "") Then
                Dim c As New SpellCheckerCustomDictionary(g_CHEMIN_USER_DICO, myCulture)
                g_SharedDictionaryStorage.Dictionaries.Add(c)
                c.Load()
            Else
                Dim c As New SpellCheckerCustomDictionary(System.IO.Path.Combine(Application.StartupPath, "DicoPerso.dict"), myCulture)
                g_SharedDictionaryStorage.Dictionaries.Add(c)
                c.Load()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns a full path in _Dossier that no file currently uses. If "rapport.pdf" exists, the
    ''' result is "rapport (1).pdf", then "rapport (2).pdf", and so on.
    ''' </summary>
    Friend Function VerifierNomFichier(_Dossier As String, _NomFichier As String) As String
        Try
            Dim Retour As String = Path.Combine(_Dossier, _NomFichier)
            If (Not File.Exists(Retour)) Then
                Return Retour
            Else
                Dim Compteur As Integer = 1
                Dim NomSansExtention As String = Path.GetFileNameWithoutExtension(_NomFichier)
                Dim Extension As String = Path.GetExtension(_NomFichier)
                While (File.Exists(Retour))
                    Retour = Path.Combine(_Dossier, NomSansExtention & " (" & Compteur & ")" & Extension)
                    Compteur += 1
                End While
                Return Retour
            End If
        Catch ex As Exception
            ' On error only the bare file name is returned, not a path combined with the folder.
            Return _NomFichier
        End Try
    End Function

    Public Function RecuperePropriete(ByVal _Evenement As DDay.iCal.Event, ByVal NomPropriete As String) As DDay.iCal.CalendarProperty
        Try
            Dim retour As DDay.iCal.CalendarProperty = Nothing
            ' Returns the first property whose name matches exactly, with a case-sensitive
            ' comparison. It returns Nothing when there is no match or the lookup throws.
            For Each Propriete As DDay.iCal.CalendarProperty In _Evenement.Properties
                If (Propriete.Name.Equals(NomPropriete)) Then
                    retour = Propriete
                    Exit For
                End If
            Next
            Return retour
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
