Namespace FonctionsLDAP
    ''' <summary>
    ''' Finds and creates user accounts in the domain's directory, reached by LDAP at the path that
    ''' the setting LDAP_Chemin names (directory server and base of the domain).
    ''' </summary>
    Public Class TrouveUsersDomaine
        Public Enum ReponseCreateUser
            UtilisateurCree
            UtilisateurExistant
            Erreur
        End Enum

        ''' <summary>Message of the last error, set when AjouterUser answers Erreur.</summary>
        Public m_str_MessageErreur As String = ""

        ''' <summary>
        ''' Creates the account under the organisational unit ou (the base of the domain when ou is
        ''' empty), unless an account with this login already exists somewhere in the domain.
        ''' </summary>
        Public Function AjouterUser(ByVal user As String, ByVal description As String, ByVal password As String, ByVal ou As String) As ReponseCreateUser
            Try
                Using domaine As New DirectoryEntry(My.Settings.LDAP_Chemin)
                    Using recherche As New DirectorySearcher(domaine, "(uid=" & user & ")")
                        If recherche.FindOne() IsNot Nothing Then Return ReponseCreateUser.UtilisateurExistant
                    End Using
                    Dim parent As DirectoryEntry = If(ou = "", domaine, domaine.Children.Find("OU=" & ou))
                    Using compte As DirectoryEntry = parent.Children.Add("CN=" & user, "inetOrgPerson")
                        ' Mono's Children.Add does not send the class it is given, so it is set here too.
                        compte.Properties("objectClass").Value = "inetOrgPerson"
                        compte.Properties("uid").Value = user
                        compte.Properties("sn").Value = user
                        compte.Properties("description").Value = description
                        compte.Properties("userPassword").Value = password
                        compte.CommitChanges()
                    End Using
                End Using
                Return ReponseCreateUser.UtilisateurCree
            Catch ex As Exception
                m_str_MessageErreur = ex.Message
                Return ReponseCreateUser.Erreur
            End Try
        End Function
    End Class
End Namespace
