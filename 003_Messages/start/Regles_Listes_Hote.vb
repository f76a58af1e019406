''' <summary>
''' The host's commands for the rules, the junk senders, the distribution lists and the journal (the ERP
''' starts them from its ribbon): an "Outils" menu on the form's menu bar.
''' </summary>
Partial Class frm_Demarrage

    Private Sub Regles_Listes_Hote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Barre As MenuStrip = If(MainMenuStrip, Controls.OfType(Of MenuStrip).FirstOrDefault)
        If Barre Is Nothing Then
            Barre = New MenuStrip With {.Dock = DockStyle.Top}
            Controls.Add(Barre)
            MainMenuStrip = Barre
        End If
        Dim Menu As New ToolStripMenuItem("Outils")
        Menu.DropDownItems.Add("Règles...", Nothing, Sub() m_Liste.GererRegles())
        Menu.DropDownItems.Add("Bloquer l'expéditeur", Nothing, Sub() m_Liste.BloquerExpediteur())
        Menu.DropDownItems.Add("Approuver l'expéditeur", Nothing, Sub() m_Liste.ApprouverExpediteur())
        Menu.DropDownItems.Add("Marquer comme légitime", Nothing, Sub() m_Liste.MarquerCommeLegitime())
        Menu.DropDownItems.Add("Listes de distribution...", Nothing, Sub() m_Liste.GererListes())
        Menu.DropDownItems.Add("Envoyer vers le journal...", Nothing, Sub() m_Liste.Creer_Evenement_Journal())
        Barre.Items.Add(Menu)
    End Sub

End Class
