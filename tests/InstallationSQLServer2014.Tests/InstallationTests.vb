''' <summary>
''' Runs the built installer as its start does, from a fresh folder holding the exe and its config,
''' under a pseudo-terminal (script), since Mono's Console.ReadKey reads keys only from a terminal.
''' The keys are written to its standard input; the stand-in setup's log gives the switches.
''' </summary>
Public Class InstallationTests
    ''' <summary>
    ''' Four folders up from the test assembly is the root that holds both the stubs and the
    ''' installer project.
    ''' </summary>
    Private Shared ReadOnly Racine As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    ''' <summary>
    ''' The package name follows the operating system's bitness, the same name the stub setup is
    ''' built under.
    ''' </summary>
    Private Shared ReadOnly Paquet As String = If(Environment.Is64BitOperatingSystem, "SQLEXPRADV_x64_FRA", "SQLEXPRADV_x86_FRA")
    Private Shared ReadOnly Domaine As String = Environment.UserDomainName

    ''' <summary>
    ''' The shared constructor starts the directory and package-server stubs once, before any test,
    ''' waiting for each start script to return.
    ''' </summary>
    Shared Sub New()
        For Each s In {"Ldap", "PackageServer"}
            Process.Start("bash", Path.Combine(Racine, "stubs", s, "start.sh")).WaitForExit()
        Next
    End Sub

    ''' <summary>A fresh folder with the installer, the package beside it if asked, and a config edit.</summary>
    Private Shared Function Dossier(avecPaquet As Boolean, Optional remplacer As String = "", Optional par As String = "") As String
        ' A fresh temporary folder per call keeps each test's downloaded package and setup log
        ' apart.
        Dim d = Path.Combine(Path.GetTempPath(), "inst005_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Dim bin = Path.Combine(Racine, "005_InstallationSQLServer2014", "src", "bin", "Release")
        For Each f In {"InstallationSQLServer2014.exe", "InstallationSQLServer2014.exe.config"}
            File.Copy(Path.Combine(bin, f), Path.Combine(d, f))
        Next
        If avecPaquet Then File.Copy(Path.Combine(Racine, "stubs", "Setup", "bin", "Release", Paquet & ".exe"), Path.Combine(d, Paquet & ".exe"))
        ' The config edit is a plain text replace; a search string absent from the file leaves it
        ' unchanged without error.
        If remplacer <> "" Then
            Dim cfg = Path.Combine(d, "InstallationSQLServer2014.exe.config")
            File.WriteAllText(cfg, File.ReadAllText(cfg).Replace(remplacer, par))
        End If
        Return d
    End Function

    ''' <summary>Runs the installer with the keys typed ahead; answers the message box if asked; from the
    ''' folder courant by its full path if given.</summary>
    Private Shared Function Lancer(dossier As String, touches As String, Optional boite As Boolean = False, Optional courant As String = Nothing) As (Sortie As String, Code As Integer)
        ' script -qfec runs mono under a pseudo-terminal and returns the child's exit code; with
        ' courant set, the working directory is that folder and the exe is named by its full path.
        Dim psi As New ProcessStartInfo("script", "-qfec ""mono " & If(courant Is Nothing, "", dossier & "/") & "InstallationSQLServer2014.exe"" /dev/null") With {
            .WorkingDirectory = If(courant, dossier), .UseShellExecute = False, .RedirectStandardInput = True,
            .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        psi.EnvironmentVariables("TERM") = "xterm"
        ' A UTF-8 locale keeps the accented output readable, matching the UTF-8 decoding of
        ' standard output.
        psi.EnvironmentVariables("LANG") = "C.UTF-8"
        Using p = Process.Start(psi)
            ' Reading starts before the keys are written, so a full output pipe cannot stall the
            ' installer.
            Dim sortie = p.StandardOutput.ReadToEndAsync()
            p.StandardInput.Write(touches)
            p.StandardInput.Flush()
            If boite Then
                ' xdotool waits up to 30 s for the window with that title, focuses it and presses
                ' Return; a nonzero exit fails the test.
                Using x = Process.Start("bash", "-c ""w=$(timeout 30 xdotool search --sync --name 'Installation de SQL SERVER 2014' | head -1) && xdotool windowfocus --sync $w key Return""")
                    x.WaitForExit()
                    Assert.Equal(0, x.ExitCode)
                End Using
            End If
            ' After 60 s the installer is killed and the output so far is put in the failure
            ' message.
            If Not p.WaitForExit(60000) Then p.Kill() : Assert.Fail("installer still running: " & sortie.Result)
            Return (sortie.Result, p.ExitCode)
        End Using
    End Function

    Private Shared Function Journal(dossier As String) As String()
        Return File.ReadAllLines(Path.Combine(dossier, Paquet & ".log"))
    End Function

    Private Shared Function Switches(compte As String, mdp As String) As String()
        ' A non-empty password means the server account; each password switch then follows its
        ' account switch for the AS, SQL and IS services.
        Dim serveur = mdp <> ""
        Dim l As New List(Of String) From {"/ACTION=install", "/FEATURES=SQLENGINE,IS,SSMS", "/INSTANCENAME=TALSAVAN", "/ERRORREPORTING=1", "/QS", "/SQMREPORTING=1", "/ASSVCACCOUNT=" & compte}
        If serveur Then l.Add("/ASSVCPASSWORD=" & mdp)
        l.AddRange({"/ASSYSADMINACCOUNTS=" & compte, "/ASSVCSTARTUPTYPE=Automatic", "/BROWSERSVCSTARTUPTYPE=Automatic", "/SQLSVCACCOUNT=" & compte})
        If serveur Then l.Add("/SQLSVCPASSWORD=" & mdp)
        l.AddRange({"/SQLSYSADMINACCOUNTS=" & compte, "/SQLSVCSTARTUPTYPE=Automatic", "/SECURITYMODE=SQL", "/SAPWD=YOUR_PASSWORD", "/ISSVCACCOUNT=" & compte})
        If serveur Then l.Add("/ISSVCPASSWORD=" & mdp)
        l.AddRange({"/ISSVCStartupType=Automatic", "/IACCEPTSQLSERVERLICENSETERMS", "/NPENABLED=1", "/TCPENABLED=1"})
        Return l.ToArray()
    End Function

    <Fact>
    Public Sub Monoposte_ReutiliseLePaquetPresent()
        Dim d = Dossier(True)
        Dim r = Lancer(d, "mnx")
        Assert.Equal(0, r.Code)
        Assert.Contains("[" & Paquet & ".exe] existe déjà", r.Sortie)
        Assert.DoesNotContain("Telechargement en cours", r.Sortie)
        Assert.Contains("Installation terminée", r.Sortie)
        Assert.Equal(Switches("NT AUTHORITY\Network Service", ""), Journal(d))
    End Sub

    <Fact>
    Public Sub Monoposte_TelechargeLePaquet()
        ' Without the package beside it, the installer downloads it from the package-server stub.
        Dim d = Dossier(False)
        Dim r = Lancer(d, "mx")
        Assert.Equal(0, r.Code)
        Assert.Contains("Telechargement en cours de SQL Server 2014", r.Sortie)
        Assert.True(File.Exists(Path.Combine(d, Paquet & ".exe")))
        Assert.Equal(Switches("NT AUTHORITY\Network Service", ""), Journal(d))
    End Sub

    <Fact>
    Public Sub Monoposte_LanceDAilleurs_TelechargeLePaquetACoteDuProgramme()
        Dim d = Dossier(False)
        Dim ailleurs = Directory.CreateDirectory(Path.Combine(d, "ailleurs")).FullName
        ' Run from a subfolder by its full path, the package must still land beside the exe, not
        ' in the current folder.
        Dim r = Lancer(d, "mx", courant:=ailleurs)
        Assert.Equal(0, r.Code)
        Assert.True(File.Exists(Path.Combine(d, Paquet & ".exe")))
        Assert.Equal(Switches("NT AUTHORITY\Network Service", ""), Journal(d))
    End Sub

    <Fact>
    Public Sub Serveur_CreeLeCompteDuDomaine_PuisLeTrouveExistant()
        ' A random account name makes the first run create the user and the second find it
        ' existing.
        Dim compte = "svc" & Guid.NewGuid().ToString("N").Substring(0, 10)
        Dim d = Dossier(True, ">AdminSQLSERVER<", ">" & compte & "<")
        Dim r = Lancer(d, "snx")
        Assert.Equal(0, r.Code)
        Assert.Contains("Utilisateur [" & compte & "] créé avec succès", r.Sortie)
        Assert.Equal(Switches(Domaine & "\" & compte, "YOUR_PASSWORD"), Journal(d))
        Assert.Contains("Utilisateur [" & compte & "] déjà existant", Lancer(d, "snx").Sortie)
    End Sub

    <Fact>
    Public Sub Serveur_AnnuaireInjoignable_LInstallationSuitSonCours()
        ' Moving the directory address off its configured port makes user creation fail, yet setup
        ' still runs with the default account.
        Dim d = Dossier(True, "127.0.0.1:3389", "127.0.0.1:3390")
        Dim r = Lancer(d, "snx")
        Assert.Contains("Erreur lors de la création de l'Utilisateur [AdminSQLSERVER]", r.Sortie)
        Assert.Equal(Switches(Domaine & "\AdminSQLSERVER", "YOUR_PASSWORD"), Journal(d))
    End Sub

    <Fact>
    Public Sub EchecDuTelechargement_MessagePuisClose()
        ' Pointing the download at a missing name makes it fail; the message box is answered, the
        ' exit code is 1 and no setup log appears.
        Dim d = Dossier(False, "8005/" & Paquet, "8005/absent")
        Dim r = Lancer(d, "mx", boite:=True)
        Assert.Equal(1, r.Code)
        Assert.Contains("Appuyez sur une touche pour fermer", r.Sortie)
        Assert.DoesNotContain("Installation en cours", r.Sortie)
        Assert.False(File.Exists(Path.Combine(d, Paquet & ".log")))
    End Sub
End Class
