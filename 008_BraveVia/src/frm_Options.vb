''' <summary>
''' Shows the internet connection settings (login, password, proxy use, host, port and proxy
''' credentials) and saves them. On load it refreshes the shared g_ globals from the registry and
''' copies them into the fields. On validation it copies the fields back into the same globals,
''' writes each one to the registry and closes with OK. Cancelling closes with Abort and writes
''' nothing.
''' </summary>
Public Class frm_Options

	Private Sub Chargement(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

		Try
			' The registry read runs first so the fields show the stored values rather than
			' whatever the globals last held.
			Call Fonctions.Lire_REG_Connexion()

			txt_login.Text = g_Login
			txt_password.Text = g_MotDePasse
			CheckEditProxy.Checked = g_UseProxy
			txt_proxyname.Text = g_ProxyName
			txt_proxyport.Text = g_ProxyPort
			txt_proxyusername.Text = g_ProxyUserName
			txt_proxypassword.Text = g_ProxyPassword

		Catch ex As Exception
			Call Fonctions.MessageErreur(ex.Message, "Fenêtre Option", "Chargement", MessageBoxIcon.Error)
		End Try

	End Sub

	Private Sub Valider(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Valider.Click

		Try
			' The globals change before any registry write, so if a write throws, the program
			' keeps the new values while the dialog stays open.
			g_Login = txt_login.Text
			g_MotDePasse = txt_password.Text
			g_UseProxy = CheckEditProxy.Checked
			g_ProxyName = txt_proxyname.Text
			g_ProxyPort = txt_proxyport.Text
			g_ProxyUserName = txt_proxyusername.Text
			g_ProxyPassword = txt_proxypassword.Text

			' Every setting goes under the same key as its own named value.
			g_o_Registre_Updater.Ecrire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "Login", g_Login, Nothing)
			g_o_Registre_Updater.Ecrire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "MotDePasse", g_MotDePasse, Nothing)
			g_o_Registre_Updater.Ecrire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "UseProxy", g_UseProxy, Nothing)
			g_o_Registre_Updater.Ecrire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "ProxyName", g_ProxyName, Nothing)
			g_o_Registre_Updater.Ecrire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "ProxyPort", g_ProxyPort, Nothing)
			g_o_Registre_Updater.Ecrire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "ProxyUserName", g_ProxyUserName, Nothing)
			g_o_Registre_Updater.Ecrire("SOFTWARE\TALSAVAN\Updater\\ConnexionInternet", "ProxyPassword", g_ProxyPassword, Nothing)

			' The OK result lets the caller tell a save apart from the Abort result that Annuler
			' sets.
			Me.DialogResult = Windows.Forms.DialogResult.OK
			Me.Close()

		Catch ex As Exception
			Call Fonctions.MessageErreur(ex.Message, "Fenêtre Option", "Valider", MessageBoxIcon.Error)
		End Try

	End Sub

	Private Sub Annuler(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Annuler.Click
		Try
			' The globals and registry are left untouched, so edits made in the fields are
			' discarded.
			Me.DialogResult = Windows.Forms.DialogResult.Abort
			Me.Close()
		Catch ex As Exception
			Call Fonctions.MessageErreur(ex.Message, "Fenêtre Option", "Annuler", MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub Modifier_Informations(sender As Object, e As EventArgs) Handles txt_login.TextChanged, txt_password.TextChanged
		Try
			' Only login and password edits reach this handler; changing proxy fields alone does
			' not enable the button.
			btn_Valider.Enabled = True
		Catch ex As Exception
			Call Fonctions.MessageErreur(ex.Message, "Fenêtre Option", "Modifier_Informations", MessageBoxIcon.Error)
		End Try
	End Sub

End Class
