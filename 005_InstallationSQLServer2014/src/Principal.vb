' Installs SQL Server 2014 Express with Advanced Services from a console session, in the 32-bit or
' 64-bit variant the caller passes to Main. Main asks whether the setup is for a single
' workstation or a server. It then gets the setup file through Telecharger_SQLSERVER, creates a
' domain service account in server mode, builds the unattended setup command line and runs it
' through the MonProcess field. It reports the outcome in m_Resultat and, on failure, through the
' Close event. The Verifier_* functions check for .NET Framework 3.5, Windows Installer 4.5 and
' PowerShell 2.0 through registry values, file versions or file presence; when a component is
' missing, they download its package next to the executable and run it unattended. Each long
' download or install starts a new Patience thread that prints a dot every second and aborts it
' when the step ends, so myThreadPatience is state shared by every step, and all registry reads go
' through LectureDansBaseRegistre.
Imports Microsoft.Win32
Imports System.IO
Imports System.Threading
Public Class Principal
    ''' <summary>
    ''' Chooses which setup file and download setting Telecharger_SQLSERVER uses. It also chooses
    ''' which prerequisite packages are fetched and how PowerShell_2_0_Installed tests for
    ''' PowerShell.
    ''' </summary>
    Public Enum tTypeInstallation
        Install_32
        Install_64
    End Enum
    ''' <summary>
    ''' Raised on failure paths after the user has pressed a key. In Main it is raised after
    ''' m_Resultat is set to False, while in some prerequisite branches it is raised before, so a
    ''' handler that reads the result at once may still see the earlier value.
    ''' </summary>
    Public Event Close()

    ''' <summary>
    ''' Set True only when Main reaches its final lines; each failure branch in the class sets it
    ''' False.
    ''' </summary>
    Private m_Resultat As Boolean
    ''' <summary>
    ''' Main assigns this first; the download and prerequisite methods read it to pick x86 or x64
    ''' packages, so it must be set before any of them runs.
    ''' </summary>
    Private m_TypeInstallation As tTypeInstallation

    ''' <summary>
    ''' Each step replaces this with a new Thread before starting it, because a Thread object can be
    ''' started only once; Patience reads this same field to test its own state.
    ''' </summary>
    Private myThreadPatience As Thread = New Thread(AddressOf Patience)

    ''' <summary>
    ''' Runs the steps in a fixed order: mode prompt, setup file, optional domain account, command
    ''' line, then setup. It returns early when the setup file is missing or setup exits with a
    ''' failing code.
    ''' </summary>
    Public Sub Main(ByVal TypeInstallation As tTypeInstallation)
        m_TypeInstallation = TypeInstallation

        Console.Title = "Installation de Microsoft® SQL Server® 2014"

        ' Only the banner depends on the architecture here; the choice takes effect later through
        ' m_TypeInstallation in Telecharger_SQLSERVER.
        If m_TypeInstallation = tTypeInstallation.Install_32 Then
            Console.WriteLine("Bienvenue dans l'installation de Microsoft® SQL Server® 2014 Express with Advanced Services 32-bit pour VALNENIA" & vbCrLf)
        Else
            Console.WriteLine("Bienvenue dans l'installation de Microsoft® SQL Server® 2014 Express with Advanced Services 64-bit pour VALNENIA" & vbCrLf)
        End If
        Console.WriteLine(vbTab & "-------------- SQL Server 2014 Express Edition --------------" & vbCrLf)
        Dim AC As ConsoleKeyInfo
        Dim Bool_Monoposte As Boolean
        ' AC starts as a default ConsoleKeyInfo whose Key is neither M nor S, so the question is
        ' asked at least once; any other key repeats it. Bool_Monoposte True later selects the
        ' built-in Network Service account, and False selects the domain account from the
        ' settings.
        While AC.Key <> ConsoleKey.M AndAlso AC.Key <> ConsoleKey.S
            Console.Write(vbCrLf & "Quel est le type d'installation pour l'instance SQL SERVER Monoposte ou Serveur (m/s) ? ")
            ' ReadKey(False) echoes the key; the Key property ignores case, so both "m" and "M"
            ' match ConsoleKey.M.
            AC = Console.ReadKey(False)
            Select Case AC.Key
                Case ConsoleKey.M
                    Bool_Monoposte = True
                Case ConsoleKey.S
                    Bool_Monoposte = False
            End Select
        End While
        Dim str_CheminSQLSERVER As String
        'Téléchargement du fichier
        str_CheminSQLSERVER = Telecharger_SQLSERVER()
        ' The empty string comes from the outer Catch in Telecharger_SQLSERVER, and the Exists
        ' test covers a failed download, for which that function still returns the path.
        If str_CheminSQLSERVER = "" OrElse Not System.IO.File.Exists(str_CheminSQLSERVER) Then
            System.Windows.Forms.MessageBox.Show("Fichier d'installation SQL SERVER 2014 introuvable, veuillez contacter votre revendeur", "Installation de SQL SERVER 2014")
            Console.WriteLine(vbCrLf & "Appuyez sur une touche pour fermer")
            Console.ReadKey(True)
            m_Resultat = False
            RaiseEvent Close()
            Exit Sub
        End If

        ' These two settings serve both as the domain account's credentials and as setup
        ' passwords, including the SA password appended further down.
        Dim Str_UtilisateurAD As String = My.Settings.SQLSERVER_Utilisateur
        Dim Str_PasswordAD As String = My.Settings.SQLSERVER_Password

        'Creation de l'utilisateur Service SQL dans l'AD (à partir du .NET 4.5 il y a un controle lors de la creation d'un compte local avec un mot de passe trop complexe)
        'Le cas mot de passe trop complexe est dans le but d'avoir une autre erreur et non creer un autre compte non voulu malgré l'erreur "User Already Exists"
        If Bool_Monoposte = False Then
            ' Used only in server mode. Each of the three outcomes is just logged and setup
            ' continues, so even after Erreur the command line still names the domain account.
            Dim oCreationUser As New FonctionsLDAP.TrouveUsersDomaine
            Select Case oCreationUser.AjouterUser(Str_UtilisateurAD, "Compte pour démarrer le service SQLSERVER", Str_PasswordAD, "")
                Case FonctionsLDAP.TrouveUsersDomaine.ReponseCreateUser.UtilisateurCree
                    Console.WriteLine(vbCrLf & "Utilisateur [" & Str_UtilisateurAD & "] créé avec succès")
                Case FonctionsLDAP.TrouveUsersDomaine.ReponseCreateUser.UtilisateurExistant
                    Console.WriteLine(vbCrLf & "Utilisateur [" & Str_UtilisateurAD & "] déjà existant")
                Case FonctionsLDAP.TrouveUsersDomaine.ReponseCreateUser.Erreur
                    Console.WriteLine(vbCrLf & "Erreur lors de la création de l'Utilisateur [" & Str_UtilisateurAD & "], voici un descriptif de l'erreur : " & oCreationUser.m_str_MessageErreur)
            End Select
        End If

        ' Every option begins with a space so the pieces can be appended in any order; values are
        ' wrapped in doubled quotes so names with spaces, such as NT AUTHORITY\Network Service,
        ' reach setup as one argument.
        Dim str_param As Text.StringBuilder = New Text.StringBuilder()
        str_param.Append(" /ACTION=install")
        str_param.Append(" /FEATURES=SQLENGINE,IS,SSMS")
        ' The instance name is fixed, so every run targets the same named instance.
        str_param.Append(" /INSTANCENAME=TALSAVAN")
        str_param.Append(" /ERRORREPORTING=1")
        ' /QS runs setup without asking for input while still showing its progress windows.
        str_param.Append(" /QS")
        str_param.Append(" /SQMREPORTING=1")
        If Bool_Monoposte = False Then
            str_param.Append(" /ASSVCACCOUNT=""" & Environment.UserDomainName & "\" & Str_UtilisateurAD & """")
            str_param.Append(" /ASSVCPASSWORD=""" & Str_PasswordAD & """")
            str_param.Append(" /ASSYSADMINACCOUNTS=""" & Environment.UserDomainName & "\" & Str_UtilisateurAD & """")
        Else
            ' Network Service is a built-in account with no password, so no password option is
            ' added in this branch.
            str_param.Append(" /ASSVCACCOUNT=""NT AUTHORITY\Network Service""")
            str_param.Append(" /ASSYSADMINACCOUNTS=""NT AUTHORITY\Network Service""")
        End If
        str_param.Append(" /ASSVCSTARTUPTYPE=""Automatic""")
        str_param.Append(" /BROWSERSVCSTARTUPTYPE=""Automatic""")
        If Bool_Monoposte = False Then
            str_param.Append(" /SQLSVCACCOUNT=""" & Environment.UserDomainName & "\" & Str_UtilisateurAD & """")
            str_param.Append(" /SQLSVCPASSWORD=""" & Str_PasswordAD & """")
            str_param.Append(" /SQLSYSADMINACCOUNTS=""" & Environment.UserDomainName & "\" & Str_UtilisateurAD & """")
        Else
            str_param.Append(" /SQLSVCACCOUNT=""NT AUTHORITY\Network Service""")
            str_param.Append(" /SQLSYSADMINACCOUNTS=""NT AUTHORITY\Network Service""")
        End If
        str_param.Append(" /SQLSVCSTARTUPTYPE=""Automatic""")
        ' SQL mode turns on mixed authentication, which needs an SA password; the same settings
        ' password is reused for it.
        str_param.Append(" /SECURITYMODE=""SQL""")
        str_param.Append(" /SAPWD=""" & Str_PasswordAD & """")

        If Bool_Monoposte = False Then
            str_param.Append(" /ISSVCACCOUNT=""" & Environment.UserDomainName & "\" & Str_UtilisateurAD & """")
            str_param.Append(" /ISSVCPASSWORD=""" & Str_PasswordAD & """")
        Else
            str_param.Append(" /ISSVCACCOUNT=""NT AUTHORITY\Network Service""")
        End If

        str_param.Append(" /ISSVCStartupType=""Automatic""")
        str_param.Append(" /IACCEPTSQLSERVERLICENSETERMS")
        ' These enable the named pipes and TCP/IP protocols for the instance.
        str_param.Append(" /NPENABLED=1")
        str_param.Append(" /TCPENABLED=1")
        'Lancement de l'installation
        If System.IO.File.Exists(str_CheminSQLSERVER) Then
            With Me.MonProcess
                .StartInfo.FileName = str_CheminSQLSERVER
                .StartInfo.Arguments = str_param.ToString()
                ' UseShellExecute must be False for any standard stream to be redirected.
                .StartInfo.UseShellExecute = False
                ' Required by BeginErrorReadLine below. Reading stderr asynchronously keeps the
                ' child from blocking on a full pipe while WaitForExit waits.
                .StartInfo.RedirectStandardError = True
                ' A fresh thread is started before the process so the dots appear right after the
                ' "veuillez patienter" message.
                myThreadPatience = New Thread(AddressOf Patience)
                myThreadPatience.Start()
                Console.Write(vbCrLf & vbCrLf & "Installation en cours de SQL SERVER 2014, veuillez patienter")
                .Start()
                .BeginErrorReadLine()
                ' The parameterless WaitForExit also waits for the asynchronous stderr reading to
                ' reach end of stream.
                .WaitForExit()
                ' Abort raises ThreadAbortException inside Patience, which is the only way its
                ' endless loop ends; doing it before the exit-code messages keeps dots out of
                ' them.
                myThreadPatience.Abort()
                If .ExitCode <> 0 AndAlso .ExitCode <> 3010 Then   ' 3010: installed, restart required
                    Console.WriteLine(vbCrLf & vbCrLf & "Échec de l'installation de SQL SERVER 2014, code de sortie : " & .ExitCode)
                    Console.WriteLine(vbCrLf & "Appuyez sur une touche pour fermer")
                    Console.ReadKey(True)
                    m_Resultat = False
                    RaiseEvent Close()
                    Exit Sub
                End If
            End With
        End If
        ' Reached with exit code 0 or 3010, or when the setup file vanished before launch.
        Console.WriteLine(vbCrLf & vbCrLf & "Installation terminée")
        Console.WriteLine(vbCrLf & vbCrLf & "Appuyez sur une touche pour fermer")
        Console.ReadKey(True)
        m_Resultat = True
    End Sub

#Region "Vérifications et installations des prérequis "
    ''' <summary>
    ''' Returns True only when an install ran in this call and the re-check then passes. When the
    ''' framework is already present at the first check, Resultat is still False and is returned.
    ''' Trace: missing, install runs, Resultat = True, loop re-checks, present, return True.
    ''' </summary>
    Private Function Verifier_FrameWork_3_5() As Boolean
        'Verification si la FrameWork 3.5 est installée
        Dim Resultat As Boolean = False
        ' Each pass re-checks the framework. The loop ends when the check passes, when the user
        ' answers No, or when no installer file is present.
        While True
            'Installation de la FrameWork 3.5
            If FrameWork_3_5_Installed() = False Then
                If System.Windows.Forms.MessageBox.Show("La framework 3.5 n'est pas installée. Elle est indispensable pour l'installation de SQL SERVER 2014." & vbCrLf & vbCrLf & "Voulez-vous la télécharger maintenant ?", "Installation de SQL SERVER 2014", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then

                    '************************************************************************************************
                    ' Téléchargement du FrameWork 3.5
                    '************************************************************************************************
                    Console.Write("Téléchargement en cours de la FrameWork 3.5")

                    ' The fixed name next to the executable is deleted first so an older copy is
                    ' never run in place of the new download.
                    Dim dotNetFx35setupFilePath As String = System.IO.Path.Combine(Windows.Forms.Application.StartupPath, "dotNetFx35setup.exe")

                    If System.IO.File.Exists(dotNetFx35setupFilePath) Then
                        System.IO.File.Delete(dotNetFx35setupFilePath)
                    End If

                    Dim wc As New System.Net.WebClient
                    myThreadPatience = New Thread(AddressOf Patience)
                    myThreadPatience.Start()
                    Try
                        ' A failed download shows a message and raises Close but does not leave
                        ' the loop; control falls through to the existence check below.
                        wc.DownloadFile("https://download.microsoft.com/download/0/6/1/061F001C-8752-4600-A198-53214C69B51F/dotnetfx35setup.exe", dotNetFx35setupFilePath)
                    Catch ex As System.Exception
                        System.Windows.Forms.MessageBox.Show("Fichier introuvable, veuillez télécharger manuellement la framework 3.5 sur le site de microsoft", "Installation de SQL SERVER 2014")
                        Console.WriteLine(vbCrLf & "Appuyez sur une touche pour fermer")
                        Console.ReadKey(True)
                        m_Resultat = False
                        RaiseEvent Close()
                    End Try
                    myThreadPatience.Abort()
                    ' This check decides whether to run the installer, so it covers both a
                    ' completed and a failed download.
                    If System.IO.File.Exists(dotNetFx35setupFilePath) Then
                        'Lancement de l'Installation de la FrameWork 3.5
                        Dim proc As Process
                        proc = New Process
                        proc.StartInfo.FileName = dotNetFx35setupFilePath
                        proc.StartInfo.UseShellExecute = False
                        ' /passive shows progress without prompts, and /norestart keeps a reboot
                        ' from interrupting the rest of the run.
                        proc.StartInfo.Arguments = " /passive /norestart"
                        Console.WriteLine(vbCrLf & "Installation de la Framework 3.5")
                        Console.Write("Veuillez patienter...")
                        myThreadPatience = New Thread(AddressOf Patience)
                        myThreadPatience.Start()
                        proc.Start()
                        proc.WaitForExit()
                        myThreadPatience.Abort()
                        Console.WriteLine("")

                        ' Marks that an install ran; the loop then goes back to the registry check
                        ' instead of trusting the exit of the installer.
                        Resultat = True
                    Else
                        System.Windows.Forms.MessageBox.Show("Fichier introuvable, veuillez télécharger manuellement la framework 3.5 sur le site de microsoft", "Installation de SQL SERVER 2014")
                        Console.WriteLine("Appuyez sur une touche pour fermer")
                        Console.ReadKey(True)
                        RaiseEvent Close()
                        m_Resultat = False
                        ' Leaving the loop ends the function without a Return statement, so Visual
                        ' Basic returns the default value False.
                        Exit While
                    End If
                Else
                    Console.WriteLine("Appuyez sur une touche pour fermer")
                    Console.ReadKey(True)
                    RaiseEvent Close()
                    m_Resultat = False
                    Exit While
                End If
            Else
                Console.WriteLine("Framework 3.5 installée")
                ' Resultat is False here unless an install ran earlier in this call.
                Return Resultat
            End If
        End While
    End Function

    ''' <summary>
    ''' Both conditions must hold: Install equal to 1 and Version starting with "3.5". For example,
    ''' Install 1 with Version "3.5.1" gives Left(...,3) = "3.5" and returns True; Install 0 returns
    ''' False whatever the version.
    ''' </summary>
    Private Function FrameWork_3_5_Installed() As Boolean
        ' The Object result converts to Int32. A DWORD value arrives as an Integer, and the
        ' default arrives as the string "0", which converts to 0.
        Dim lVerifInst As Int32 = LectureDansBaseRegistre("SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5", "Install", "0")
        Dim strFrameWorkVersion0 As String = LectureDansBaseRegistre("SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5", "Version", "0").ToString
        If lVerifInst = 1 AndAlso Left(strFrameWorkVersion0, 3) = "3.5" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same result rule as Verifier_FrameWork_3_5: True only after an install in this call passes
    ''' the re-check. Answering No ends the loop with False and, unlike the other checks, without a
    ''' keypress prompt.
    ''' </summary>
    Private Function Verifier_WindowsInstaller_4_5() As Boolean
        'Il est possible de verifier si Windows Installer 4.5 est installé : 
        'OS 32 Bits : "HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Services\MSIServer" : value "ImagePath" : C:\Windows\System32\msiexec.exe /V
        'On verifie si la version du produit de C:\Windows\System32\msiexecv4.Exe est 4.5
        'OS 64 Bits : "HKEY_LOCAL_MACHINE\SYSTEM\ControlSet001\Services\MSIServer" : value "ImagePath" : C:\Windows\SysWOW64\msiexec.exe /V
        'On verifie si la version du produit de C:\Windows\syswow64\msiexecv4.Exe est 4.5

        'Verification si la Windows Installer 4.5 est installée
        Dim Resultat As Boolean = False
        While True
            If WindowsInstaller_4_5_Installed() = False Then
                If System.Windows.Forms.MessageBox.Show("Windows Installer 4.5 n'est pas installée. Elle est indispensable pour l'installation de SQL SERVER 2014." & vbCrLf & vbCrLf & "Voulez-vous la télécharger maintenant ?", "Installation de SQL SERVER 2014", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    '*************************************************************************************************
                    ' Téléchargement de Windows Installer 4.5
                    '************************************************************************************************
                    myThreadPatience = New Thread(AddressOf Patience)
                    'URL Windows Installer 4.5 sur site Microsoft
                    Dim strURL_Windows_Installer_4_5_x86 As String = ""
                    'Renseigne l'URL en fonction de la plateforme
                    Select Case System.Environment.OSVersion.Version.Major
                        ' In the well-known numbering, major version 5 with minor 0, 1 and 2 is
                        ' Windows 2000, XP and Server 2003. Only 5.1 and 5.2 get a package URL.
                        Case 5
                            Select Case System.Environment.OSVersion.Version.Minor
                                'http://www.microsoft.com/fr-fr/download/details.aspx?id=8483
                                Case 0
                                    ' The message and Close do not leave the loop; execution
                                    ' continues to the download step with no URL chosen.
                                    MessageBox.Show("Fichier introuvable pour cette version de windows, veuillez télécharger manuellement Windows installer 4.5 sur le site de microsoft", "Installation de SQL SERVER 2014")
                                    Console.WriteLine("Appuyez sur une touche pour fermer")
                                    Console.ReadKey(True)
                                    RaiseEvent Close()
                                    m_Resultat = False
                                Case 1
                                    'http://www.microsoft.com/fr-fr/download/details.aspx?id=8483
                                    strURL_Windows_Installer_4_5_x86 = "https://download.microsoft.com/download/2/6/1/261fca42-22c0-4f91-9451-0e0f2e08356d/WindowsXP-KB942288-v3-x86.exe"
                                ' For 5.2 the package follows the requested installation type, x86
                                ' or x64, not the running process.
                                Case 2
                                    If m_TypeInstallation = tTypeInstallation.Install_32 Then
                                        strURL_Windows_Installer_4_5_x86 = "https://download.microsoft.com/download/2/6/1/261fca42-22c0-4f91-9451-0e0f2e08356d/WindowsServer2003-KB942288-v4-x86.exe"
                                    Else
                                        strURL_Windows_Installer_4_5_x86 = "https://download.microsoft.com/download/2/6/1/261fca42-22c0-4f91-9451-0e0f2e08356d/WindowsServer2003-KB942288-v4-x64.exe"
                                    End If
                                Case Else
                                    MessageBox.Show("Fichier introuvable pour cette version de windows, veuillez télécharger manuellement Windows installer 4.5 sur le site de microsoft", "Installation de SQL SERVER 2014")
                                    Console.WriteLine("Appuyez sur une touche pour fermer")
                                    Console.ReadKey(True)
                                    RaiseEvent Close()
                                    m_Resultat = False
                            End Select
                        ' Every major version 6 release gets the .msu package for the requested
                        ' type, whatever its minor version.
                        Case 6
                            If m_TypeInstallation = tTypeInstallation.Install_32 Then
                                strURL_Windows_Installer_4_5_x86 = "https://download.microsoft.com/download/2/6/1/261fca42-22c0-4f91-9451-0e0f2e08356d/Windows6.0-KB942288-v2-x86.msu"
                            Else
                                strURL_Windows_Installer_4_5_x86 = "https://download.microsoft.com/download/2/6/1/261fca42-22c0-4f91-9451-0e0f2e08356d/Windows6.0-KB942288-v2-x64.msu"
                            End If
                        Case Else
                            MessageBox.Show("Fichier introuvable pour cette version de windows, veuillez télécharger manuellement Windows installer 4.5 sur le site de microsoft", "Installation de SQL SERVER 2014")
                            Console.WriteLine("Appuyez sur une touche pour fermer")
                            Console.ReadKey(True)
                            RaiseEvent Close()
                            m_Resultat = False
                    End Select

                    ' The extension is copied from the chosen URL, so an .msu download stays an
                    ' .msu file and can be opened by its handler.
                    Dim WindowsInstaller_4_5_sFilePath As String = System.IO.Path.Combine(Windows.Forms.Application.StartupPath, "WindowsInstaller" & System.IO.Path.GetExtension(strURL_Windows_Installer_4_5_x86))
                    If System.IO.File.Exists(WindowsInstaller_4_5_sFilePath) Then
                        System.IO.File.Delete(WindowsInstaller_4_5_sFilePath)
                    End If

                    Dim wc As New System.Net.WebClient
                    Try
                        Console.Write("Téléchargement en cours de Windows Installer 4.5")
                        ' Start and Abort sit on both sides of DownloadFile, and the Catch aborts
                        ' too, so the dots stop whether or not the download fails.
                        myThreadPatience.Start()
                        wc.DownloadFile(strURL_Windows_Installer_4_5_x86, WindowsInstaller_4_5_sFilePath)
                        myThreadPatience.Abort()
                    Catch ex As System.Exception
                        myThreadPatience.Abort()
                        MessageBox.Show("Fichier introuvable pour cette version de windows, veuillez télécharger manuellement Windows installer 4.5 sur le site de microsoft", "Installation de SQL SERVER 2014")
                        Console.WriteLine("Appuyez sur une touche pour fermer")
                        Console.ReadKey(True)
                        RaiseEvent Close()
                        ' As in the other checks, control continues to the existence test instead
                        ' of leaving the loop.
                        m_Resultat = False
                    End Try
                    If System.IO.File.Exists(WindowsInstaller_4_5_sFilePath) Then
                        Dim proc As Process
                        proc = New Process
                        proc.StartInfo.FileName = WindowsInstaller_4_5_sFilePath
                        ' With UseShellExecute True, a non-executable package such as an .msu is
                        ' opened through its registered file handler, which Process.Start cannot
                        ' do when UseShellExecute is False.
                        proc.StartInfo.UseShellExecute = True
                        proc.StartInfo.Arguments = " /passive /norestart "
                        Console.WriteLine(vbCrLf & "Installation de Windows 4.5")
                        Console.Write("Veuillez patienter...")
                        myThreadPatience = New Thread(AddressOf Patience)
                        myThreadPatience.Start()
                        proc.Start()
                        proc.WaitForExit()
                        myThreadPatience.Abort()
                        Console.WriteLine("")

                        Resultat = True
                    Else
                        'Msgbox introuvable et quitter.
                        System.Windows.Forms.MessageBox.Show("Fichier introuvable, veuillez télécharger manuellement Windows installer 4.5 sur le site de microsoft", "Installation de SQL SERVER 2014")
                        Console.WriteLine("Appuyez sur une touche pour fermer")
                        Console.ReadKey(True)
                        RaiseEvent Close()
                        m_Resultat = False
                        Exit While
                    End If
                Else
                    ' Declining exits without a message or keypress, and the function returns
                    ' False.
                    Exit While
                End If
            Else
                Console.WriteLine("Windows Installer 4.5 installé")
                Return Resultat
            End If
        End While
    End Function

    ''' <summary>
    ''' Takes the program path from the MSIServer service's ImagePath, strips its arguments and
    ''' accepts version 4.5 or later; if that path is not a file, it tries msiexec.exe in the System
    ''' folder.
    ''' </summary>
    Private Function WindowsInstaller_4_5_Installed() As Boolean
        ' The default is the System folder's msiexec.exe. LectureDansBaseRegistre creates the key
        ' and writes this default when the key is absent.
        Dim strMsiserverFilePath As String = LectureDansBaseRegistre("SYSTEM\ControlSet001\Services\MSIServer", "ImagePath", System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "msiexec.exe")).ToString

        ' Cuts at the first "/" and also drops the character before it. For "C:\W\msiexec.exe /V"
        ' the "/" is at index 17, Substring(0, 16) keeps "C:\W\msiexec.exe", and the space is
        ' removed.
        If strMsiserverFilePath.IndexOf("/") > -1 Then
            strMsiserverFilePath = strMsiserverFilePath.Substring(0, strMsiserverFilePath.IndexOf("/") - 1)
        End If

        ' If the registry path is not an existing file, the Else branch falls back to a path built
        ' only from the System folder.
        If System.IO.File.Exists(strMsiserverFilePath) Then
            'Verifier la version du produit de msiexec est 4.5
            Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(strMsiserverFilePath)
            ' This condition accepts 4.5 or any later version, such as 5.0, and rejects 4.0.
            If (fvi.ProductMajorPart = 4 AndAlso fvi.ProductMinorPart >= 5) OrElse fvi.ProductMajorPart > 4 Then
                Return True
            Else
                Return False
            End If
        Else
            ' This fallback applies the same 4.5-or-later rule; with no file at either path, the
            ' check returns False.
            Dim strMsiserverFilePathwithoutReg As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "msiexec.Exe")
            If System.IO.File.Exists(strMsiserverFilePathwithoutReg) Then
                'Verifier la version du produit de msiexec est 4.5
                Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(strMsiserverFilePathwithoutReg)
                If (fvi.ProductMajorPart = 4 AndAlso fvi.ProductMinorPart >= 5) OrElse fvi.ProductMajorPart > 4 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Works in two stages when PowerShell is missing. First it tries a package saved as
    ''' WS-Man.exe, ignoring any download error; then it downloads and runs the PowerShell MSI, and
    ''' only that second stage decides success. The result follows the same rule as the other
    ''' checks.
    ''' </summary>
    Private Function Verifier_Windows_Powershell_2_0() As Boolean
        'Il est possible de verifier si PowerShell 2.0 est installé : 
        'Exist Registry Key: "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\PowerShell\1\PowerShellEngine" Value "PowerShellVersion" = 2.0
        'Exist Registry Key: "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\PowerShell\1\PowerShellEngine" Value "PowerShellVersion" = 1.0
        'File must exist: "C:\Windows\System32\WindowsPowerShell\v1.0\powershell.exe" ProductVersion = 5.1.7600.16385

        'Verification si Windows PowerShell 2.0 est installée
        Dim Resultat As Boolean = False
        While True
            If PowerShell_2_0_Installed() = False Then
                If System.Windows.Forms.MessageBox.Show("Windows PowerShell 2.0 n'est pas installée. Elle est indispensable pour l'installation de SQL SERVER 2014." & vbCrLf & vbCrLf & "Voulez-vous la télécharger maintenant ?", "Installation de SQL SERVER 2014", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    ' Both the 32-bit and 64-bit URLs below are saved under this one fixed name.
                    Dim powerShellKB968929SetupFilePath As String = ""

                    Console.Write(vbCrLf & "Téléchargement en cours de Windows PowerShell 2.0")
                    'Téléchargement et Lancement de l'install de Windows Powershell 2.0
                    powerShellKB968929SetupFilePath = System.IO.Path.Combine(Windows.Forms.Application.StartupPath, "WS-Man.exe")

                    If System.IO.File.Exists(powerShellKB968929SetupFilePath) Then
                        System.IO.File.Delete(powerShellKB968929SetupFilePath)
                    End If
                    Dim wc As New System.Net.WebClient
                    myThreadPatience = New Thread(AddressOf Patience)
                    myThreadPatience.Start()
                    Try
                        'Telecharger la mise à jour dans le répertoire actuel de lancement
                        Dim strURL_WS_Man_X86 As String = ""

                        'Selon le type de plateforme, renseigner l'URL d'installation de Windows Powershell 2.0
                        If m_TypeInstallation = tTypeInstallation.Install_32 Then
                            Select Case System.Environment.OSVersion.Version.Major
                                Case 5
                                    Select Case System.Environment.OSVersion.Version.Minor
                                        Case 1
                                            strURL_WS_Man_X86 = "https://download.microsoft.com/download/6/f/5/6f562c67-9cca-475a-87cc-60a8f3638e2e/WindowsXP-KB936059-v2-x86-FRA.exe"
                                        Case 2
                                            strURL_WS_Man_X86 = "https://download.microsoft.com/download/6/f/5/6f562c67-9cca-475a-87cc-60a8f3638e2e/WindowsServer2003-KB936059-x86-FRA.exe"
                                    End Select
                            End Select
                        Else
                            'Windows Server 2003 SP2 ' on x64 and WS-Main.exe 2.0KB968930 which supports installation alongside WMF 3.0 or greater
                            strURL_WS_Man_X86 = "https://download.microsoft.com/download/6/f/5/6f562c67-9cca-475a-87cc-60a8f3638e2e/WindowsServer2003.WindowsXP-KB936059-x64-FRA.exe"

                        End If

                        ' Any download error is swallowed by the empty Catch; whether the first
                        ' package runs depends only on the file existing afterwards.
                        If strURL_WS_Man_X86 <> "" Then
                            wc.DownloadFile(strURL_WS_Man_X86, powerShellKB968929SetupFilePath)
                        End If
                    Catch ex As System.Exception
                    End Try
                    myThreadPatience.Abort()

                    ' The first package runs with /quiet, with no progress window, and its exit
                    ' code is not checked.
                    If System.IO.File.Exists(powerShellKB968929SetupFilePath) Then
                        Dim proc0 As Process
                        proc0 = New Process
                        proc0.StartInfo.FileName = powerShellKB968929SetupFilePath
                        proc0.StartInfo.UseShellExecute = True
                        proc0.StartInfo.Arguments = " /quiet /norestart"
                        myThreadPatience = New Thread(AddressOf Patience)
                        myThreadPatience.Start()
                        proc0.Start()
                        proc0.WaitForExit()
                        myThreadPatience.Abort()
                    End If

                    '*************************************************************************************************
                    ' Téléchargement de Windows Powershell 2.0
                    '************************************************************************************************
                    Dim powerShellSetupFilePath As String = System.IO.Path.Combine(Windows.Forms.Application.StartupPath, "PowerShell_Setup.msi")
                    ' The MSI name is also fixed and deleted first, so only a file from this
                    ' download can be run.
                    If System.IO.File.Exists(powerShellSetupFilePath) Then
                        System.IO.File.Delete(powerShellSetupFilePath)
                    End If
                    myThreadPatience = New Thread(AddressOf Patience)
                    myThreadPatience.Start()
                    Try
                        ' Unlike the first package, the MSI follows only the requested type, never
                        ' the OS version.
                        If m_TypeInstallation = tTypeInstallation.Install_32 Then
                            wc.DownloadFile("https://download.microsoft.com/download/b/a/6/ba6543bf-ffa6-43ef-9418-054d159b107e/PowerShell_Setup_x86.msi", powerShellSetupFilePath)
                        Else
                            wc.DownloadFile("https://download.microsoft.com/download/b/a/6/ba6543bf-ffa6-43ef-9418-054d159b107e/PowerShell_Setup_amd64.msi", powerShellSetupFilePath)
                        End If
                    Catch ex As System.Exception
                        System.Windows.Forms.MessageBox.Show("Fichier introuvable, veuillez télécharger manuellement Windows PowerShell 2.0 sur le site de microsoft", "Installation de SQL SERVER 2014")
                        Console.WriteLine("Appuyez sur une touche pour fermer")
                        Console.ReadKey(True)
                        RaiseEvent Close()
                        m_Resultat = False
                    End Try
                    myThreadPatience.Abort()
                    If System.IO.File.Exists(powerShellSetupFilePath) Then
                        Dim proc0 As Process
                        proc0 = New Process
                        proc0.StartInfo.FileName = powerShellSetupFilePath
                        ' Shell execute opens the .msi through its file association, since an MSI
                        ' is not an executable Process.Start can run directly.
                        proc0.StartInfo.UseShellExecute = True
                        proc0.StartInfo.Arguments = " /passive /norestart"
                        Console.WriteLine(vbCrLf & "Installation de Windows PowerShell 2.0")
                        Console.Write("Veuillez patienter...")
                        myThreadPatience = New Thread(AddressOf Patience)
                        myThreadPatience.Start()
                        proc0.Start()
                        proc0.WaitForExit()
                        myThreadPatience.Abort()
                        Console.WriteLine("")
                        ' After this, the loop calls PowerShell_2_0_Installed again, so an install
                        ' that did not register PowerShell triggers another prompt.
                        Resultat = True
                    Else
                        'Msgbox introuvable et quitter.
                        System.Windows.Forms.MessageBox.Show("Fichier introuvable, veuillez télécharger manuellement Windows PowerShell 2.0 sur le site de microsoft", "Installation de SQL SERVER 2014")
                        Console.WriteLine("Appuyez sur une touche pour fermer")
                        Console.ReadKey(True)
                        RaiseEvent Close()
                        m_Resultat = False
                        Exit While
                    End If
                Else
                    ' Declining shows no message, waits for a key, raises Close and returns False.
                    Console.WriteLine("Appuyez sur une touche pour fermer")
                    Console.ReadKey(True)
                    RaiseEvent Close()
                    m_Resultat = False
                    Exit While
                End If
            Else
                Console.WriteLine("Windows PowerShell 2.0 installé")
                Return Resultat
            End If
        End While
    End Function

    ''' <summary>
    ''' Two tests depending on the installation type: for 32-bit, a registry version string; for
    ''' 64-bit, the presence of powershell.exe at a fixed path. Any exception prints a message and
    ''' counts as not installed.
    ''' </summary>
    Private Function PowerShell_2_0_Installed() As Boolean
        Try
            Select Case m_TypeInstallation
                Case tTypeInstallation.Install_32
                    ' A missing key or value reads as "0", which fails the comparison below.
                    Dim strPowerShellVersion As String = LectureDansBaseRegistre("SOFTWARE\Microsoft\PowerShell\1\PowerShellEngine", "PowerShellVersion", "0").ToString
                    ' This is a string comparison, character by character. "3.0" >= "2.0" passes,
                    ' and "1.0" fails.
                    If strPowerShellVersion >= "2.0" Then
                        Return True
                    Else
                        Return False
                    End If

                Case tTypeInstallation.Install_64
                    ' For 64-bit, only the file's presence is tested, not its version, so any
                    ' powershell.exe there passes.
                    If New System.IO.FileInfo(System.IO.Path.Combine("C:\Windows\System32\WindowsPowerShell\v1.0", "powershell.exe")).Exists Then
                        Return True
                    End If
            End Select
            ' Reached when the 64-bit file is absent.
            Return False
        Catch ex As Exception
            Console.WriteLine("Erreur lors de la vérification de PowerShell")
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Returns the full path of the setup file under StartupPath, the existing one or a new
    ''' download, or the empty string if an unexpected exception escapes. A failed download still
    ''' returns the path, leaving Main's File.Exists test to reject it.
    ''' </summary>
    Private Function Telecharger_SQLSERVER() As String

        Try
            '*************************************************************************************************
            ' Téléchargement du fichier d'install SQL SERVER 2014
            '************************************************************************************************
            Dim strFichier As String = ""
            ' A new Patience thread, started only when a download actually begins.
            myThreadPatience = New Thread(AddressOf Patience)
            Dim strURL As String = ""
            ' The file name is fixed for each architecture, and the URL comes from the application
            ' settings.
            Select Case m_TypeInstallation
                Case tTypeInstallation.Install_32
                    'http://www.microsoft.com/en-us/download/details.aspx?id=43341
                    strFichier = "SQLEXPRADV_x86_FRA.exe"
                    strURL = My.Settings.URL_SQLEXPRADV_x86
                Case tTypeInstallation.Install_64
                    'http://www.microsoft.com/en-us/download/details.aspx?id=43358
                    strFichier = "SQLEXPRADV_x64_FRA.exe"
                    strURL = My.Settings.URL_SQLEXPRADV_x64
            End Select

            Dim strPathFichier As String = System.IO.Path.Combine(Windows.Forms.Application.StartupPath, strFichier)
            ' An existing file is reused unless the user presses O (either case); any other key
            ' returns its path without downloading.
            If System.IO.File.Exists(strPathFichier) Then
                Console.Write(vbCrLf & "Ce fichier d'installation SQL SERVER 2014 [" & strFichier & "] existe déjà. Voulez-vous le télécharger de nouveau ? (o/n) ")
                If Console.ReadKey().Key = ConsoleKey.O Then
                    ' Deleted before downloading so the new file replaces it.
                    System.IO.File.Delete(strPathFichier)
                Else
                    Return strPathFichier
                End If
            End If


            Dim wc As New System.Net.WebClient
            Try
                Console.Write(vbCrLf & vbCrLf & "Telechargement en cours de SQL Server 2014 Express with Advanced Services")
                myThreadPatience.Start()
                ' This writes to strPathFichier under StartupPath, where Main's File.Exists check
                ' looks for it.
                wc.DownloadFile(strURL, strPathFichier)
                myThreadPatience.Abort()
            Catch ex As System.Exception
                ' Aborting in both branches stops the dots whether the download succeeds or
                ' throws.
                myThreadPatience.Abort()
                System.Windows.Forms.MessageBox.Show("Fichier introuvable, veuillez télécharger manuellement SQL Server 2014 Express with Advanced Services", "Installation de SQL SERVER 2014")
                Console.WriteLine("Appuyez sur une touche pour fermer")
                Console.ReadKey(True)
                ' No early Return here: the path is returned below, and Main's existence check
                ' decides what happens next.
                m_Resultat = False
                RaiseEvent Close()
            End Try
            Return strPathFichier
        Catch ex As Exception
            ' Main treats this empty result as a missing setup file.
            Return String.Empty
        End Try


    End Function

    ''' <summary>
    ''' Given a file path, lists the subfolders of that file's folder and takes the one created most
    ''' recently. It then returns the full path of the newest Summary*.txt directly inside it. It
    ''' returns an empty string when there is no subfolder, no match or any exception.
    ''' </summary>
    Private Function Chercher_Fichier_Text(ByVal str_File As String) As String
        Try
            Dim str_RepName As DirectoryInfo = Nothing
            Dim S_RepertoireDate As String() = System.IO.Directory.GetDirectories(System.IO.Path.GetDirectoryName(str_File))
            For i As Int32 = 0 To S_RepertoireDate.GetLength(0) - 1
                Dim currDir As New DirectoryInfo(S_RepertoireDate(i))

                ' Strict "<" keeps the earlier entry on equal creation times, so ties resolve to
                ' the first folder listed.
                If str_RepName Is Nothing OrElse str_RepName.CreationTime < currDir.CreationTime Then
                    str_RepName = currDir
                End If
            Next
            If str_RepName IsNot Nothing Then
                Dim str_FileName As FileInfo = Nothing
                ' Only the chosen folder itself is searched, not its subfolders.
                For Each foundFile As FileInfo In str_RepName.GetFiles("Summary*.txt", SearchOption.TopDirectoryOnly)
                    If str_FileName Is Nothing OrElse str_FileName.CreationTime < foundFile.CreationTime Then
                        str_FileName = foundFile
                    End If
                Next

                If str_FileName IsNot Nothing Then
                    Return str_FileName.FullName
                End If
            End If
            Return String.Empty
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Reads a value under HKEY_LOCAL_MACHINE and returns it as Object, so callers convert it, for
    ''' example to Int32 or String. A missing key is created with the default value written into it,
    ''' so the next read finds that value stored.
    ''' </summary>
    Public Function LectureDansBaseRegistre(ByVal strPathRegistre As String, ByVal strClef As String, ByVal strValeurDefaut As String) As Object

        Dim procKey As RegistryKey = Registry.LocalMachine
        ' Opening with write access needs permission to write under HKLM; without it the open
        ' throws instead of returning Nothing.
        Dim result As RegistryKey = procKey.OpenSubKey(strPathRegistre, True)

        If result Is Nothing Then
            ' A side effect of this read: the key and value are created and later reads return the
            ' stored default.
            result = procKey.CreateSubKey(strPathRegistre)
            result.SetValue(strClef, strValeurDefaut)
            LectureDansBaseRegistre = strValeurDefaut
        Else
            ' When the key exists but the value does not, GetValue returns the default without
            ' writing anything.
            LectureDansBaseRegistre = result.GetValue(strClef, strValeurDefaut)
        End If
        ' Closes the key in both branches, so no handle stays open after the read.
        result.Close()
        result = Nothing

    End Function

    ''' <summary>
    ''' Declared WithEvents so handlers can subscribe to its events; only Main configures and starts
    ''' it.
    ''' </summary>
    Private WithEvents MonProcess As Process = New Process

    ''' <summary>
    ''' Loops forever and ends only when another thread calls Abort on myThreadPatience. It prints
    ''' one dot per second while that thread reports Running.
    ''' </summary>
    Private Sub Patience()
        While True
            ' During Sleep the state is WaitSleepJoin, but the test runs right after waking, when
            ' the thread is Running again, so a dot still appears each second.
            If myThreadPatience.ThreadState = Threading.ThreadState.Running Then
                Console.Write(".")
                Thread.Sleep(1000)
            End If
        End While
    End Sub

End Class
