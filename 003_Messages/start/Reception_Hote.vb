''' <summary>
''' The host's receive (the ERP's "Envoyer/Recevoir" button and its status bar): a menu entry (F9)
''' that receives the user's account (POP3, IMAP or Exchange) and its internal messages, the
''' automatic receive every Temps_Synchro_Message minutes when the user turned it on
''' (Activer_Synchro_Message), and the progress and errors of both in a status bar.
''' </summary>
Partial Class frm_Demarrage

    Private ReadOnly m_Etat_Reception As New ToolStripStatusLabel With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}

    Private Sub Reception_Hote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Barre As MenuStrip = If(MainMenuStrip, Controls.OfType(Of MenuStrip).FirstOrDefault)
        If Barre Is Nothing Then
            Barre = New MenuStrip With {.Dock = DockStyle.Top}
            Controls.Add(Barre)
            MainMenuStrip = Barre
        End If
        Barre.Items.Add(New ToolStripMenuItem("Envoyer/Recevoir", Nothing, Sub() m_Liste.Actualiser()) With {.ShortcutKeys = Keys.F9})
        Dim Statut As New StatusStrip
        Statut.Items.Add(m_Etat_Reception)
        Controls.Add(Statut)
        AddHandler m_Liste.RafraichirAvancementMessage, AddressOf Reception_Etat
        Joindre_Reception(m_Arbre, m_Liste)
    End Sub

    ''' <summary>
    ''' The host's joins of the receive: the automatic receive starts once the tree has focused a folder (the receive
    ''' reads into the folder shown); SynchroniserDossiers ends a receive: an Exchange one (which stores nothing new itself)
    ''' loads the folder shown again from the server.
    ''' </summary>
    Public Shared Sub Joindre_Reception(_Arbre As Messages.Arbre_Dossier, _Liste As Messages.Liste_Message.Liste_Message)
        Dim Depart As DevExpress.XtraTreeList.NodeEventHandler = Nothing
        Depart = Sub(s, e)
                     If e.Node Is Nothing Then Exit Sub
                     RemoveHandler _Arbre.Arbre.AfterFocusNode, Depart
                     _Liste.Demarrer_ActualiserMessage()
                 End Sub
        AddHandler _Arbre.Arbre.AfterFocusNode, Depart
        ' The list's window closed (the list disposed), its automatic receive ends: its thread would hold the list to the end.
        AddHandler _Liste.Disposed, Sub() _Liste.Arreter_ActualiserMessage()
        AddHandler _Liste.SynchroniserDossiers, Sub()
                                                    If _Liste.Messages.Connexion_Valnenia.Utilisateur.TypeMail = Messages.cls_Utilisateur.TtypeMail.Exchange Then _Liste.BeginInvoke(Sub() _Liste.SelectionnerMails(_Arbre.Arbre.FocusedNode))
                                                End Sub
    End Sub

    Private Sub Reception_Etat(_Texte As String, _Valeur As Integer, _Mode As Messages.Defaut.tModeRafraichirEtatMessage, _Contenu As String)
        If InvokeRequired Then
            BeginInvoke(Sub() Reception_Etat(_Texte, _Valeur, _Mode, _Contenu))
            Exit Sub
        End If
        m_Etat_Reception.Text = If(_Mode = Messages.Defaut.tModeRafraichirEtatMessage.Erreur, _Texte & " " & _Contenu, _Texte)
    End Sub
End Class
