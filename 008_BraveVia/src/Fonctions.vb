Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports System.Threading
Imports System.Drawing
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.About
Imports System.Text
Imports System.IO
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Net
Imports System.Xml
Imports ICSharpCode.SharpZipLib.Zip
Imports System.CodeDom

''' <summary>
''' Shared helpers for the update program: error dialogs, time and size formatting, skin selection,
''' registry-backed connection and folder settings, a server check of the user's download rights,
''' discovery of newer versions online and in a local folder, and zip extraction. Registry reads
''' fill module-level globals such as g_Login, g_MotDePasse and the proxy settings, which
''' VerifierPeutTelecharger, CreateProxy and GetTailleFichierWebenLong read later, so proxy settings
''' apply only after Lire_REG_Connexion has run. Recherche_MAJ gathers candidates from
''' Recherche_MAJ_LOCALE and from server XML descriptions parsed by LectureConfig, and
''' PurGerListeMaj can then narrow the main-application entries to one. Most routines catch their
''' own exceptions and return an empty or default value instead of throwing.
''' </summary>
Module Fonctions

    ''' <summary>
    ''' Shows str_Message after a fixed French lead-in, in a caption built as "str_Fenetre
    ''' [str_Titre]"; for example ("x", "Fonctions", "Charger_Skin") gives the caption "Fonctions
    ''' [Charger_Skin]". The Catch blocks of this module use it to surface errors, and the icon
    ''' defaults to Error.
    ''' </summary>
    Public Sub MessageErreur(ByVal str_Message As String, ByVal str_Fenetre As String, ByVal str_Titre As String, Optional ByVal Type_Icone As MessageBoxIcon = MessageBoxIcon.Error)
        If Application.OpenForms.Count > 0 Then
            XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbNewLine & vbNewLine & str_Message, str_Fenetre & " [" & str_Titre & "]", MessageBoxButtons.OK, Type_Icone)
        Else
            XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbNewLine & vbNewLine & str_Message, str_Fenetre & " [" & str_Titre & "]", MessageBoxButtons.OK, Type_Icone)
        End If

    End Sub

    ''' <summary>
    ''' Turns a count of seconds into French text. Under 60 seconds only seconds are written, under
    ''' an hour minutes and seconds, otherwise hours, minutes and seconds. Each unit word is
    ''' singular when its value is 0 or 1 and plural above 1.
    ''' </summary>
    Public Function ConvertireEnHeure(ByVal Seconde As Integer) As String
        Try
            Dim complet As String = ""
            If Seconde >= 60 Then
                ' Splits the count into whole minutes and leftover seconds with floating-point
                ' division; CInt rounds rather than truncates, which absorbs binary error.
                ' Example: 3725 gives 62.0833..., whole part 62, and 0.0833...*60 is about 4.9999,
                ' which CInt turns into 5.
                Dim valeur As Double = Seconde / 60
                Dim parti_entiere As Double = Math.Truncate(valeur)
                Dim partie_decimale As Integer = CInt((valeur - parti_entiere) * 60)
                ' Repeats the split on the minutes. For 3725, 62/60 is 1.0333..., giving 1 hour
                ' and Math.Round(0.0333...*60) = 2 minutes, so the text is "1 heure 2 minutes 5
                ' secondes". parti_entiere is reused here to hold the minutes left after the
                ' hours.
                If parti_entiere >= 60 Then
                    valeur = parti_entiere / 60
                    Dim new_parti_entiere As Double = Math.Truncate(valeur)
                    parti_entiere = Math.Round((valeur - new_parti_entiere) * 60)
                    Dim minute_Nom_Masculin As String = ""
                    Dim minute_Nom_Feminin As String = ""
                    Dim heure_Nom_Feminin As String = ""
                    If new_parti_entiere > 1 Then
                        heure_Nom_Feminin = " heures "
                    Else
                        heure_Nom_Feminin = " heure "
                    End If

                    If parti_entiere > 1 Then
                        minute_Nom_Masculin = " minutes "
                    Else
                        minute_Nom_Masculin = " minute "
                    End If

                    ' The seconds word depends on partie_decimale, the remainder computed before
                    ' the hour split, so it is not affected by the hour step.
                    If partie_decimale > 1 Then
                        minute_Nom_Feminin = " secondes"
                    Else
                        minute_Nom_Feminin = " seconde"
                    End If
                    complet = new_parti_entiere & heure_Nom_Feminin & parti_entiere & minute_Nom_Masculin & partie_decimale & minute_Nom_Feminin
                Else
                    Dim minute_Nom_Masculin As String = ""
                    Dim minute_Nom_Feminin As String = ""
                    If parti_entiere > 1 Then
                        minute_Nom_Masculin = " minutes "
                    Else
                        minute_Nom_Masculin = " minute "
                    End If

                    If partie_decimale > 1 Then
                        minute_Nom_Feminin = " secondes"
                    Else
                        minute_Nom_Feminin = " seconde"
                    End If
                    ' Example: 90 seconds gives 1.5, so 1 minute and 30 seconds, written "1 minute
                    ' 30 secondes".
                    complet = parti_entiere & minute_Nom_Masculin & partie_decimale & minute_Nom_Feminin
                End If
            ElseIf Seconde > 1 Then
                ' Below one minute the raw value is written as is. Zero and negative inputs fall
                ' into the singular branch, so 0 gives "0 seconde".
                complet = Seconde & " secondes"
            Else
                complet = Seconde & " seconde"
            End If
            Return complet
        Catch ex As Exception
            ' On any exception the error is shown and a fixed placeholder text is returned, in an
            ' h/m/s layout that differs from the normal output.
            MessageErreur(ex.Message, "Fonctions", "ConvertirEnHeure")
            Return "0 h 00 m 00 s"
        End Try
    End Function

    ''' <summary>
    ''' Maps an application skin name to a DevExpress skin name and a selection highlight colour.
    ''' The result is stored in g_MonSkinENCOURS as well as returned, so other code can read the
    ''' active skin from that global. A name matching no Case still gives a tSkin with str_Skin set,
    ''' but Skin_DevExpress and Skin_Couleur_Selection keep whatever New tSkin gives them.
    ''' </summary>
    Public Function Charger_Skin(ByVal QuelSkin As String) As tSkin
        Try
            Dim NouveauSkin As New tSkin
            NouveauSkin.str_Skin = QuelSkin
            Select Case QuelSkin
                Case "Caramel"
                    NouveauSkin.Skin_DevExpress = "Pastel#1"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(98, 180, 254)
                Case "Coffee"
                    NouveauSkin.Skin_DevExpress = "Pastel#1"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(211, 199, 165)
                Case "Money Twins"
                    NouveauSkin.Skin_DevExpress = "(Default)"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(74, 132, 202)
                Case "Lilian"
                    NouveauSkin.Skin_DevExpress = "Winter"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(217, 193, 215)
                Case "The Asphalt World"
                    NouveauSkin.Skin_DevExpress = "Blue Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(130, 198, 254)
                Case "London Liquid Sky"
                    NouveauSkin.Skin_DevExpress = "Silver Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(255, 211, 150)
                Case "Stardust"
                    NouveauSkin.Skin_DevExpress = "Silver Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(154, 170, 212)
                Case "Valentine"
                    NouveauSkin.Skin_DevExpress = "Rose"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "iMaginary"
                    NouveauSkin.Skin_DevExpress = "Winter"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(164, 237, 116)
                Case "Glass Oceans"
                    NouveauSkin.Skin_DevExpress = "Winter"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(0, 110, 220)
                Case "Liquid Sky"
                    NouveauSkin.Skin_DevExpress = "Winter"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(255, 211, 150)
                Case "Black"
                    NouveauSkin.Skin_DevExpress = "Gray"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Office 2007 Black"
                    NouveauSkin.Skin_DevExpress = "Gray"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Office 2007 Silver"
                    NouveauSkin.Skin_DevExpress = "Gray"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Blue"
                    NouveauSkin.Skin_DevExpress = "Blue Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Office 2007 Blue"
                    NouveauSkin.Skin_DevExpress = "Blue Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "MySkin_Blue1"
                    NouveauSkin.Skin_DevExpress = "Blue Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Xmas 2008 Blue"
                    NouveauSkin.Skin_DevExpress = "Blue Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "McSkin"
                    NouveauSkin.Skin_DevExpress = "Silver Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(255, 211, 150)
                Case "Office 2007 Pink"
                    NouveauSkin.Skin_DevExpress = "Rose"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Office 2007 Green"
                    NouveauSkin.Skin_DevExpress = "Green"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Summer 2008"
                    NouveauSkin.Skin_DevExpress = "Blue Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Seven"
                    NouveauSkin.Skin_DevExpress = "Silver Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(255, 211, 150)
                Case "Seven Classic"
                    NouveauSkin.Skin_DevExpress = "Silver Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(255, 211, 150)
                Case "Pumpkin"
                    NouveauSkin.Skin_DevExpress = "Black"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Dark Side"
                    NouveauSkin.Skin_DevExpress = "Black Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                Case "Springtime"
                    NouveauSkin.Skin_DevExpress = "Green"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
                ' Several names share one Case here, and many of the groups above use the same
                ' orange selection colour.
                Case "Darkroom", "Foggy", "High Contrast", "Sharp", "Sharp Plus"
                    NouveauSkin.Skin_DevExpress = "Black Office"
                    NouveauSkin.Skin_Couleur_Selection = Color.FromArgb(240, 147, 32)
            End Select

            ' The global is replaced only when the mapping succeeds; on exception it keeps its
            ' previous value and Nothing is returned.
            g_MonSkinENCOURS = NouveauSkin
            Return NouveauSkin
        Catch ex As Exception
            MessageErreur(ex.Message, "Fonctions", "Charger_Skin")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Has an event-handler signature so it can be attached to a look-and-feel change event. It
    ''' saves the skin name currently set on g_DefaultLookAndFeel_General under the application's
    ''' Apparence registry key, so the choice survives a restart. The key depends on g_TypeLogiciel,
    ''' other kinds save nothing, and write failures are ignored.
    ''' </summary>
    Public Sub MonStyleChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Select Case g_TypeLogiciel
                Case tLogiciel.MultiDoc
                    g_o_Registre_Appli.Ecrire("SOFTWARE\TALSAVAN\MultiDoc12\Apparence", "Skin", g_DefaultLookAndFeel_General.LookAndFeel.SkinName, Nothing)
                Case tLogiciel.ValneNia, tLogiciel.Maintenance
                    g_o_Registre_Appli.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Apparence", "Skin", g_DefaultLookAndFeel_General.LookAndFeel.SkinName, Nothing)
            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the update connection settings from the updater registry key into module globals:
    ''' login, password, proxy switch, proxy host, port, user and password, and the web-query flag.
    ''' Nothing is passed as the last Lire argument, so the hive is chosen by g_o_Registre_Updater
    ''' itself. An exception stops the reads, and the globals not yet reached keep their previous
    ''' values.
    ''' </summary>
    Friend Sub Lire_REG_Connexion()
        Try
            g_Login = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "Login", "", Nothing).ToString
            g_MotDePasse = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "MotDePasse", "", Nothing).ToString

            ' Assigned without ToString, so the stored text (default "False") reaches g_UseProxy
            ' through implicit conversion; the proxy code elsewhere in this module runs only when
            ' it reads as true.
            g_UseProxy = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "UseProxy", "False", Nothing)
            g_ProxyName = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "ProxyName", "", Nothing).ToString
            g_ProxyPort = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "ProxyPort", "", Nothing).ToString
            g_ProxyUserName = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "ProxyUserName", "", Nothing).ToString
            g_ProxyPassword = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "ProxyPassword", "", Nothing).ToString
            g_PasserInterrogationWeb = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "PasserInterrogationWeb", "True", Nothing)
            g_PasserInterrogationWeb = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a WebProxy from the proxy globals filled by Lire_REG_Connexion; the address is the
    ''' host text and the port joined by a colon. If the Uri constructor rejects the joined text,
    ''' the message is shown and Nothing is returned, and callers test for Nothing before assigning
    ''' the proxy.
    ''' </summary>
    Public Function CreateProxy() As System.Net.WebProxy
        Try
            Dim wp As System.Net.WebProxy = Nothing
            wp = New System.Net.WebProxy()
            Dim lUri As New Uri(g_ProxyName + ":" + g_ProxyPort)
            wp.Address = lUri

            ' The Windows account is used only when both user and password are empty; otherwise
            ' the pair is sent as given, even if one half is empty.
            If g_ProxyUserName = "" And g_ProxyPassword = "" Then
                wp.UseDefaultCredentials = True
            Else
                wp.UseDefaultCredentials = False
                wp.Credentials = New NetworkCredential(g_ProxyUserName, g_ProxyPassword)
            End If
            Return wp

        Catch ex As Exception
            MessageErreur(ex.Message, "CreateProxy", "CreateProxy")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns True when no usable login and password can be found. It first reloads every
    ''' connection global through Lire_REG_Connexion. If either value is blank after Trim, it reads
    ''' both again from the hive that matches g_o_Registre_Updater.Place, so whitespace alone counts
    ''' as blank. An exception returns False, the same answer as "credentials present".
    ''' </summary>
    Public Function VerifierLoginVide() As Boolean
        Try
            Lire_REG_Connexion()

            If g_Login.Trim = "" OrElse g_MotDePasse.Trim = "" Then
                ' These fallback reads pass the registry root explicitly, LocalMachine or
                ' CurrentUser to match Place. Any other Place value skips them, and the blank test
                ' below decides on the values already loaded.
                If g_o_Registre_Updater IsNot Nothing AndAlso g_o_Registre_Updater.Place = Registre.Registre.tPlace.LocalMachine Then
                    g_Login = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "Login", "", Microsoft.Win32.Registry.LocalMachine).ToString
                    g_MotDePasse = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "MotDePasse", "", Microsoft.Win32.Registry.LocalMachine).ToString
                ElseIf g_o_Registre_Updater IsNot Nothing AndAlso g_o_Registre_Updater.Place = Registre.Registre.tPlace.CurrentUser Then
                    g_Login = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "Login", "", Microsoft.Win32.Registry.CurrentUser).ToString
                    g_MotDePasse = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "MotDePasse", "", Microsoft.Win32.Registry.CurrentUser).ToString
                End If
                If g_Login.Trim = "" OrElse g_MotDePasse.Trim = "" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Asks the update server whether the stored credentials may download updates and which
    ''' products their maintenance covers. Unlike VerifierLoginVide it does not reload from the
    ''' registry first: it uses the globals as they stand, with the same hive fallback only when
    ''' they are blank. The answer is returned in a tVerification whose fields start at the values
    ''' given by New.
    ''' </summary>
    Public Function VerifierPeutTelecharger() As tVerification
        Dim Result As New tVerification
        Try
            If g_Login.Trim = "" OrElse g_MotDePasse.Trim = "" Then
                If g_o_Registre_Updater IsNot Nothing AndAlso g_o_Registre_Updater.Place = Registre.Registre.tPlace.LocalMachine Then
                    g_Login = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "Login", "", Microsoft.Win32.Registry.LocalMachine).ToString
                    g_MotDePasse = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "MotDePasse", "", Microsoft.Win32.Registry.LocalMachine).ToString
                ElseIf g_o_Registre_Updater IsNot Nothing AndAlso g_o_Registre_Updater.Place = Registre.Registre.tPlace.CurrentUser Then
                    g_Login = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "Login", "", Microsoft.Win32.Registry.CurrentUser).ToString
                    g_MotDePasse = g_o_Registre_Updater.Lire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "MotDePasse", "", Microsoft.Win32.Registry.CurrentUser).ToString
                End If
                ' Blank credentials stop here without any network call, and OuvrirOptions is set
                ' so the caller can send the user to the options to enter them.
                If g_Login.Trim = "" OrElse g_MotDePasse.Trim = "" Then
                    Result.Maintenance = tMaintenance.Rien
                    Result.PeutTelecharger = False
                    Result.Informations = "Identifiant de connexion non renseigné"
                    Result.OuvrirOptions = True
                    Return Result
                End If
            End If

            ' The proxy is built only when g_UseProxy is set; CreateProxy may return Nothing, in
            ' which case no proxy is assigned.
            Dim myWebProxy As System.Net.WebProxy = Nothing
            If g_UseProxy Then
                myWebProxy = CreateProxy()
            End If
            Using webClient As New WebClient()
                If g_UseProxy And myWebProxy IsNot Nothing Then
                    webClient.Proxy = myWebProxy
                End If
                ' The credentials go in an application/x-www-form-urlencoded POST body. Each value
                ' is percent-encoded by TraiterCaracteresSpeciauxURL, so characters such as & or =
                ' in a password do not split the form fields. ContentLength must be the UTF-8 byte
                ' count, not the character count, which is why it is taken from byteArray.
                Dim request As WebRequest = WebRequest.Create(My.Settings.SiteMaJ & "/2015/scripts/Maj_Multidoc_Verification.php")
                request.Credentials = CredentialCache.DefaultCredentials
                request.Method = "POST"
                Dim postData As String = "User=" + TraiterCaracteresSpeciauxURL(g_Login) + "&MotDePasse=" + TraiterCaracteresSpeciauxURL(g_MotDePasse)
                Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(postData)
                request.ContentType = "application/x-www-form-urlencoded"
                request.ContentLength = byteArray.Length
                ' The 15,000 ms limit covers obtaining the request stream and the response;
                ' running past it raises a WebException, handled by the first Catch below.
                request.Timeout = 15000
                Using dataStream As Stream = request.GetRequestStream()
                    dataStream.Write(byteArray, 0, byteArray.Length)
                    dataStream.Close()
                End Using
                Using response As WebResponse = request.GetResponse()
                    ' The DirectCast holds for http and https addresses; any other scheme makes it
                    ' throw into the general Catch.
                    Console.WriteLine("StatusDescription : " + DirectCast(response, System.Net.HttpWebResponse).StatusDescription)
                    Using dataStream As Stream = response.GetResponseStream()
                        Using reader As New StreamReader(dataStream)
                            Dim responseFromServer As String = reader.ReadToEnd()
                            ' The literal answer "0" only shows a dialog, and Result is returned
                            ' with its default field values.
                            If responseFromServer = "0" Then
                                XtraMessageBox.Show("Impossible d'interroger le serveur", "Mise à jour automatique", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                ' The comparison ignores case through ToUpper. An empty body and
                                ' "PAS MAINTENANCE" both deny downloads, each with its own
                                ' message.
                                Select Case responseFromServer.ToUpper
                                    Case ""
                                        Result.Maintenance = tMaintenance.Rien
                                        Result.PeutTelecharger = False
                                        Result.Informations = "La réponse était vide."
                                    Case "PAS MAINTENANCE"
                                        Result.Maintenance = tMaintenance.Rien
                                        Result.PeutTelecharger = False
                                        Result.Informations = "Vos identifiants ne permettent plus de télécharger les mises à jour de " & g_str_Name_Appli
                                    Case Else
                                        If responseFromServer.ToUpper.StartsWith("MAINTENANCE") Then
                                            ' Removes every occurrence of the keyword, turns the
                                            ' "|*|" separator into "|" and splits into at most 10
                                            ' pieces, dropping empty ones. Example:
                                            ' "Maintenance|MultiDoc|*|ValneNia" in upper case
                                            ' without the keyword is "|MULTIDOC|*|VALNENIA", then
                                            ' "|MULTIDOC|VALNENIA", which splits into MULTIDOC and
                                            ' VALNENIA.
                                            Dim listMaint() As String = responseFromServer.ToUpper.Replace("MAINTENANCE", "").Replace("|*|", "|").Split("|", 10, StringSplitOptions.RemoveEmptyEntries)
                                            If listMaint.Length = 0 Then
                                                Result.Maintenance = tMaintenance.Rien
                                                Result.PeutTelecharger = False
                                                Result.Informations = "Vos identifiants ne permettent plus de télécharger les mises à jour de " & g_str_Name_Appli
                                            Else
                                                Result.Maintenance = tMaintenance.Rien
                                                ' Each recognised product adds its own power of two
                                                ' to Maintenance, building a bit mask: MULTIDOC and
                                                ' VALNENIA give 1 + 4 = 5. Unrecognised tokens add
                                                ' nothing, and PeutTelecharger is set as soon as the
                                                ' list has any entry.
                                                For Each MaintStr In listMaint
                                                    Select Case MaintStr.ToUpper
                                                        Case "MULTIDOC"
                                                            Result.Maintenance += 1
                                                        Case "BATI-C"
                                                            Result.Maintenance += 2
                                                        Case "VALNENIA"
                                                            Result.Maintenance += 4
                                                        Case "OPENSTIM"
                                                            Result.Maintenance += 8
                                                    End Select
                                                Next
                                                Result.PeutTelecharger = True
                                            End If
                                        Else

                                            ' Any other body is treated as an error text from the
                                            ' server: every "ERROR " marker is removed and the
                                            ' rest is shown to the user as is.
                                            Result.Maintenance = tMaintenance.Rien
                                            Result.PeutTelecharger = False
                                            Result.Informations = responseFromServer.Replace("ERROR ", "")

                                        End If
                                End Select
                            End If
                            reader.Close()
                        End Using
                        dataStream.Close()
                    End Using
                    response.Close()
                End Using
            End Using
            Return Result
        Catch ex As System.Net.WebException
            ' Network failures such as name resolution errors, refused connections, timeouts or
            ' HTTP error statuses report the exception message and leave OuvrirOptions False.
            Result.PeutTelecharger = False
            Result.Maintenance = tMaintenance.Rien
            Result.Informations = "Erreur lors de la connexion à www.majlogiciels.example" & vbNewLine & vbNewLine & "Erreur : " & ex.Message
            Result.OuvrirOptions = False
            Return Result
        Catch ex As Exception
            ' Any other failure shows the raw message in a MsgBox and returns a generic advice
            ' text instead.
            Result.PeutTelecharger = False
            Result.Maintenance = tMaintenance.Rien
            Result.Informations = "Erreur lors de la connexion à www.majlogiciels.example" & vbNewLine & vbNewLine & "Vérifiez vos paramètres de connexion et recommencez."
            MsgBox(ex.Message)
            Return Result
        End Try
    End Function

    ''' <summary>
    ''' Percent-encodes each listed character, one Replace per character. "%" must be replaced
    ''' first: done later, it would re-encode the "%" of every code already inserted, turning a
    ''' space into %2520. Example: "a b&amp;c" becomes "a%20b%26c". Characters not listed, such as
    ''' accented letters, "!", "$" or "*", are left as they are and sent as raw UTF-8 bytes. A
    ''' Nothing input makes Replace throw, and the Catch returns the input, still Nothing.
    ''' </summary>
    Private Function TraiterCaracteresSpeciauxURL(ByVal maChaine As String) As String
        Try
            maChaine = maChaine.Replace("%", "%25")
            maChaine = maChaine.Replace(vbTab, "%09")
            maChaine = maChaine.Replace(" ", "%20")
            maChaine = maChaine.Replace("""", "%22")
            maChaine = maChaine.Replace("#", "%23")
            maChaine = maChaine.Replace("&", "%26")
            maChaine = maChaine.Replace("(", "%28")
            maChaine = maChaine.Replace(")", "%29")
            maChaine = maChaine.Replace("+", "%2B")
            maChaine = maChaine.Replace(",", "%2C")
            maChaine = maChaine.Replace(".", "%2E")
            maChaine = maChaine.Replace("/", "%2F")
            maChaine = maChaine.Replace(":", "%3A")
            maChaine = maChaine.Replace(";", "%3B")
            maChaine = maChaine.Replace("<", "%3C")
            maChaine = maChaine.Replace("=", "%3D")
            maChaine = maChaine.Replace(">", "%3E")
            maChaine = maChaine.Replace("?", "%3F")
            maChaine = maChaine.Replace("@", "%40")
            maChaine = maChaine.Replace("[", "%5B")
            maChaine = maChaine.Replace("]", "%5D")
            maChaine = maChaine.Replace("^", "%5E")
            maChaine = maChaine.Replace("'", "%27")
            maChaine = maChaine.Replace("{", "%7B")
            maChaine = maChaine.Replace("}", "%7D")
            maChaine = maChaine.Replace("~", "%7E")
            Return maChaine
        Catch ex As Exception
            Return maChaine
        End Try

    End Function

    ''' <summary>
    ''' Reads the local library versions from MaJ_BatiC_12.config in the given folder, returning an
    ''' empty list when the path is empty or the file is absent. Each LOT element starts a fresh
    ''' record, and the record is added when its FichierOrigine is read, so NumeroVersion must come
    ''' before FichierOrigine to be kept. ResultatBaticLocal is a Structure, so Add stores a copy
    ''' and later changes to nouelleBible do not alter entries already in the list.
    ''' </summary>
    Friend Function ChargerVersionsBatic(ByVal CheminBible As String) As List(Of ResultatBaticLocal)
        Dim MyBases As New List(Of ResultatBaticLocal)
        Try
            If CheminBible <> "" AndAlso File.Exists(Path.Combine(CheminBible, "MaJ_BatiC_12.config")) Then
                Using reader = New XmlTextReader(Path.Combine(CheminBible, "MaJ_BatiC_12.config"))
                    Dim nouvelleBible As New ResultatBaticLocal
                    While reader.Read
                        ' reader.Name matches both start and end tags, so the closing tag of a LOT
                        ' also starts a fresh record, before the next LOT does the same.
                        Select Case reader.Name
                            Case "LOT"
                                nouvelleBible = New ResultatBaticLocal
                            Case "NumeroVersion"
                                nouvelleBible.VersionLocale = New Version(reader.ReadString)
                            Case "FichierOrigine"
                                nouvelleBible.FichierLocal = reader.ReadString
                                MyBases.Add(nouvelleBible)
                        End Select
                    End While
                    reader.Close()
                End Using
            End If
            Return MyBases
        Catch ex As Exception
            ' A bad version string or malformed XML stops the reading, and the entries added
            ' before that point are still returned.
            Return MyBases
        End Try
    End Function

    ''' <summary>
    ''' Returns the library folder stored under Regappli followed by "Options\Répertoires". An empty
    ''' string is returned when the value is missing, the folder does not exist or the read fails.
    ''' Regappli is concatenated directly, so it must end with its own backslash.
    ''' </summary>
    Friend Function RechercheDossierBible(ByVal Regappli As String) As String
        Try
            Dim strDossierBible As String = g_o_Registre_Appli.Lire(Regappli + "Options\Répertoires", "Dossier_Biblio", "", Nothing).ToString
            If strDossierBible <> "" Then
                If Directory.Exists(strDossierBible) Then
                    Return strDossierBible
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads the switch for the shared update folder. The registry text (default "False") becomes a
    ''' Boolean by implicit conversion, and any failure, including text that is not a boolean, gives
    ''' False.
    ''' </summary>
    Friend Function RechercheUtiliserDossierMaj(ByVal Regappli As String) As Boolean
        Try
            Dim strDossierBible As Boolean = g_o_Registre_Appli.Lire(Regappli + "Options\MAJ_Dossier_Commun", "ActiverMAJDossierCommun", "False", Nothing)
            Return strDossierBible
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the shared update folder as stored, without checking that it exists as
    ''' RechercheDossierBible does; errors give an empty string.
    ''' </summary>
    Friend Function RechercheDossierMajCommun(ByVal Regappli As String) As String
        Try
            Dim strDossierBible As String = g_o_Registre_Appli.Lire(Regappli + "Options\MAJ_Dossier_Commun", "DossierMAJDossierCommun", "", Nothing)
            Return strDossierBible
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Parses one XML update description from _stream and appends to MyListMaj the updates that are
    ''' newer than what is installed. For tLogiciel.BatiC each LOT describes one library file and is
    ''' judged as soon as its FichierOrigine is read. For the other kinds a single record collects
    ''' the whole document, each element overwriting the earlier value, and is judged once after
    ''' reading ends. Element names are matched without regard to case.
    ''' </summary>
    Private Sub LectureConfig(ByRef MyListMaj As List(Of tResultatUpdate), ByVal _stream As Stream, ByVal typeappli As tLogiciel, ByVal Version_Appli_Actual As Version)
        Try
            Dim nouvelleMaj As New tResultatUpdate
            ' Single-record kinds create their one record here; the library kind creates a new one
            ' at each LOT instead.
            If typeappli <> tLogiciel.BatiC Then
                nouvelleMaj = New tResultatUpdate
                nouvelleMaj.FichierLocal = False
            End If

            Using reader = New XmlTextReader(_stream)
                While reader.Read
                    Try
                        ' Set on every node, so whichever record is current always carries the
                        ' kind it was parsed for.
                        nouvelleMaj.Type_Appli = typeappli
                        Select Case reader.Name.ToUpper
                            Case "LOT".ToUpper
                                If typeappli = tLogiciel.BatiC Then
                                    nouvelleMaj = New tResultatUpdate
                                    nouvelleMaj.FichierLocal = False
                                End If

                            Case "Libelle".ToUpper
                                Dim strLibelle As String = reader.ReadString
                                If strLibelle <> "" Then
                                    nouvelleMaj.Nom_Appli_Update = strLibelle
                                End If

                            Case "NumeroVersion".ToUpper
                                Dim strNumVersion As String = reader.ReadString
                                If strNumVersion <> "" Then
                                    nouvelleMaj.Version_Appli_Update = New Version(strNumVersion)
                                End If

                            Case "DateMaJ".ToUpper
                                Dim strDateMaJ As String = reader.ReadString
                                If strDateMaJ <> "" Then
                                    ' CDate follows the current culture, so the date text has to
                                    ' match the machine's regional date format or it throws.
                                    nouvelleMaj.Date_Update = CDate(strDateMaJ)
                                End If

                            Case "NomFichier".ToUpper
                                nouvelleMaj.str_Fichier_Update = reader.ReadString

                            Case "VersionBase".ToUpper
                                Dim strVersionBase As String = reader.ReadString
                                If strVersionBase <> "" Then
                                    nouvelleMaj.Version_Base_Update = New Version(strVersionBase)
                                End If

                            ' For the library kind the LOT is judged here. The file is looked up
                            ' in Main.Liste_BibliothequeLocale, ignoring case, and added only if
                            ' its NumeroVersion is greater than the local version. A file with no
                            ' local copy is always added, with origin version 0.0.0.1.
                            ' NumeroVersion must therefore already have been read in this LOT.
                            Case "FichierOrigine".ToUpper
                                nouvelleMaj.FichierOrigine = reader.ReadString
                                If typeappli = tLogiciel.BatiC Then
                                    Dim trouve As Boolean = False
                                    For Each baselocal In Main.Liste_BibliothequeLocale
                                        If baselocal.FichierLocal.ToLower = nouvelleMaj.FichierOrigine.ToLower Then
                                            If nouvelleMaj.Version_Appli_Update.CompareTo(baselocal.VersionLocale) > 0 Then
                                                nouvelleMaj.Version_Fichier_Origine = baselocal.VersionLocale
                                                nouvelleMaj.Dossier_Installation = g_DossierBible
                                                MyListMaj.Add(nouvelleMaj)
                                            End If
                                            trouve = True
                                            Exit For
                                        End If
                                    Next
                                    If Not trouve Then
                                        nouvelleMaj.Version_Fichier_Origine = New Version("0.0.0.1")
                                        nouvelleMaj.Dossier_Installation = g_DossierBible
                                        MyListMaj.Add(nouvelleMaj)
                                    End If
                                End If
                        End Select
                    Catch ex As Exception
                        ' An error in any element, such as a bad version or date or truncated XML,
                        ' closes the reader and leaves the whole Sub. For the single-record kinds
                        ' the final comparison below then never runs and nothing is added; library
                        ' entries added before the error stay in the list.
                        reader.Close()
                        Exit Sub
                    End Try
                End While
                reader.Close()
            End Using

            ' Single-record kinds are compared only after the whole document is read. If the
            ' document had no NumeroVersion, CompareTo runs on Nothing and the outer Catch
            ' swallows the error, so nothing is added.
            Select Case typeappli
                Case tLogiciel.ValneNia, tLogiciel.Maintenance, tLogiciel.MultiDoc, tLogiciel.BimEstim
                    If nouvelleMaj.Version_Appli_Update.CompareTo(Version_Appli_Actual) > 0 Then
                        nouvelleMaj.Version_Fichier_Origine = Version_Appli_Actual
                        nouvelleMaj.Dossier_Installation = g_DossierInstallation
                        MyListMaj.Add(nouvelleMaj)
                    End If
                ' The help package is compared with the first line of VersionAide.config in the
                ' installation folder, for example "12.2" against a remote 12.3 gives an update
                ' from 12.2. When that file is missing the origin is 0.0, so the help update is
                ' always offered.
                Case tLogiciel.AideMultidoc
                    Dim YourApp As New FileInfo(Path.Combine(g_DossierInstallation, "VersionAide.config"))
                    If Not YourApp.Exists Then
                        nouvelleMaj.Version_Fichier_Origine = New Version(0, 0)
                        nouvelleMaj.Dossier_Installation = g_DossierInstallation
                        MyListMaj.Add(nouvelleMaj)
                    Else
                        Using reader As New IO.StreamReader(YourApp.FullName)
                            Dim strVersion As String = reader.ReadLine
                            Dim VersionActual As New Version(strVersion)
                            If nouvelleMaj.Version_Appli_Update.CompareTo(VersionActual) > 0 Then
                                nouvelleMaj.Version_Fichier_Origine = VersionActual
                                nouvelleMaj.Dossier_Installation = g_DossierInstallation
                                MyListMaj.Add(nouvelleMaj)
                            End If
                        End Using
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists update installers in G_DOSSIER_LOCAL_MAJ whose version is greater than
    ''' Version_Appli_Actual. Only Update_*.exe files are considered, and only if the lower-cased
    ''' name contains the product word and ends with the architecture suffix of the running process.
    ''' Other product kinds find nothing here. Entries are flagged FichierLocal, so PurGerListeMaj
    ''' can prefer them over downloads of the same version.
    ''' </summary>
    Friend Function Recherche_MAJ_LOCALE(ByVal Version_Appli_Actual As Version, ByVal Type_Logiciel As tLogiciel) As List(Of tResultatUpdate)
        Dim MyListMaj As New List(Of tResultatUpdate)
        Try
            If G_DOSSIER_LOCAL_MAJ.Trim <> "" AndAlso Directory.Exists(G_DOSSIER_LOCAL_MAJ) Then
                Dim myfiles() As String = Directory.GetFiles(G_DOSSIER_LOCAL_MAJ, "Update_*.exe")
                For Each somefile In myfiles
                    ' Errors are caught for each file separately, so one badly named installer
                    ' does not stop the scan.
                    Try
                        If Path.GetFileName(somefile).ToLower.Contains("multidoc") And Type_Logiciel = tLogiciel.MultiDoc Then
                            Dim x64ver As Boolean
                            ' The suffix test is case-sensitive, so only lowercase "_x86.exe" or
                            ' "_x64.exe" endings are accepted; a file with neither suffix is
                            ' skipped.
                            If somefile.EndsWith("_x86.exe") Then
                                x64ver = False
                            ElseIf somefile.EndsWith("_x64.exe") Then
                                x64ver = True
                            Else
                                Continue For
                            End If
                            ' A 64-bit process keeps only _x64 installers and a 32-bit process
                            ' only _x86 ones.
                            If Environment.Is64BitProcess Then
                                If x64ver = False Then
                                    Continue For
                                End If
                            Else
                                If x64ver = True Then
                                    Continue For
                                End If
                            End If
                            ' The version is read from the file name.
                            ' "Update_MultiDoc_12_3_0_5_x64.exe" lowers to
                            ' "update_multidoc_12_3_0_5_x64", loses its prefix to give
                            ' "12_3_0_5_x64", drops the four-character "_x64" and turns
                            ' underscores into dots, giving 12.3.0.5. A name that does not fit
                            ' this pattern throws, and only that file is skipped.
                            Dim strver As String = Path.GetFileNameWithoutExtension(somefile).ToLower.Replace("update_multidoc_", "")

                            strver = strver.Substring(0, strver.Length - 4)
                            strver = strver.Replace("_", ".")
                            Dim nouvellevers As New Version(strver)
                            Dim nouvelleMaj As New tResultatUpdate
                            nouvelleMaj = New tResultatUpdate
                            nouvelleMaj.FichierLocal = True
                            nouvelleMaj.Type_Appli = tLogiciel.MultiDoc
                            nouvelleMaj.Nom_Appli_Update = "Multidoc"
                            nouvelleMaj.Version_Appli_Update = nouvellevers
                            ' The date is the file's last write time and the size text is left
                            ' empty.
                            nouvelleMaj.Date_Update = File.GetLastWriteTime(somefile)
                            nouvelleMaj.str_Fichier_Update = somefile
                            nouvelleMaj.Taille_Update = ""

                            If nouvelleMaj.Version_Appli_Update.CompareTo(Version_Appli_Actual) > 0 Then
                                nouvelleMaj.Version_Fichier_Origine = Version_Appli_Actual
                                nouvelleMaj.Dossier_Installation = g_DossierInstallation
                                MyListMaj.Add(nouvelleMaj)
                            End If

                        ElseIf Path.GetFileName(somefile).ToLower.Contains("valnenia") And Type_Logiciel = tLogiciel.ValneNia Then
                            Dim x64ver As Boolean
                            If somefile.EndsWith("_x86.exe") Then
                                x64ver = False
                            ElseIf somefile.EndsWith("_x64.exe") Then
                                x64ver = True
                            Else
                                Continue For
                            End If
                            If Environment.Is64BitProcess Then
                                If x64ver = False Then
                                    Continue For
                                End If
                            Else
                                If x64ver = True Then
                                    Continue For
                                End If
                            End If
                            ' Uses the same name decoding as above with the "update_valnenia_"
                            ' prefix, so "Update_ValneNia_5_1_2_0_x86.exe" gives 5.1.2.0.
                            Dim strver As String = Path.GetFileNameWithoutExtension(somefile).ToLower.Replace("update_valnenia_", "")
                            strver = strver.Substring(0, strver.Length - 4)
                            strver = strver.Replace("_", ".")
                            Dim nouvellevers As New Version(strver)
                            Dim nouvelleMaj As New tResultatUpdate
                            nouvelleMaj = New tResultatUpdate
                            nouvelleMaj.FichierLocal = True
                            nouvelleMaj.Type_Appli = tLogiciel.ValneNia
                            nouvelleMaj.Nom_Appli_Update = "Valnenia"
                            nouvelleMaj.Version_Appli_Update = nouvellevers
                            nouvelleMaj.Date_Update = File.GetLastWriteTime(somefile)
                            nouvelleMaj.str_Fichier_Update = somefile
                            nouvelleMaj.Taille_Update = ""
                            If nouvelleMaj.Version_Appli_Update.CompareTo(Version_Appli_Actual) > 0 Then
                                nouvelleMaj.Version_Fichier_Origine = Version_Appli_Actual
                                nouvelleMaj.Dossier_Installation = g_DossierInstallation
                                MyListMaj.Add(nouvelleMaj)
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End If
            Return MyListMaj
        Catch ex As Exception
            Return MyListMaj
        End Try
    End Function

    ''' <summary>
    ''' Narrows the MultiDoc and ValneNia entries to the newest version, leaves other kinds
    ''' untouched, and returns the same list instance, changed in place. The maximum starts at 1.0,
    ''' so entries below 1.0 are removed even when nothing newer is present.
    ''' </summary>
    Friend Function PurGerListeMaj(ByVal MyListMaj As List(Of tResultatUpdate)) As List(Of tResultatUpdate)
        Try
            Dim versionMaxi As New Version("1.0")
            For Each maj In MyListMaj
                If maj.Type_Appli = tLogiciel.MultiDoc Or maj.Type_Appli = tLogiciel.ValneNia Then
                    If maj.Version_Appli_Update.CompareTo(versionMaxi) > 0 Then
                        versionMaxi = maj.Version_Appli_Update
                    End If
                End If
            Next
            ' nbmaxi counts the entries that share the newest version; for example one download
            ' and one local installer of 12.3 give 2.
            Dim nbmaxi As Integer = 0
            For Each maj In MyListMaj
                If maj.Type_Appli = tLogiciel.MultiDoc Or maj.Type_Appli = tLogiciel.ValneNia Then
                    If maj.Version_Appli_Update.CompareTo(versionMaxi) = 0 Then
                        nbmaxi += 1
                    End If
                End If
            Next
' Removing from a List inside For Each invalidates its enumerator, so after each Remove the loop
' restarts from the top through GoTo, until a full pass finds nothing older than versionMaxi.
CONTINUER_BOUCLE:
            For Each maj In MyListMaj
                If maj.Type_Appli = tLogiciel.MultiDoc Or maj.Type_Appli = tLogiciel.ValneNia Then
                    If maj.Version_Appli_Update.CompareTo(versionMaxi) < 0 Then
                        MyListMaj.Remove(maj)
                        GoTo CONTINUER_BOUCLE
                    End If
                End If
            Next

CONTINUER_BOUCLE2:
            ' When several entries share the newest version, downloaded ones (FichierLocal False)
            ' are removed one at a time until one entry is left or only local ones remain, so a
            ' local installer wins over a download of the same version. Example: web 12.3, local
            ' 12.3 and web 12.2 end as local 12.3 alone.
            If nbmaxi > 1 Then
                For Each maj In MyListMaj
                    If maj.Type_Appli = tLogiciel.MultiDoc Or maj.Type_Appli = tLogiciel.ValneNia Then
                        If maj.Version_Appli_Update.CompareTo(versionMaxi) = 0 And maj.FichierLocal = False Then
                            nbmaxi -= 1
                            MyListMaj.Remove(maj)
                            GoTo CONTINUER_BOUCLE2
                        End If
                    End If
                Next
            End If
            Return MyListMaj
        Catch ex As Exception
            Return MyListMaj
        End Try
    End Function

    ''' <summary>
    ''' Collects the available updates for the running product. When G_UTILISER_UPDATE_LOCAL is set,
    ''' local installers come first, and only they are returned when blnqueLocal is True. The
    ''' server's XML descriptions are then read through LectureConfig into the same list. The
    ''' download set is chosen by the global g_TypeLogiciel, while the Type_Logiciel parameter
    ''' steers only the local search. The list is returned unpurged, and any failure returns what
    ''' was collected so far.
    ''' </summary>
    Friend Function Recherche_MAJ(ByVal Version_Appli_Actual As Version, ByVal Type_Logiciel As tLogiciel, Optional ByVal blnqueLocal As Boolean = False) As List(Of tResultatUpdate)
        Dim MyListMaj As New List(Of tResultatUpdate)
        Try
            If G_UTILISER_UPDATE_LOCAL Then
                MyListMaj = Recherche_MAJ_LOCALE(Version_Appli_Actual, Type_Logiciel)
                If blnqueLocal Then
                    Return MyListMaj
                End If
            End If
            Using webClient As New WebClient()
                Dim Stream As Stream = Nothing

                Select Case g_TypeLogiciel
                    ' Three descriptions are fetched: the main application (matching the process
                    ' architecture), its help package and the library files. Each fetch has its
                    ' own Try, so one missing file does not prevent the others.
                    Case tLogiciel.MultiDoc
                        'Chargement des maj MutliDoc et aide Multidoc---------------------
                        Try
                            Dim urlAdr As String = ""
                            If Environment.Is64BitProcess Then
                                urlAdr = My.Settings.SiteMaJ & "/2015/downloads/MaJ_Multidoc_12_x64.config"
                            Else
                                urlAdr = My.Settings.SiteMaJ & "/2015/downloads/MaJ_Multidoc_12_x86.config"
                            End If

                            Stream = webClient.OpenRead(urlAdr)
                            LectureConfig(MyListMaj, Stream, tLogiciel.MultiDoc, Version_Appli_Actual)
                        Catch ex As Exception
                        End Try
                        'Aide Mutldoc
                        Try
                            Stream = webClient.OpenRead(My.Settings.SiteMaJ & "/2015/downloads/MaJ_Multidoc_Aide_12.config")
                            LectureConfig(MyListMaj, Stream, tLogiciel.AideMultidoc, Version_Appli_Actual)
                        Catch ex As Exception
                        End Try
                        Try
                            'BatiC
                            Stream = webClient.OpenRead(My.Settings.SiteMaJ & "/2015/downloads/MaJ_BatiC_12.config")
                            LectureConfig(MyListMaj, Stream, tLogiciel.BatiC, Version_Appli_Actual)
                        Catch ex As Exception

                        End Try
                    Case tLogiciel.ValneNia, tLogiciel.Maintenance
                        'Chargement des maj Valnenia ou Maintenance---------------------
                        Try
                            Dim urlAdr As String = ""
                            If Environment.Is64BitProcess Then
                                urlAdr = My.Settings.SiteMaJ & "/2015/downloads/MaJ_ValneNia_5_x64.config"
                            Else
                                urlAdr = My.Settings.SiteMaJ & "/2015/downloads/MaJ_ValneNia_5_x86.config"
                            End If
                            Stream = webClient.OpenRead(urlAdr)
                            ' g_TypeLogiciel is passed so that the entries are tagged with the
                            ' running kind, ValneNia or Maintenance.
                            LectureConfig(MyListMaj, Stream, g_TypeLogiciel, Version_Appli_Actual)
                        Catch ex As Exception
                        End Try

                    ' This branch has no inner Try: a failed download jumps to the outer Catch,
                    ' which returns only the local entries gathered before.
                    Case tLogiciel.BimEstim
                        Dim urlAdr As String = ""
                        If Environment.Is64BitProcess Then
                            urlAdr = My.Settings.SiteMaJ & "/2015/downloads/MaJ_BimEstim_2_x64.config"
                        Else
                            urlAdr = My.Settings.SiteMaJ & "/2015/downloads/MaJ_BimEstim_2_x86.config"
                        End If
                        Stream = webClient.OpenRead(urlAdr)
                        LectureConfig(MyListMaj, Stream, g_TypeLogiciel, Version_Appli_Actual)
                End Select
            End Using
            Return MyListMaj
        Catch ex As Exception
            Return MyListMaj
        End Try

    End Function

    ''' <summary>
    ''' Formats a byte count in binary steps of 1024, rounded to two decimals: 1536 gives 1.5 Ko,
    ''' 5368709120 gives 5 Go, and anything under 1024, negatives included, is written in octets.
    ''' The decimal separator follows the current culture, because the Double is concatenated as
    ''' text.
    ''' </summary>
    Public Function TransformeTaille(ByVal Taille As Long) As String
        Try
            Dim Result As String = ""
            Select Case Taille
                Case Is >= 1073741824
                    Result = Math.Round(Taille / 1073741824, 2) & " Go"
                Case Is >= 1048576
                    Result = Math.Round(Taille / 1048576, 2) & " Mo"
                Case Is >= 1024
                    Result = Math.Round(Taille / 1024, 2) & " Ko"
                Case Else
                    Result = Taille & " o"
            End Select
            Return Result
        Catch ex As Exception
            Return "-"
        End Try
    End Function

    ''' <summary>
    ''' Asks the server for a file's size with a HEAD request, so no body is downloaded. The request
    ''' has a 10-second timeout and goes through the configured proxy when g_UseProxy is set and
    ''' CreateProxy succeeds. Content-Length is parsed with Int32.TryParse, so a missing header, a
    ''' non-numeric value or a size beyond Int32 range gives 0. Every error also gives 0, so 0 means
    ''' either an empty file or an unknown size.
    ''' </summary>
    Public Function GetTailleFichierWebenLong(ByVal UrlFic As String) As Long
        Try
            Dim SizeInByte As Long
            Dim objRequest As HttpWebRequest = CType(WebRequest.Create(UrlFic), HttpWebRequest)
            Dim wp As System.Net.WebProxy = Nothing
            If g_UseProxy Then
                wp = CreateProxy()
                If Not wp Is Nothing Then
                    objRequest.Proxy = wp
                End If
            End If

            objRequest.Method = "HEAD"
            objRequest.Timeout = 10000
            Dim objResponse As HttpWebResponse = CType(objRequest.GetResponse(), HttpWebResponse)

            If Int32.TryParse(objResponse.Headers.Get("Content-Length"), SizeInByte) Then
                objResponse.Close()
                Return SizeInByte
            Else
                objResponse.Close()
                Return 0
            End If
        Catch ex As WebException
            Return 0
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Extracts a zip, optionally password-protected, into DossierDestination and returns True once
    ''' extraction runs. The first entry's name is read first, and if that entry is not a file
    ''' nothing is extracted and False is returned. An existing copy of that first file in the
    ''' destination is deleted beforehand, and the user decides what to do when deletion fails.
    ''' Errors, including an archive with no entries, are shown and give False.
    ''' </summary>
    Public Function DecompresseZip(ByVal strFichierCompresse As String, ByVal DossierDestination As String, Optional ByVal m_paswword As String = "") As Boolean
        Try
            Dim nom_fic As String = ""
            Dim _zip As ZipFile
            _zip = New ZipFile(strFichierCompresse)
            Try
                If m_paswword <> "" Then
                    _zip.Password = m_paswword
                End If
                ' Only entry 0 is examined; indexing an archive with no entries throws into the
                ' outer Catch.
                If _zip(0).IsFile = True Then
                    nom_fic = _zip(0).Name
                End If
            Finally
                ' Releases the handle on the archive, even on error, before FastZip reopens it
                ' below.
                _zip.Close()
            End Try
            _zip = Nothing
            If nom_fic <> "" Then
                Dim StrFichierAsupprimer As String = Path.Combine(DossierDestination, nom_fic)
                ' Loops until the old file is gone. Retry, the default button, leaves the loop
                ' running to try again. Abort returns False without extracting. Ignore sends the
                ' whole extraction into a "COPIE IMPOSSIBLE" subfolder, created if needed, and
                ' leaves the locked file in place.
                Do While File.Exists(StrFichierAsupprimer)
                    Try
                        File.Delete(StrFichierAsupprimer)
                        Exit Do
                    Catch ex As Exception
                        Select Case XtraMessageBox.Show("Le fichier suivant ne peut-pas être remplacé : " + vbNewLine + vbNewLine + StrFichierAsupprimer + vbNewLine + vbNewLine + "Assurez-vous que le fichier n'est pas ouvert et de disposer des droits nécessaires dans le dossier.", "Copie impossible", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                            Case Windows.Forms.DialogResult.Abort
                                Return False
                            Case Windows.Forms.DialogResult.Retry

                            Case Windows.Forms.DialogResult.Ignore
                                Directory.CreateDirectory(Path.Combine(DossierDestination, "COPIE IMPOSSIBLE"))
                                DossierDestination = Path.Combine(DossierDestination, "COPIE IMPOSSIBLE")
                                Exit Do
                        End Select
                    End Try
                Loop
                Dim fz As FastZip = Nothing
                fz = New FastZip()
                If m_paswword <> "" Then
                    fz.Password = m_paswword
                End If
                ' FastZip reads the archive again and writes its entries into the destination,
                ' which by now may be the COPIE IMPOSSIBLE subfolder.
                fz.ExtractZip(strFichierCompresse, DossierDestination, "")
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "DecompresseZip,", "Fonctions")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Value type pairing a library file name with its installed version, filled by
    ''' ChargerVersionsBatic; assigning it or adding it to a list copies both fields.
    ''' </summary>
    Friend Structure ResultatBaticLocal
        Dim VersionLocale As Version
        Dim FichierLocal As String
    End Structure

End Module
