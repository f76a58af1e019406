Imports System.IO
Imports System.IO.FileInfo
Imports System.ComponentModel
Imports Chilkat
Imports DevExpress.XtraEditors
Imports BraveVia.BraveVia
Imports System.Threading

Namespace AutoUpdate
	''' <summary>
	''' Classe qui contient les différentes fonctions pour mettre à jour les applicatifs PRIVILIX.
	''' </summary>
	Public Class AutoUpdate
		'Constantes qui contiennent le nom des fichiers config pour la connexion au serveur FTP
		Private m_str_Fichier_Config_MultiDoc_32 As String = "MaJ_Multidoc_12_x86.config"
		Private m_str_Fichier_Config_MultiDoc_64 As String = "MaJ_Multidoc_12_x64.config"
		Private m_str_Fichier_Config_AideMultiDoc As String = "MaJ_Multidoc_Aide_12.config"
		Private m_str_Fichier_Config_ValneNia_32 As String = "MaJ_ValneNia_5_x86.config"
		Private m_str_Fichier_Config_ValneNia_64 As String = "MaJ_ValneNia_5_x64.config"
		Private m_str_Fichier_Config_Batic As String = "MaJ_BatiC_12.config"

		Private m_indexrowGrid As Integer
		Private m_str_AdresseFTP As String
		Private m_str_LoginFTP As String
		Private m_str_PasswordFTP As String
		Private m_str_FichierConfigFTP As String
		Private m_str_DossierFTP As String
		Private m_str_NumeroVersionEnCours As String
		Private m_str_NumeroVersionMaJ As String
		Private m_str_NomFichierMaJ As String
		Private m_str_DateMaJ As String
		Private m_str_Version_Base_ValneNia As String

		'Type de l'application à tester
		Private m_TypeLogiciel As tLogiciel
		'Dossier d'installation du soft maj
		Private m_str_DossierInstallation As String

		Public Enum tLogiciel
			MultiDoc
			ValneNia
			Maintenance
			BatiC
			AideMultidoc
		End Enum

		'Flag d'état de la connection à Internet
		Private m_bln_Annuler As Boolean = False
		Private m_bln_FermerApplication As Boolean = False

		'Type Enum qui reprend les différentes étapes de la mise à jour
		Private Enum tActionEnCours
			Rien
			Connection
			Telechargement
			Installation
			Annulation
		End Enum
		'Action en cours
		Private m_ActionEnCours As tActionEnCours = tActionEnCours.Rien

		'Variables GET/SET
		Private m_FenetreInstallation As frm_Installation
		Private m_Pause As Boolean

		' On vérifie que le client n'a pas déjà téléchargé le fichier à installer --> Le dossier du client
		Public monFichierACreer As String


		Private m_ModeMultiple As Boolean
		Private m_lngTailleFichier As Long

		Private lastRate As UInt32 = 0
		Private BytesDwnl As UInt32 = 0

		''' <summary>
		''' Accesseur pour le login FTP
		''' </summary>
		Public Property LoginFTP As String
			Get
				Return m_str_LoginFTP
			End Get
			Set(value As String)
				m_str_LoginFTP = value
			End Set
		End Property

		''' <summary>
		''' Accesseur pour le mot de passe FTP
		''' </summary>
		Public Property PassWordFTP As String
			Get
				Return m_str_PasswordFTP
			End Get
			Set(value As String)
				m_str_PasswordFTP = value
			End Set
		End Property

		''' <summary>
		''' Accesseur pour l'adresse du serveur
		''' </summary>
		Public Property URL_FTP As String
			Get
				Return m_str_AdresseFTP
			End Get
			Set(value As String)
				m_str_AdresseFTP = value
			End Set
		End Property

		''' <summary>
		''' Accesseur pour le fichier de configuration
		''' </summary>
		Public Property FichierConfig As String
			Get
				Return m_str_FichierConfigFTP
			End Get
			Set(value As String)
				m_str_FichierConfigFTP = value
			End Set
		End Property

		''' <summary>
		''' Accesseur pour le dossier d'installation
		''' </summary>
		Public Property DossierInstallation As String
			Get
				Return m_str_DossierInstallation
			End Get
			Set(value As String)
				m_str_DossierInstallation = value
			End Set
		End Property

		''' <summary>
		''' Accesseur pour le dossier de téléchargement sur le serveur
		''' </summary>
		Public Property DossierTelechargementFTP As String
			Get
				Return m_str_DossierFTP
			End Get
			Set(value As String)
				m_str_DossierFTP = value
			End Set
		End Property

		Private Sub ReceiveRate(ByVal sender As Object, ByVal args As Chilkat.DataRateEventArgs)
			Try
				lastRate = args.BytesPerSec
				BytesDwnl = args.ByteCount

			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' Event Handler sur l'avancement de chargement d'un fichier
		''' </summary>
		Private Sub PercentDone(ByVal sender As Object, ByVal args As Chilkat.PercentDoneEventArgs)
			Try

				If m_bln_Annuler Then
					m_ActionEnCours = tActionEnCours.Annulation
					args.Abort = True
				Else
					RaiseEvent ProgressionTelechargement(tModeMaJ.Avancement, args.PercentDone, lastRate, Nothing, m_str_NomFichierMaJ, m_lngTailleFichier, BytesDwnl)
				End If

				RaiseEvent RefreshGridView(-1, -1)
			Catch ex As Exception

			End Try
		End Sub

		''' <summary>
		''' Télécharge une mise à jour
		''' </summary>
		Public Sub Telecharger(ByVal BlnCasLocal As Boolean)

			Try
				'Passage en mode téléchargement
				m_ActionEnCours = tActionEnCours.Telechargement

				'Initialisation des paramètres d'accès
				Dim strFile As String = m_str_AdresseFTP + m_str_DossierFTP + m_str_NomFichierMaJ
				monFichierACreer = System.IO.Path.Combine(m_str_DossierInstallation, m_str_NomFichierMaJ)

				If BlnCasLocal = True Then
					strFile = m_str_NomFichierMaJ
					monFichierACreer = m_str_NomFichierMaJ
				End If

				'On vérifie que la version à installer est plus récente que la version installée
				If NouvelleVersionDisponible(m_str_NumeroVersionMaJ, m_str_NumeroVersionEnCours) Then
					Dim blnLocalACopier As Boolean = True
					If m_lngTailleFichier = 0 Then
						m_lngTailleFichier = GetTailleFichierWebenLong(strFile)
					End If
					'Init de la progressbar de la fenêtre
					RaiseEvent ProgressionTelechargement(tModeMaJ.Initialisation, -1, -1, Nothing, m_str_NomFichierMaJ, m_lngTailleFichier, -1)

					'on vérifie si le fichier existe déjà en local , on le supprime si ce n'est pas la bonne taille

					If File.Exists(monFichierACreer) And BlnCasLocal = False Then
						Dim InfoFichier As FileInfo = New FileInfo(monFichierACreer)
						If InfoFichier.Length < m_lngTailleFichier Then
							InfoFichier.Delete()
							blnLocalACopier = True
						Else
							If m_TypeLogiciel <> tLogiciel.AideMultidoc Then
								blnLocalACopier = False
								RaiseEvent ProgressionTelechargement(tModeMaJ.Fin, -1, -1, Nothing, m_str_NomFichierMaJ, m_lngTailleFichier, -1)
							Else
								'on supprime le fichier s'il est de même taille que celui sur le serveur , pour recopier le dernier
								'avec une possibilitée de modif de celui ci entre les maj
								InfoFichier.Delete()
								blnLocalACopier = True

							End If

						End If
					Else
						blnLocalACopier = True
					End If

					'On vérifie si la taille du fichier en local est bonne

					If blnLocalACopier = True And BlnCasLocal = False Then
						'Instantiation du client HTTP
						Using http As New Chilkat.Http()

							http.EnableEvents = True

							' Création de l'abonné (déverrouillage)
							Dim success As Boolean = http.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
							If success = True Then

								If g_UseProxy = True Then

									Try
										Dim Prox As System.Net.WebProxy = CreateProxy()
										If Not Prox Is Nothing Then
											http.ProxyDomain = g_ProxyName
											http.ProxyPort = CInt(g_ProxyPort)
											If g_ProxyUserName = "" And g_ProxyPassword = "" Then
												http.UseIEProxy = True
											Else
												http.ProxyLoginDomain = g_ProxyUserName
												http.ProxyLogin = g_ProxyUserName
												http.ProxyPassword = g_ProxyPassword
											End If
										Else
											http.UseIEProxy = True
										End If
									Catch ex2 As Exception
										http.UseIEProxy = True
									End Try
								End If

								'Gestion de la progression en bytes
								AddHandler http.OnReceiveRate, AddressOf ReceiveRate

								'Gestion de la progression en fonction du pourcentage
								AddHandler http.OnPercentDone, AddressOf PercentDone

								'Chargement du fichier via HTTP
								success = http.Download(strFile, monFichierACreer)

								If Not success And m_ActionEnCours <> tActionEnCours.Annulation Then
									If File.Exists(monFichierACreer) Then
										File.Delete(monFichierACreer)
									End If
									Dim MonErreur As New Exception(http.LastErrorText)
									RaiseEvent ProgressionTelechargement(tModeMaJ.Erreur, -1, -1, MonErreur, m_str_NomFichierMaJ, -1, -1)
									Exit Sub
								End If

							Else
								If File.Exists(monFichierACreer) Then
									File.Delete(monFichierACreer)
								End If
								Dim MonErreur As New Exception(http.LastErrorText)
								RaiseEvent ProgressionTelechargement(tModeMaJ.Abandon, -1, -1, MonErreur, "", m_lngTailleFichier, -1)
								Exit Sub
							End If

							If m_ActionEnCours = tActionEnCours.Annulation And BlnCasLocal = False Then
								If File.Exists(monFichierACreer) Then
									File.Delete(monFichierACreer)
								End If
								RaiseEvent ProgressionTelechargement(tModeMaJ.Abandon, -1, -1, Nothing, "", -1, -1)
							Else
								Try
									If g_UTILISER_UPDATE_LOCAL = True Then
										If g_DOSSIER_LOCAL_MAJ.Trim <> "" Then
											If IO.Directory.Exists(g_DOSSIER_LOCAL_MAJ) Then
												If IO.File.Exists(monFichierACreer) Then
													RaiseEvent ProgressionTelechargement(tModeMaJ.CopieMaj, -1, -1, Nothing, m_str_NomFichierMaJ, -1, -1)
													File.Copy(monFichierACreer, System.IO.Path.Combine(g_DOSSIER_LOCAL_MAJ, System.IO.Path.GetFileName(monFichierACreer)), True)
												End If
											End If
										End If
									End If
								Catch ex As Exception

								End Try

								'Téléchargement terminé avec succès --> passage à la phase suivante
								RaiseEvent ProgressionTelechargement(tModeMaJ.Fin, -1, -1, Nothing, m_str_NomFichierMaJ, -1, -1)

								'--- Si c'est une MAJ AideMultidoc on lance l'installation directement
								If m_TypeLogiciel = tLogiciel.AideMultidoc And success = True Then

									Installer(False, False, True, True)

									If m_TypeLogiciel = tLogiciel.AideMultidoc And success = True Then
										Try
											Dim MonFileVersion As New System.IO.FileInfo(System.IO.Path.Combine(g_DossierInstallation, "VersionAide.config"))
											If MonFileVersion.Exists Then
												MonFileVersion.Delete()
											End If
											Dim SwTemp As New System.IO.StreamWriter(MonFileVersion.FullName)
											SwTemp.Write(m_str_NumeroVersionMaJ)
											SwTemp.Close()
										Catch ex3 As Exception

										End Try
									End If


									If m_ModeMultiple = False Then
										RaiseEvent FermerApplication()
									End If
								Else

									'--- Si mode groupé licences multi-sites et déploiement invisible
									If (m_ModeMultiple = True And m_TypeLogiciel = tLogiciel.MultiDoc Or m_TypeLogiciel = tLogiciel.BatiC) Then
									Else

										If success = True Then
											'Création du programme d'installation automatique
											Installer(False, BlnCasLocal)
										End If

									End If
								End If

							End If

							Exit Try
						End Using
						'Chilkat http dispose

					End If

					If BlnCasLocal = True Then
						RaiseEvent ProgressionTelechargement(tModeMaJ.Fin, 100, -1, Nothing, m_str_NomFichierMaJ, -1, -1)
						RaiseEvent ProgressionInstallation(tModeMaJ.Initialisation)
					End If


					'--- Si mode groupé licences multi-sites et déploiement invisible
					If (m_ModeMultiple = True And m_TypeLogiciel = tLogiciel.MultiDoc Or m_TypeLogiciel = tLogiciel.BatiC) Then
					Else
						Installer(True, BlnCasLocal)
					End If
				End If

			Catch ex As Exception
				RaiseEvent ProgressionTelechargement(tModeMaJ.Erreur, -1, -1, ex, m_str_NomFichierMaJ, -1, -1)
			Finally
				m_ActionEnCours = tActionEnCours.Rien

				If m_bln_FermerApplication Then
					RaiseEvent FermerApplication()
				End If
			End Try

		End Sub
		''' <summary>
		''' Constructeur d'AutoUpdate
		''' </summary>
		''' <param name="TypeLogiciel">Type de logiciel à mettre à jour</param>
		Public Sub New(TypeLogiciel As tLogiciel, indexrowGrid As Integer, ModeMultiple As Boolean, NumVersionActuelle As String, Myrow As DataRow)


			Try
				'Init Numéro de version actuel du logiciel installé
				m_str_NumeroVersionEnCours = NumVersionActuelle

				m_str_AdresseFTP = My.Settings.SiteUpdates & "/2015/downloads"

				Select Case TypeLogiciel
					Case tLogiciel.BatiC
						m_str_FichierConfigFTP = m_str_Fichier_Config_Batic
					Case tLogiciel.MultiDoc
						If Environment.Is64BitProcess = True Then
							m_str_FichierConfigFTP = m_str_Fichier_Config_MultiDoc_64
						Else
							m_str_FichierConfigFTP = m_str_Fichier_Config_MultiDoc_32
						End If
					Case tLogiciel.AideMultidoc
						m_str_FichierConfigFTP = m_str_Fichier_Config_AideMultiDoc
					Case tLogiciel.Maintenance, tLogiciel.ValneNia
						If Environment.Is64BitProcess = True Then
							m_str_FichierConfigFTP = m_str_Fichier_Config_ValneNia_64
						Else
							m_str_FichierConfigFTP = m_str_Fichier_Config_ValneNia_32
						End If
				End Select

				Dim Dossierftp As String = "/"
				If TypeLogiciel = tLogiciel.BatiC Then
					Dossierftp += "BATIC/"
				End If

				m_str_DossierFTP = Dossierftp
				m_indexrowGrid = indexrowGrid
				m_ModeMultiple = ModeMultiple

				m_TypeLogiciel = TypeLogiciel

				'Init Numéro de version du logiciel dispo sur le serveur
				m_str_NumeroVersionMaJ = CStr(Myrow("Version"))
				m_str_DateMaJ = Myrow("Date").ToString

				If Myrow("VersionBase") Is DBNull.Value Then
					m_str_Version_Base_ValneNia = ""
				Else
					m_str_Version_Base_ValneNia = CStr(Myrow("VersionBase"))
				End If
				'Init Nom du fichier à télécharger
				m_str_NomFichierMaJ = CStr(Myrow("Fichier_Update"))

				m_lngTailleFichier = CLng(Myrow("TailleLong"))


			Catch ex As Exception
				MessageErreur(ex.Message, "AutoUpdate", "New", MessageBoxIcon.Hand)
			End Try

		End Sub
		''' <summary>
		''' Vérifie que la connexion internet est opérationnelle
		''' </summary>
		Friend Function Connecte() As Boolean

			Try
				'Action en cours
				m_ActionEnCours = tActionEnCours.Connection
				'Si la connexion à internet est opérationnelle
				Return True

			Catch ex As Exception
				RaiseEvent ConnexionImpossible()
				Return False
			Finally
				m_ActionEnCours = tActionEnCours.Rien

			End Try

		End Function


		''' <summary>
		''' Interrompt le téléchargement en cours
		''' </summary>
		Public Function Abandonner(ByVal FermerApplication As Boolean) As Boolean

			Try
				'---Indique si l'app doit être fermée après l'annulation
				m_bln_FermerApplication = FermerApplication
				Dim Abandon As Boolean = False

				If m_ActionEnCours <> tActionEnCours.Rien Then
					If m_ActionEnCours <> tActionEnCours.Annulation Then

						'--- On vérifie qu'il a bien confirmé son annulation
						Dim dlgres As DialogResult = XtraMessageBox.Show("Êtes-vous sûr de vouloir interrompre la mise à jour ?", "Mise à jour PRIVILIX-BAT", MessageBoxButtons.YesNo, _
							MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
						If dlgres = System.Windows.Forms.DialogResult.Yes Then
							Abandon = True
						End If
					End If

				End If

				m_bln_Annuler = Abandon

				Return Abandon

			Catch Ex As System.Exception
				MessageErreur(Ex.Message, "AutoUpdate", "Abandonner", MessageBoxIcon.Hand)
				Return False
			End Try

		End Function
		''' <summary>
		''' Lancement de l'install du logiciel téléchargé
		''' <para>DejaTelecharge --> Petite image ou l'install
		''' </para>
		'''</summary>
		Public Sub Installer(ByVal DejaTelecharge As Boolean, ByVal blnFichierlocal As Boolean, Optional ByVal PasserFenetreInstallation As Boolean = False, Optional ByVal blncasaideM As Boolean = False)

			Try
				'Passage en mode installation
				m_ActionEnCours = tActionEnCours.Installation

				'init de la barre de progression de la fenêtre
				RaiseEvent ProgressionInstallation(tModeMaJ.Initialisation)

				'Changement de l'état de l'installation dans le grid
				If Not m_TypeLogiciel = tLogiciel.BatiC Then
					RaiseEvent RefreshGridView(m_indexrowGrid, 2)
				End If


				'Lancement ou non de l'interface d'installation
				Dim res As DialogResult = DialogResult.OK
				If PasserFenetreInstallation = False Then
					res = m_FenetreInstallation.ShowDialog()
				End If

				'---Si c'est une maj aide MultiDoc: décompression
				If blncasaideM = True Then

					DecompresseZip(System.IO.Path.Combine(m_str_DossierInstallation, m_str_NomFichierMaJ), m_str_DossierInstallation, "")
					RaiseEvent ProgressionInstallation(tModeMaJ.Fin)

				Else

					If res = DialogResult.OK Then
						Dim strSys As String

						RaiseEvent ProgressionInstallation(tModeMaJ.Avancement)


						strSys = System.IO.Path.Combine(m_str_DossierInstallation, m_str_NomFichierMaJ)

						If blnFichierlocal = True Then
							strSys = m_str_NomFichierMaJ
						End If

						If File.Exists(strSys) = True Then
							'Lancement de l'installation 
							Process.Start(strSys)
							'Fermeture de l'application à mettre à jour et du progid
							RaiseEvent FermerApplication()
						Else
							MessageErreur("Fichier d'installation introuvable." & vbCrLf & strSys, "AutoUpdate", "Installer", MessageBoxIcon.Hand)
						End If


						RaiseEvent ProgressionInstallation(tModeMaJ.Fin)
					Else
						RaiseEvent ProgressionInstallation(tModeMaJ.Abandon)
					End If
				End If


			Catch Ex As System.Exception
				MessageErreur(Ex.Message, "AutoUpdate", "Installer", MessageBoxIcon.Hand)
			Finally
				m_ActionEnCours = tActionEnCours.Rien

			End Try

		End Sub
		''' <summary>
		''' Accesseur pour savoir si un thread en cours
		''' </summary>
		Friend ReadOnly Property isRunning As Boolean
			Get
				Return m_ActionEnCours <> tActionEnCours.Rien
			End Get
		End Property
		''' <summary>
		''' Accesseur pour savoir si un installation est en cours et permettre de savoir si on peut quitter
		''' </summary>
		Public ReadOnly Property Installation As Boolean
			Get
				Return (m_ActionEnCours = tActionEnCours.Installation)
			End Get
		End Property
		''' <summary>
		''' Accesseur pour gérer le contrôle de la barre de progression
		''' </summary>
		Public Property FenetreInstallation As frm_Installation
			Get
				Return m_FenetreInstallation
			End Get
			Set(value As frm_Installation)
				m_FenetreInstallation = value
			End Set
		End Property

		''' <summary>
		''' Accesseur pour gérer l mise en pause
		''' </summary>
		Public ReadOnly Property estEnPause As Boolean
			Get
				Return m_Pause
			End Get
		End Property
		''' <summary>
		''' Pause des téléchargements
		''' </summary>
		Public Sub MettreEnPause(blnEnPause As Boolean)
			Try
				m_Pause = blnEnPause

			Catch ex As Exception
				MessageErreur(ex.Message, "AutoUpdate", "MettreEnPause", MessageBoxIcon.Hand)

			End Try
		End Sub

		''' <summary>
		''' Fonction qui renvoi si une nouvelle version Majeure de sortie est dispo 
		''' </summary>
		Private Function NouvelleVersionDisponible(ByVal strNumeroVersion_NEW As String, ByVal strNumeroVersion_OLD As String) As Boolean

			Try
				Dim Version_Serveur As New Version(strNumeroVersion_NEW)
				Dim Version_InstalleLocalement As New Version(strNumeroVersion_OLD)

				If (Version_Serveur.CompareTo(Version_InstalleLocalement) = 1) Then
					Return True
				Else
					Return False
				End If

			Catch ex As Exception
				Return False
			End Try
		End Function
		''' <summary>
		''' Cette fonction va permettre de créer un script vbs qui va relancer l'installateur PRIVILIX-BAT
		''' afin de lancer le programme d'installation après la fermeture de PRIVILIX_BAT
		''' </summary>
		Private Sub Create_And_Run_VBS(ByVal str_Fichier_Instal As String)
			Try

				Dim str_Fichier_VBS As String
				Dim MyFileStream As MonFileStream

				str_Fichier_VBS = System.IO.Path.GetTempFileName()

				'verif que le fichier temp existe bien , si pas on redéfinit le nom et le chemin
				If Not System.IO.File.Exists(str_Fichier_VBS) Then
					str_Fichier_VBS = System.IO.Path.Combine(Application.StartupPath, "Script.vbs")
				End If

				MyFileStream = New MonFileStream(str_Fichier_VBS, FileMode.Create, FileAccess.ReadWrite)

				'Création du script

				MyFileStream.Write("Const strComputer = ""."" " & vbCrLf)
				MyFileStream.Write("Dim objWMIService, colProcessList" & vbCrLf)
				MyFileStream.Write("Set objWMIService = GetObject(""winmgmts:"" & ""{impersonationLevel=impersonate}!\\"" & strComputer & ""\root\cimv2"")" & vbCrLf)
				MyFileStream.Write("Set colProcessList = objWMIService.ExecQuery(""SELECT * FROM Win32_Process WHERE Name = 'BraveVia.exe'"")" & vbCrLf)
				MyFileStream.Write("For Each objProcess In colProcessList" & vbCrLf)
				MyFileStream.Write(" objProcess.Terminate()" & vbCrLf)
				MyFileStream.Write("Next" & vbCrLf)

				MyFileStream.Write("dim WshShell" & vbCrLf)
				MyFileStream.Write("Set WshShell = CreateObject(""WScript.Shell"")" & vbCrLf)
				MyFileStream.Write("dim str_path" & vbCrLf)
				MyFileStream.Write("str_path = """"""" & str_Fichier_Instal & """""""" & vbCrLf)
				MyFileStream.Write("WshShell.Run str_path, 1, True" & vbCrLf)
				MyFileStream.Write("Dim ret" & vbCrLf)
				MyFileStream.Write("ret = 0" & vbCrLf)
				If g_TypeLogiciel = Declaration.tLogiciel.Maintenance Or g_TypeLogiciel = Declaration.tLogiciel.ValneNia Then
					If NouvelleVersionDisponible(m_str_Version_Base_ValneNia, g_NumeroVersion_Base) Then

					End If
				End If

				MyFileStream.Flush()
				MyFileStream.Close()

				'on change l'extension du fichier pour "VBS"
				Dim str_Fichier_VBS_nouveau As String = System.IO.Path.ChangeExtension(str_Fichier_VBS, "vbs")

				If IO.File.Exists(str_Fichier_VBS_nouveau) = True Then
					IO.File.Delete(str_Fichier_VBS_nouveau)
				End If

				'on renome le fichier avec la nouvelle extention sans écraser le premier fichier
				System.IO.File.Move(str_Fichier_VBS, str_Fichier_VBS_nouveau)

				'on lance le fichier pour executer le script
				Dim Proc As Process = System.Diagnostics.Process.Start(str_Fichier_VBS_nouveau)
				Proc.EnableRaisingEvents = True
			Catch ex As Exception

			End Try

		End Sub
		Private Class MonFileStream
			Inherits FileStream

			Dim m_str_Path As String

			Public Property Path As String
				Get
					Return m_str_Path
				End Get
				Set(value As String)
					m_str_Path = value
				End Set
			End Property
			Public Overloads Sub Write(ByVal str_Texte As String)
				Dim Buffer() As Byte = System.Text.Encoding.Default.GetBytes(str_Texte)
				MyBase.Write(Buffer, 0, Buffer.Length)
			End Sub

			Public Overloads Sub Dispose()

			End Sub
			'réécriture du constructeur...
			Public Sub New(ByVal path As String, ByVal Mode As FileMode, ByVal access As System.IO.FileAccess)
				MyBase.New(path, Mode, access)
				m_str_Path = path
			End Sub
		End Class
		''' <summary>
		''' Gestion de la progression du téléchargement
		''' </summary>
		Public Event ProgressionTelechargement(ByVal monMode As tModeMaJ, ByVal Avancement As Integer, Taille As Long, ByVal Erreur As Exception, ByVal NomFichier As String, ByVal lngTailleFichier As Long, ByVal BytesDwnl As Long)

		''' <summary>
		''' Refresh du grid de MèreInstallatTeurs
		''' </summary>
		Public Event RefreshGridView(ByVal Indexrow As Integer, ByVal value As Integer)

		''' <summary>
		''' Gestion de la progression de l'installation
		''' </summary>
		Public Event ProgressionInstallation(ByVal monMode As tModeMaJ)

		''' <summary>
		''' Fermer l'application à mettre à jour ou le progId
		''' </summary>
		Public Event FermerApplication()

		''' <summary>
		''' Si la page internet n'est pas joignable on informe
		''' </summary>
		Public Event ConnexionImpossible()
		Public Event LancerMaintenance()

	End Class

End Namespace
