''' <summary>
''' The host's commands for the message windows (the ERP starts them from its ribbon and its file
''' association): a "Message" menu (new, open, reply, reply to all, forward, print, export .mailx,
''' open a .mailx file, headers and signatures) and a .mailx file named on the command line.
''' </summary>
Partial Class frm_Demarrage

    Private Sub Message_Hote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Barre As MenuStrip = If(MainMenuStrip, Controls.OfType(Of MenuStrip).FirstOrDefault)
        If Barre Is Nothing Then
            Barre = New MenuStrip With {.Dock = DockStyle.Top}
            Controls.Add(Barre)
            MainMenuStrip = Barre
        End If
        Dim Menu As New ToolStripMenuItem("Message")
        Menu.DropDownItems.Add("Nouveau", Nothing, Sub() m_Liste.Nouveau())
        Menu.DropDownItems.Add("Ouvrir", Nothing, Sub() m_Liste.Ouvrir())
        Menu.DropDownItems.Add("Répondre", Nothing, Sub() m_Liste.Repondre())
        Menu.DropDownItems.Add("Répondre à tous", Nothing, Sub() m_Liste.Repondre(True))
        Menu.DropDownItems.Add("Transférer", Nothing, Sub() m_Liste.Transferer())
        Menu.DropDownItems.Add("Imprimer", Nothing, Sub() m_Liste.Imprimer())
        Menu.DropDownItems.Add("Exporter (.mailx)...", Nothing, Sub() m_Liste.Exporter(""))
        Menu.DropDownItems.Add("Ouvrir un fichier .mailx...", Nothing, AddressOf OuvrirFichierMailx)
        Menu.DropDownItems.Add("Entêtes et signatures...", Nothing, Sub() Call New Messages.frm_Signatures(m_Messages.Connexion_Valnenia).Show(Me))
        Barre.Items.Add(Menu)
        ' A .mailx file given on the command line opens in its window, as the file association does.
        For Each Argument As String In Environment.GetCommandLineArgs.Skip(1)
            If Argument.EndsWith(".mailx", StringComparison.OrdinalIgnoreCase) Then m_Liste.OuvrirMailDepuisFichier(Argument)
        Next
    End Sub

    Private Sub OuvrirFichierMailx()
        Using Dialogue As New OpenFileDialog With {.Filter = "Format Mail Valnenia (*.mailx)|*.mailx", .Title = "Ouvrir un message"}
            If Dialogue.ShowDialog(Me) = DialogResult.OK Then m_Liste.OuvrirMailDepuisFichier(Dialogue.FileName)
        End Using
    End Sub

End Class
