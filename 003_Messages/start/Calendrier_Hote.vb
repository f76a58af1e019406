''' <summary>
''' The host's calendar, as the ERP keeps it (table RENDEZVOUS of its base): places an accepted
''' invitation in it and links the two (MesMessages.CreerCalendrier), deletes a cancelled meeting and
''' its link, shows a day's meetings.
''' </summary>
Friend Class Calendrier_Hote
    Private ReadOnly m_Messages As Messages.MesMessages

    Private Sub New(_Messages As Messages.MesMessages)
        m_Messages = _Messages
    End Sub

    Public Shared Sub Brancher(_Liste As Messages.Liste_Message.Liste_Message, _Messages As Messages.MesMessages)
        Dim Hote As New Calendrier_Hote(_Messages)
        AddHandler _Liste.Creer_Nouveau_RDV, AddressOf Hote.Creer
        AddHandler _Liste.SupprimerCalendrier, AddressOf Hote.Supprimer
        AddHandler _Liste.AfficherCalendrier, AddressOf Hote.Afficher
    End Sub

    Private Function Commande(_Sql As String, ParamArray _Valeurs As Object()) As System.Data.SqlClient.SqlCommand
        Dim c As New System.Data.SqlClient.SqlCommand(_Sql, m_Messages.Connexion_Valnenia.Connection)
        For i As Integer = 0 To _Valeurs.Length - 1
            c.Parameters.AddWithValue("@p" & i, If(_Valeurs(i), DBNull.Value))
        Next
        If c.Connection.State <> System.Data.ConnectionState.Open Then c.Connection.Open()
        Return c
    End Function

    Private Sub Creer(_Message As Messages.MyMessage)
        Dim e As DDay.iCal.Event = _Message.Calendrier.Events(0)
        Using c = Commande("INSERT INTO RENDEZVOUS (Datedebut, Datefin, Sujet, Description, Location, Journee, Auteur, DateModif) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7); SELECT SCOPE_IDENTITY()",
                           e.Start.Local, e.End.Local, If(e.Summary, _Message.Objet), e.Description, e.Location, e.IsAllDay, m_Messages.Connexion_Valnenia.Utilisateur.Login, Now)
            m_Messages.CreerCalendrier(e.UID, CInt(c.ExecuteScalar()))
        End Using
    End Sub

    Private Sub Supprimer(_IdCalendrier As Integer)
        Using c = Commande("DELETE FROM RENDEZVOUS WHERE Id = @p0", _IdCalendrier)
            c.ExecuteNonQuery()
        End Using
        ' Its link to the invitation (MESSAGE_CALENDRIER) goes with it, so that the invitation no longer offers the deletion.
        Using Liens As New Messages.dst_MessagesTableAdapters.MESSAGE_CALENDRIERTableAdapter, Table = Liens.GetData()
            Table.Where(Function(x) x.Id_Calendrier = _IdCalendrier).ToList.ForEach(Sub(x) x.Delete())
            Liens.Update(Table)
        End Using
    End Sub

    Private Sub Afficher(_Date As Date)
        Dim Texte As New System.Text.StringBuilder
        Using c = Commande("SELECT Datedebut, Datefin, Sujet FROM RENDEZVOUS WHERE Datedebut >= @p0 AND Datedebut < @p1 ORDER BY Datedebut", _Date.Date, _Date.Date.AddDays(1))
            Using r = c.ExecuteReader()
                While r.Read()
                    Texte.AppendLine(CDate(r(0)).ToString("HH:mm") & " - " & CDate(r(1)).ToString("HH:mm") & "  " & r(2).ToString)
                End While
            End Using
        End Using
        MessageBox.Show(If(Texte.Length = 0, "Aucun rendez-vous.", Texte.ToString), "Calendrier du " & _Date.ToLongDateString)
    End Sub
End Class

Partial Class frm_Demarrage
    ''' <summary>The host's calendar is joined once the module is loaded (frm_Demarrage_Load).</summary>
    Private Sub Calendrier_Hote_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Calendrier_Hote.Brancher(m_Liste, m_Messages)
    End Sub
End Class
