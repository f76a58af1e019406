Imports DevExpress.XtraTreeList.Nodes

''' <summary>
''' The unread counts of the folders once the tree is built: GenererDossierMails reports its end
''' (RafraichirAvancementMessage, mode Fin) and every folder of the messages base (a POP folder, whose
''' tag is its IdClassement) is counted again, so that its name shows "(n)" from the start.
''' </summary>
Partial Public Class Arbre_Dossier

    Private Sub CompterNonLus_FinGeneration(_Texte As String, _Valeur As Integer, _Mode As Defaut.tModeRafraichirEtatMessage, _Contenu As String) Handles Me.RafraichirAvancementMessage
        If _Mode <> Defaut.tModeRafraichirEtatMessage.Fin OrElse m_Messages Is Nothing OrElse g_Liste_Message Is Nothing Then Exit Sub
        If m_Messages.Connexion_Valnenia.Utilisateur Is Nothing OrElse m_Messages.Connexion_Valnenia.Utilisateur.TypeMail <> cls_Utilisateur.TtypeMail.Pop Then Exit Sub
        If monTree_DossierBAL.InvokeRequired Then
            monTree_DossierBAL.BeginInvoke(New MethodInvoker(AddressOf CompterNonLus))
        Else
            CompterNonLus()
        End If
    End Sub

    ''' <summary>Counts the unread messages of every folder of the tree.</summary>
    Public Sub CompterNonLus()
        Dim Dossiers As New List(Of TreeListNode)
        Dim Parcourir As Action(Of TreeListNodes) = Sub(Noeuds)
                                                        For Each Noeud As TreeListNode In Noeuds
                                                            Dossiers.Add(Noeud)
                                                            Parcourir(Noeud.Nodes)
                                                        Next
                                                    End Sub
        Parcourir(monTree_DossierBAL.Nodes)
        For Each Noeud In Dossiers
            If Noeud.Tag IsNot Nothing AndAlso IsNumeric(Noeud.Tag) Then RafraichirDossier(Noeud)
        Next
        monTree_DossierBAL.Invalidate()
    End Sub

End Class
