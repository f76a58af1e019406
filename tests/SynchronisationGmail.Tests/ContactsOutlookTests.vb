' Contacts ⇄ Outlook, run from FrmPrincipal's Contacts button (no Google account set) against the
' SQL Server and Outlook stand-ins.
<Collection("009")>
Public Class ContactsOutlookTests

    ''' <summary>
    ''' Adds and saves an IPM.Contact in the Outlook folder from Banc.DossierOutlook. FileAs is
    ''' "last first", the same form the assertions compare with the ERP display names.
    ''' </summary>
    Private Shared Function NouveauContactOutlook(ByVal prenom As String, ByVal nom As String, ByVal mail As String) As Redemption.RDOContactItem
        Dim c As Redemption.RDOContactItem = Banc.DossierOutlook().Items.Add("IPM.Contact")
        c.FirstName = prenom : c.LastName = nom : c.FileAs = nom & " " & prenom : c.Email1Address = mail
        c.Save()
        Return c
    End Function

    <Fact>
    Public Sub ExportImportPuisUnSecondPassageStable()
        Dim b As New Banc()
        Banc.Reglage("GmailLogin") = ""
        Dim durand As Integer = Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405")
        ' With TypeMail set to 0, the exported contact must come out in Outlook with
        ' Email1AddressType SMTP.
        Banc.Executer("UPDATE CONTACT SET TypeMail = 0 WHERE IdContact = @p0", durand)
        NouveauContactOutlook("Marc", "Leroy", "marc@leroy.fr")

        ' Two passes in a row must be stable. The second adds nothing on either side, which the
        ' two count checks confirm, and no message other than the completion one appears.
        b.Synchroniser()
        b.Synchroniser()

        Assert.All(b.Messages, Sub(m) Assert.Equal("La synchronisation des contacts est terminée.", m))
        Dim outlook As List(Of Redemption.RDOContactItem) = Banc.ContactsOutlook()
        Assert.Equal({"Durand Paul", "Leroy Marc"}, outlook.Select(Function(c) c.FileAs).OrderBy(Function(n) n).ToArray())
        Assert.Equal("0102030405", outlook.First(Function(c) c.FileAs = "Durand Paul").BusinessTelephoneNumber)
        Assert.Equal("SMTP", outlook.First(Function(c) c.FileAs = "Durand Paul").Email1AddressType)
        ' Every Outlook item, including the one created in Outlook, must carry an
        ' IdContactValnenia user property after the passes.
        Assert.All(outlook, Sub(c) Assert.NotNull(c.UserProperties("IdContactValnenia")))
        Assert.Equal(1, CInt(Banc.Executer("SELECT COUNT(*) FROM CONTACT WHERE Nom = 'Leroy' AND Mail_1 = 'marc@leroy.fr'")))
        Assert.Equal(2, CInt(Banc.Executer("SELECT COUNT(*) FROM CONTACT")))
    End Sub

    <Fact>
    Public Sub LaPhotoOutlookEstStockeeSansOctetEnTrop()
        Dim b As New Banc()
        Banc.Reglage("GmailLogin") = ""
        If Environment.GetEnvironmentVariable("TEMP") Is Nothing Then Environment.SetEnvironmentVariable("TEMP", Path.GetTempPath())
        Dim c As Redemption.RDOContactItem = NouveauContactOutlook("Marc", "Leroy", "marc@leroy.fr")
        Dim photo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using img As New Drawing.Bitmap(8, 8)
            img.Save(photo, Drawing.Imaging.ImageFormat.Png)
        End Using
        c.AddPicture(photo)
        c.Save()

        b.Synchroniser()

        Dim image As Byte() = CType(Banc.Executer("SELECT Image FROM CONTACT WHERE Nom = 'Leroy'"), Byte())
        ' The last two bytes of the stored image must be FF D9. Any byte after them would fail
        ' this comparison.
        Assert.Equal(New Byte() {&HFF, &HD9}, image.Skip(image.Length - 2))
    End Sub

    <Fact>
    Public Sub UnChangementDeChaqueCoteUneSuppressionEtLesArchives()
        Dim b As New Banc()
        Banc.Reglage("GmailLogin") = ""
        ' This option lets an ERP deletion remove the Outlook copy. It is set back to False after
        ' the pass so the tests that follow start without it.
        Banc.Reglage("OutlookSupprimerContactsDansOutlook") = True
        Dim durand As Integer = Banc.AjouterContact("Durand", "Paul", "paul@durand.fr", "0102030405")
        Dim martin As Integer = Banc.AjouterContact("Martin", "Anne", "anne@martin.fr", "0203040506")
        Dim vieux As Integer = Banc.AjouterContact("Vieux", "Jean", "jean@vieux.fr", "0304050607", archive:=True)
        NouveauContactOutlook("Marc", "Leroy", "marc@leroy.fr")
        b.Synchroniser()
        ' The 1.1 s pause puts the Outlook edits that follow more than one second after the first
        ' pass.
        Threading.Thread.Sleep(1100)
        ' First throws unless the archived contact reached Outlook in the first pass. Its Outlook
        ' edit must still not reach the ERP row, as the last assertion checks.
        Dim ancien As Redemption.RDOContactItem = Banc.ContactsOutlook().First(Function(c) c.LastName = "Vieux")
        ancien.Email1Address = "jean@neuf.fr"
        ancien.Save()
        ' DateModif is set five minutes ahead, so the ERP edit is clearly newer than the first
        ' pass.
        Banc.Executer("UPDATE CONTACT SET Tel_Bureau = '0999999999', DateModif = @p0 WHERE IdContact = @p1", Now.AddMinutes(5), durand)
        Dim leroy As Redemption.RDOContactItem = Banc.ContactsOutlook().First(Function(c) c.LastName = "Leroy")
        leroy.Email1Address = "marc@neuf.fr"
        leroy.Save()
        Banc.Executer("DELETE FROM CONTACT WHERE IdContact = @p0", martin)

        b.Synchroniser()

        Banc.Reglage("OutlookSupprimerContactsDansOutlook") = False
        Dim outlook As List(Of Redemption.RDOContactItem) = Banc.ContactsOutlook()
        Assert.Equal("0999999999", outlook.First(Function(c) c.LastName = "Durand").BusinessTelephoneNumber)
        Assert.Equal("marc@neuf.fr", Banc.Executer("SELECT Mail_1 FROM CONTACT WHERE Nom = 'Leroy'"))
        Assert.DoesNotContain(outlook, Function(c) c.LastName = "Martin")
        ' Archived contacts are left out of the synchronisation unless the option says otherwise.
        Assert.Equal("jean@vieux.fr", Banc.Executer("SELECT Mail_1 FROM CONTACT WHERE IdContact = @p0", vieux))
    End Sub

End Class
