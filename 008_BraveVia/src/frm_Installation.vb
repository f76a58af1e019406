Imports System.Threading

Public Class frm_Installation
    Const MSG_TITLE As String = "Fenêtre installation"

#Region "Attributes"
    'Déclaration des attributs
    Private m_NomProcessusToSearch As String
    Private m_Rafraichissement As RafraichirFenetre
    Private m_ThreadAttendreFermetureMultidoc As Thread
    Private m_ThreadAttendreFermetureCourrier As Thread
    Private m_dic_Appli_Ouverte As Dictionary(Of String, Icon)
    ''' <summary>
    ''' Chargement reads only the Count. A Nothing list throws there and is reported through
    ''' MessageErreur.
    ''' </summary>
    Private m_lst_MAJ_Dispo As List(Of Declaration.tResultatUpdate)

    'Public
    Public m_Besoin_Fermeture_Appli As Boolean = True
#End Region

#Region "Constructeurs/Destructeurs"
    'Ce constructeur alloue  l'objet, c'est dans lui qu'il faut charger les données dans les attributs de la classe
    Friend Sub New(lst_MAJ_Dispo As List(Of Declaration.tResultatUpdate))
        InitializeComponent()

        m_lst_MAJ_Dispo = lst_MAJ_Dispo
        ' With BorderStyle NoBorder, this makes the list blend into the form.
        ilbc_ListeLogiciel.BackColor = BackColor
    End Sub
#End Region

#Region "Evènements Form"
    Private Sub Chargement(sender As Object, e As EventArgs) Handles Me.Load
        Try
            'Nouvelle installation = "L'instalation de la mise à jour est prète"
            'Mise à jour de sécurité = "L'installation des mises à jour sont prètes"
            If m_lst_MAJ_Dispo.Count = 1 Then
                ' The designer text holds a {0} placeholder that is filled with the application
                ' name.
                lbl_TitreFenetre.Text = String.Format(lbl_TitreFenetre.Text, g_str_Name_Appli)
            Else
                lbl_TitreFenetre.Text = "L'installation des mises à jour sont prêtes"
            End If

            'Si on a pas besoin de fermer un logiciel on peut 'installer directement
            If m_Besoin_Fermeture_Appli Then
                ' The worker thread needs this delegate to marshal calls through Invoke.
                m_Rafraichissement = AddressOf UpdateInterface

                'On lance le thread qui va vérifier que l'on peut installer (que la Multidoc est bien fermée)
                m_ThreadAttendreFermetureMultidoc = New Thread(AddressOf VerifierOuvertureLogiciel)
                m_ThreadAttendreFermetureMultidoc.Start()
            Else
                ' This is called directly on the UI thread. m_dic_Appli_Ouverte is still Nothing
                ' here, and PeutInstaller = True leads to the Else branch.
                UpdateInterface(True)
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Chargement", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Private Fonctions"
    Private Sub VerifierOuvertureLogiciel()
        Try
            Dim lst_Processus_Multidoc As List(Of Process())
            Dim str_name As String

            lst_Processus_Multidoc = Nothing
            str_name = ""

            'Vérifications multidoc => fermer Multidoc, Gestionnaire de courrier et Lecteur de licence
            Select Case g_TypeLogiciel
                ' If g_TypeLogiciel matches no case, lst_Processus_Multidoc stays Nothing and the
                ' For Each below throws straight into the Catch.
                Case Declaration.tLogiciel.MultiDoc, Declaration.tLogiciel.BatiC, Declaration.tLogiciel.AideMultidoc
                    lst_Processus_Multidoc = New List(Of Process())({(Process.GetProcessesByName("MultiDoc")), (Process.GetProcessesByName("Courrier")), (Process.GetProcessesByName("Licence")), (Process.GetProcessesByName("Digital")), (Process.GetProcessesByName("PrivilixPlanning"))})
                    str_name = "MultiDoc"
                Case Declaration.tLogiciel.ValneNia, Declaration.tLogiciel.Maintenance
                    lst_Processus_Multidoc = New List(Of Process())({(Process.GetProcessesByName("Valnenia")), (Process.GetProcessesByName("Courrier")), (Process.GetProcessesByName("CRC")), (Process.GetProcessesByName("Licence")), (Process.GetProcessesByName("Maintenance_Valnenia"))})
                    str_name = "ValneNia"
            End Select

            ' The loop has no exit condition. The thread ends only when a button handler calls
            ' Abort or an exception reaches the Catch below, for example when Invoke fails after
            ' the form is closed.
            Do
                'La liste des processus qui bloque l'installation
                m_dic_Appli_Ouverte = New Dictionary(Of String, Icon)

                For Each pro_processus_name As Process() In lst_Processus_Multidoc
                    If pro_processus_name.Length > 0 Then
                        ' Only one entry is kept per process name, however many instances are
                        ' running. Its icon comes from the matching instance.
                        Dim bln_Trouve As Boolean = False
                        Dim str_NomProcessus As String = ""
                        Dim ico_Appli As Icon = Nothing

                        For Each MyProcess As Process In pro_processus_name
                            ' Reading MainModule can throw, for example on access denied, and such
                            ' a process is skipped.
                            Try
                                str_NomProcessus = MyProcess.ProcessName
                                ico_Appli = System.Drawing.Icon.ExtractAssociatedIcon(MyProcess.MainModule.FileName)
                                ' A process only blocks installation if its executable path
                                ' contains str_name, so a "Licence" process blocks only when its
                                ' path contains "MultiDoc" or "ValneNia".
                                If MyProcess.MainModule.FileName.Contains(str_name) Then
                                    bln_Trouve = True
                                    Exit For
                                End If
                            Catch ex As Exception
                            End Try
                        Next

                        If bln_Trouve Then
                            m_dic_Appli_Ouverte.Add(str_NomProcessus, ico_Appli)
                        ElseIf m_dic_Appli_Ouverte.ContainsKey(str_NomProcessus) Then
                            m_dic_Appli_Ouverte.Remove(str_NomProcessus)
                        End If
                    End If
                Next

                'Attendre la fermeture ou installer si besoin
                If m_dic_Appli_Ouverte.Count = 0 Then
                    ' Invoke runs UpdateInterface on the UI thread and waits for it. Controls may
                    ' only be touched from that thread.
                    Invoke(m_Rafraichissement, True)
                Else
                    Invoke(m_Rafraichissement, False)
                End If

                'On ne sort pas de la boucle donc on laisse cette ligne
                Select Case g_TypeLogiciel
                    ' Unlike the first pass, the MultiDoc family no longer lists "Courrier" here,
                    ' so after the first check an open "Courrier" stops blocking installation.
                    Case Declaration.tLogiciel.MultiDoc, Declaration.tLogiciel.BatiC, Declaration.tLogiciel.AideMultidoc 'Vérifications multidoc => fermer Multidoc et Lecteur de licence
                        ' The process lists are rebuilt on every pass because GetProcessesByName
                        ' returns a snapshot taken at call time.
                        lst_Processus_Multidoc = New List(Of Process())({(Process.GetProcessesByName("MultiDoc")), (Process.GetProcessesByName("Licence")), (Process.GetProcessesByName("Digital")), (Process.GetProcessesByName("PrivilixPlanning"))})
                        str_name = "MultiDoc"
                    Case Declaration.tLogiciel.ValneNia 'Tout fermer
                        lst_Processus_Multidoc = New List(Of Process())({(Process.GetProcessesByName("Valnenia")), (Process.GetProcessesByName("Courrier")), (Process.GetProcessesByName("CRC")), (Process.GetProcessesByName("Licence")), (Process.GetProcessesByName("Maintenance_Valnenia"))})
                        str_name = "ValneNia"
                    Case Declaration.tLogiciel.Maintenance 'Tout fermer
                        lst_Processus_Multidoc = New List(Of Process())({(Process.GetProcessesByName("Valnenia")), (Process.GetProcessesByName("Courrier")), (Process.GetProcessesByName("CRC")), (Process.GetProcessesByName("Licence")), (Process.GetProcessesByName("Maintenance_Valnenia"))})
                        str_name = "ValneNia"
                End Select
            Loop
        Catch ex As Exception
            If m_ThreadAttendreFermetureMultidoc IsNot Nothing Then
                m_ThreadAttendreFermetureMultidoc.Abort()
            End If
        End Try
    End Sub

    Private Sub UpdateInterface(PeutInstaller As Boolean)
        Try
            ' The OrElse chain is always true, so PeutInstaller alone decides the branch. The
            ' height then grows by 45 per open application from 195: three open gives 195 + 90 =
            ' 285.
            If PeutInstaller = False AndAlso (m_dic_Appli_Ouverte IsNot Nothing OrElse m_dic_Appli_Ouverte IsNot DBNull.Value OrElse m_dic_Appli_Ouverte.Count > 0) Then
                'Si l'installation n'est pas possible et qu'il yait encore une appli d'ouverte
                If btn_Installer.Enabled Then
                    btn_Installer.Enabled = False
                End If
                If lbl_LancerInstallation.Visible Then
                    lbl_LancerInstallation.Visible = False
                End If
                If ilbc_ListeLogiciel.Visible = False Then
                    ilbc_ListeLogiciel.Visible = True
                End If
                If lbl_InformationsProgrammes.Visible = False Then
                    lbl_InformationsProgrammes.Visible = True
                End If

                'On réactualise la form
                Size = New System.Drawing.Size(Width, 195 + 45 * (m_dic_Appli_Ouverte.Count - 1))

                'On alimente le imageListBox avec les appletions ouverte
                'http://www.developpez.net/forums/d1039509/dotnet/visual-basic-net/winforms/resolu-listbox-ecriture-liste-item-image/
                '32 * 32

                ImageListLogiciel.Images.Clear()
                ilbc_ListeLogiciel.Items.Clear()
                For Each kvp_AppliIcone As KeyValuePair(Of String, Icon) In m_dic_Appli_Ouverte
                    ImageListLogiciel.Images.Add(kvp_AppliIcone.Value.ToBitmap())
                    ' Images.Count - 1 is the index of the icon just added, so the images and
                    ' items must be cleared and filled together.
                    ilbc_ListeLogiciel.Items.Add(kvp_AppliIcone.Key, ImageListLogiciel.Images.Count - 1)
                Next

                Image_Logo.Visible = False
            Else
                ilbc_ListeLogiciel.Items.Clear()
                If btn_Installer.Enabled = False Then
                    btn_Installer.Enabled = True
                End If
                If lbl_LancerInstallation.Visible = False Then
                    lbl_LancerInstallation.Visible = True
                End If
                If ilbc_ListeLogiciel.Visible = True Then
                    ilbc_ListeLogiciel.Visible = False
                End If
                If lbl_InformationsProgrammes.Visible = True Then
                    lbl_InformationsProgrammes.Visible = False
                End If

                ' At this fixed height, only the title and the bottom panel are visible.
                Size = New System.Drawing.Size(Width, 118)

                Image_Logo.Visible = True
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "UpdateInterface", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Evènements Controls"
    Private Sub btn_Annuler_Click(sender As Object, e As EventArgs) Handles btn_Annuler.Click
        If m_ThreadAttendreFermetureMultidoc IsNot Nothing Then
            ' The polling loop is stopped before closing so that it does not Invoke on a closed
            ' form.
            m_ThreadAttendreFermetureMultidoc.Abort()
        End If

        'On ferme la fenêtre en lui donnant un résultat = abort (comme ça le programme s'arrete)
        DialogResult = DialogResult.Abort
        Close()
    End Sub

    Private Sub btn_Installer_Click(sender As Object, e As EventArgs) Handles btn_Installer.Click
        If m_ThreadAttendreFermetureMultidoc IsNot Nothing Then
            m_ThreadAttendreFermetureMultidoc.Abort()
        End If

        'On ferme le menu d'installation
        DialogResult = DialogResult.OK
        Close()
    End Sub
#End Region

#Region "Delegates"
    'La déclaration de la procédure qui sera délé
    Private Delegate Sub RafraichirFenetre(PeutInstaller As Boolean)
#End Region
End Class
