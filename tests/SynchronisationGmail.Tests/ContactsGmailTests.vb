' Contacts ⇄ Google, run from FrmPrincipal's Contacts button against the SQL Server and Google stand-ins.
Imports System.Drawing
Imports Google.Contacts
Imports Google.GData.Extensions

<Collection("009")>
Public Class ContactsGmailTests

    ''' <summary>
    ''' Returns the value of the first extended property named IdValnenia, or Nothing when the Gmail
    ''' contact has none. The tests compare it with CStr of a CONTACT.IdContact, so the property
    ''' holds that id as decimal text and links a Gmail entry to its ERP row.
    ''' </summary>
    Private Shared Function IdValnenia(ByVal c As Contact) As String
        Return c.ExtendedProperties.Where(Function(p) p.Name = "IdValnenia").Select(Function(p) p.Value).FirstOrDefault()
    End Function

    <Fact>
    Public Sub PremierPassage_EnvoieLesContactsNonArchivesAvecInterlocuteursEtPhoto()
        ' Three ERP contacts are set up. The first has an interlocutor and a photo, the second is
        ' plain, and the third is archived. Only the first two may reach Gmail.
        Dim b As New Banc()
        Dim durand As Integer = Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405")
        ' The interlocutor row is tied to the contact through IdContact. It is expected back as an
        ' extra Gmail email whose Label is the interlocutor's Libelle.
        Banc.Executer("INSERT INTO CONTACT_INTERLOCUTEUR (Libelle, Mail, IdContact) VALUES ('Secretariat', 'sec@durand.fr', @p0)", durand)
        ' An 8x8 bitmap is encoded as PNG bytes in memory and stored in CONTACT.Image. The test
        ' then checks only that Gmail reports a photo ETag, not the bytes themselves.
        Using img As New Bitmap(8, 8), ms As New MemoryStream()
            img.Save(ms, Imaging.ImageFormat.Png)
            Banc.Executer("UPDATE CONTACT SET Image = @p0 WHERE IdContact = @p1", ms.ToArray(), durand)
        End Using
        Banc.AjouterContact("Martin", "Anne", "anne@martin.fr", "0203040506")
        Banc.AjouterContact("Vieux", "Jean", "jean@vieux.fr", "0304050607", archive:=True)

        b.Synchroniser()

        Assert.Empty(b.Messages)
        Dim gmail As List(Of Contact) = b.ContactsGmail()
        ' Names are sorted before the comparison, so the order Gmail returns contacts in does not
        ' matter. An array of exactly two also proves the archived contact was left out.
        Assert.Equal({"Durand Paul", "Martin Anne"}, gmail.Select(Function(c) c.Name.FullName).OrderBy(Function(n) n).ToArray())
        Dim c1 As Contact = gmail.First(Function(c) c.Name.FullName = "Durand Paul")
        Assert.Equal(CStr(durand), IdValnenia(c1))
        Assert.Equal("paul@durand.fr", c1.PrimaryEmail.Address)
        Assert.Contains(c1.Emails, Function(m) m.Address = "sec@durand.fr" AndAlso m.Label = "Secretariat")
        Assert.Equal("0102030405", c1.PrimaryPhonenumber.Value)
        ' Single() throws unless the synced contact carries exactly one postal address.
        Assert.Equal("Nantes", c1.PostalAddresses.Single().City)
        Assert.NotNull(c1.PhotoEtag)
        ' This check fails only when the value read back is a database null.
        Assert.NotEqual(DBNull.Value, Banc.Executer("SELECT LastmailUpdate FROM SYNCHRO_GMAIL WHERE Compte = @p0", b.Login))
    End Sub

    <Fact>
    Public Sub UnChangementDeChaqueCoteEstReporteDeLAutre()
        Dim b As New Banc()
        Dim durand As Integer = Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405")
        Dim martin As Integer = Banc.AjouterContact("Martin", "Anne", "anne@martin.fr", "0203040506")
        b.Synchroniser()
        b.Vieillir()
        ' The modification date is set with the phone number, so this row carries a change time
        ' later than the first pass.
        Banc.Executer("UPDATE CONTACT SET Tel_Bureau = '0999999999', DateModifInfosContactspourSynchro = @p0 WHERE IdContact = @p1", Now, durand)
        Dim cr As ContactsRequest = b.Requete()
        Dim gm As Contact = b.ContactsGmail().First(Function(c) IdValnenia(c) = CStr(martin))
        gm.Name.FullName = "Martin Annie"
        ' Clearing the emails first leaves the new address as the only, primary one. The second
        ' pass must copy it into Mail_1.
        gm.Emails.Clear()
        gm.Emails.Add(New EMail("annie@martin.fr") With {.Primary = True, .Rel = Google.GData.Contacts.ContactsRelationships.IsWork})
        ' The edit goes through the request from Banc.Requete, outside the synchroniser, just as a
        ' change made directly in Gmail would.
        cr.Update(gm)

        b.Synchroniser()

        Assert.Empty(b.Messages)
        Assert.Equal("0999999999", b.ContactsGmail().First(Function(c) IdValnenia(c) = CStr(durand)).PrimaryPhonenumber.Value)
        ' The Gmail full name is expected in Affiche_Comme.
        Assert.Equal("Martin Annie", Banc.Executer("SELECT Affiche_Comme FROM CONTACT WHERE IdContact = @p0", martin))
        Assert.Equal("annie@martin.fr", Banc.Executer("SELECT Mail_1 FROM CONTACT WHERE IdContact = @p0", martin))
    End Sub

    <Fact>
    Public Sub SuppressionsEtAjoutsSelonLesOptions()
        Dim b As New Banc()
        Dim durand As Integer = Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405")
        Dim martin As Integer = Banc.AjouterContact("Martin", "Anne", "anne@martin.fr", "0203040506")
        b.Synchroniser()
        b.Vieillir()
        ' The ERP row is deleted while its Gmail copy stays. The next pass must then remove that
        ' copy from Gmail.
        Banc.Executer("DELETE FROM CONTACT WHERE IdContact = @p0", durand)
        Dim cr As ContactsRequest = b.Requete()
        Dim gmail As List(Of Contact) = b.ContactsGmail()
        cr.Delete(gmail.First(Function(c) IdValnenia(c) = CStr(martin)))
        Dim nouveau As New Contact()
        nouveau.Name.FullName = "Petit Louis"
        nouveau.Emails.Add(New EMail("louis@petit.fr") With {.Primary = True, .Rel = Google.GData.Contacts.ContactsRelationships.IsHome})
        ' The new entry reuses the first synced contact's first group HRef, so it sits in the same
        ' group as the contacts the pass reads. Two contacts exist after the first pass, so index
        ' 0 is present.
        nouveau.GroupMembership.Add(New GroupMembership With {.HRef = gmail(0).GroupMembership(0).HRef})
        ' CreateContactsUri("default") addresses the contact feed of the account that the request
        ' is logged in with.
        cr.Insert(New Uri(Google.GData.Contacts.ContactsQuery.CreateContactsUri("default")), nouveau)

        b.Synchroniser()

        Assert.Empty(b.Messages)
        gmail = b.ContactsGmail()
        ' Deleted in the ERP: deleted in Gmail. Deleted in Gmail only: the ERP's contact is sent again.
        Assert.DoesNotContain(gmail, Function(c) IdValnenia(c) = CStr(durand))
        Assert.Contains(gmail, Function(c) IdValnenia(c) = CStr(martin))
        ' Made in Gmail: created in the ERP and tagged with its id.
        Dim idPetit As Object = Banc.Executer("SELECT IdContact FROM CONTACT WHERE Affiche_Comme = 'Petit Louis' AND Mail_1 = 'louis@petit.fr'")
        Assert.NotNull(idPetit)
        Assert.Equal(CStr(idPetit), IdValnenia(gmail.First(Function(c) c.Name.FullName = "Petit Louis")))
    End Sub

    <Fact>
    Public Sub DeuxAdressesSecondairesVontDansMail2PuisMail3()
        Dim b As New Banc()
        Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405")
        b.Synchroniser()
        b.Vieillir()
        Dim nouveau As New Contact()
        nouveau.Name.FullName = "Petit Louis"
        nouveau.Emails.Add(New EMail("louis@petit.fr") With {.Primary = True, .Rel = Google.GData.Contacts.ContactsRelationships.IsHome})
        ' The primary address is followed by a work address and then an "other" address. They are
        ' expected in Mail_2 and Mail_3 in the order they were added.
        nouveau.Emails.Add(New EMail("louis@bureau.fr") With {.Rel = Google.GData.Contacts.ContactsRelationships.IsWork})
        nouveau.Emails.Add(New EMail("louis@autre.fr") With {.Rel = Google.GData.Contacts.ContactsRelationships.IsOther})
        nouveau.GroupMembership.Add(New GroupMembership With {.HRef = b.ContactsGmail()(0).GroupMembership(0).HRef})
        b.Requete().Insert(New Uri(Google.GData.Contacts.ContactsQuery.CreateContactsUri("default")), nouveau)

        b.Synchroniser()

        Assert.Equal("louis@bureau.fr", Banc.Executer("SELECT Mail_2 FROM CONTACT WHERE Affiche_Comme = 'Petit Louis'"))
        Assert.Equal("louis@autre.fr", Banc.Executer("SELECT Mail_3 FROM CONTACT WHERE Affiche_Comme = 'Petit Louis'"))
    End Sub

    <Fact>
    Public Sub LeFiltreDeCategorieNEnvoieQueLaCategorieChoisie()
        Dim b As New Banc()
        ' Categories are stored as "#n#;" tokens. With 5 chosen, "#3#;#5#;" contains #5# and is
        ' sent, "#3#;" alone is not, and a contact with no categories is not sent either.
        Banc.Reglage("CategorieValneniaASynchroniser") = 5
        Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405", categories:="#3#;#5#;")
        Banc.AjouterContact("Martin", "Anne", "anne@martin.fr", "0203040506", categories:="#3#;")
        Banc.AjouterContact("Petit", "Louis", "louis@petit.fr", "0304050607")

        b.Synchroniser()

        Assert.Equal({"Durand Paul"}, b.ContactsGmail().Select(Function(c) c.Name.FullName).ToArray())
    End Sub

    <Fact>
    Public Sub LeLienDuJournal_EcritLeJournalDuPassage()
        Dim b As New Banc()
        Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405")
        Dim journal As String = Path.Combine(Path.GetTempPath(), "Log_Sync_Contacts.txt")
        ' The file is removed first, so the text read afterwards comes only from this pass.
        ' File.Delete does not throw when the file is absent.
        File.Delete(journal)

        b.Synchroniser(journal:=True)

        Dim texte As String = File.ReadAllText(journal)
        Assert.Contains("Compte Gmail : " & b.Login, texte)
        Assert.Contains("Création des contacts Valnenia dans Gmail...", texte)
    End Sub

    <Fact>
    Public Sub UnMotDePasseVideEstRefuse()
        Dim b As New Banc()
        ' An empty password must stop the pass before anything is written. Gmail stays empty and
        ' no SYNCHRO_GMAIL row exists at all, since Executer returns Nothing here.
        Banc.Reglage("GmailPassword") = ""
        Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405")

        b.Synchroniser()

        Assert.Contains(b.Messages, Function(m) m.Contains("mot de passe"))
        Assert.Empty(b.ContactsGmail())
        Assert.Null(Banc.Executer("SELECT IdSynchro FROM SYNCHRO_GMAIL"))
    End Sub

End Class
