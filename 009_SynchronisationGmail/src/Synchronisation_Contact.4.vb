' Copies contacts between Outlook folders and the in-memory CONTACT table of MesContacts, in both
' directions, and finds the folders that take part. The counting function walks an Outlook folder
' tree to size the work. Import reads a Redemption contact item into a new CONTACT row, cutting
' each text to its column width and turning category names into "#id#;" tokens backed by
' CONTACT_CATEGORIES. Export builds a new Outlook item from a row and turns the tokens back into
' names. Both directions write the row id into the item's "IdContactValnenia" user property
' through EcrireIdValnenia, log to StrDernierLogContacts, and share maSessionRedemption, oNS and
' InformationsOutlook with the rest of the class.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors

Partial Public Class Synchronisation_Contact
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Counts the items of a folder and of all its descendants, depth first. A folder's own
    ''' Items.Count is added only when its AddressBookName is set, but its subfolders are searched
    ''' either way. Example: a root with no AddressBookName holding contact folders of 10 and 5
    ''' items gives 0 + 10 + 5 = 15. Items are counted without checking their type, and any error
    ''' returns the total reached so far instead of throwing.
    ''' </summary>
    Private Function CalculerNombreContactOutlook(ByVal DossierParent As Outlook.MAPIFolder) As Integer
        Dim iTotal As Integer = 0
        Try
            ' A non-null AddressBookName marks the folders whose items are counted.
            ' ChercherDossierOutlook uses the same test to decide which folders can match.
            If Not DossierParent.AddressBookName Is Nothing Then
                iTotal = DossierParent.Items.Count
            End If

            ' Outlook's Folders collection is indexed from 1, so the loop runs from 1 to Count,
            ' not from 0.
            If DossierParent.Folders.Count > 0 Then
                For ii As Integer = 1 To DossierParent.Folders.Count
                    Dim MonDossierContext As Outlook.MAPIFolder = DossierParent.Folders(ii)
                    ' A failing subfolder returns what it counted before the error from its own
                    ' call, so its siblings are still counted.
                    iTotal += CalculerNombreContactOutlook(MonDossierContext)
                Next
            End If

            Return iTotal
        Catch ex As Exception

            Return iTotal
        End Try
    End Function


    ''' <summary>
    ''' Builds one CONTACT row from an Outlook contact, adds it to MesContacts.CONTACT and returns
    ''' its IdContact. It returns -1 for a null item, when m_bln_PeutAjouterContact is False, or on
    ''' any exception. It also changes the source item: it saves the row id into its
    ''' "IdContactValnenia" user property and calls Save. Categories that don't exist yet are
    ''' written to the database through their own adapter. The contact row is only added to the
    ''' in-memory table here.
    ''' </summary>
    Private Function AjouterContactDansValnenia(ByVal _Contact As Redemption.RDOContactItem) As Integer
        Try
            If _Contact Is Nothing Then
                Return -1
            End If
            ' The add permission is checked before any work starts, so a refused import changes
            ' nothing in Outlook or in the tables.
            If m_bln_PeutAjouterContact = False Then
                Return -1
            End If

            ' NewCONTACTRow gives a detached row. It joins the table only at the Rows.Add near the
            ' end, so an exception while filling fields leaves CONTACT unchanged. Category rows
            ' saved earlier in the same call stay saved.
            Dim Mycontact As Dst_Contacts.CONTACTRow : Mycontact = MesContacts.CONTACT.NewCONTACTRow
            With Mycontact
                ' Every text field below follows the same rule. A Nothing value becomes null, and
                ' anything else is cut to the column width with Substring(0, n). Example: a
                ' 300-character EntryID keeps its first 255 characters.
                If _Contact.EntryID Is Nothing Then
                    .SetOutlookIdNull()
                Else
                    If _Contact.EntryID.ToString().Length <= 255 Then
                        !OutlookId = _Contact.EntryID
                    Else
                        !OutlookId = _Contact.EntryID.ToString().Substring(0, 255)
                    End If
                End If
                ' Display name and last name never stay empty. A missing value is replaced by the
                ' placeholder "?(Contact Inconnu)" instead of null.
                If _Contact.FileAs Is Nothing Then
                    .Affiche_Comme = "?(Contact Inconnu)"
                Else
                    If _Contact.FileAs.Length <= 255 Then
                        !Affiche_Comme = _Contact.FileAs
                    Else
                        !Affiche_Comme = _Contact.FileAs.Substring(0, 255)
                    End If
                End If
                If _Contact.LastName Is Nothing Then
                    !Nom = "?(Contact Inconnu)"
                Else
                    If _Contact.LastName.Length <= 255 Then
                        !Nom = _Contact.LastName
                    Else
                        !Nom = _Contact.LastName.Substring(0, 255)
                    End If
                End If
                If _Contact.FirstName Is Nothing Then
                    !Prenom = Nothing
                Else
                    If _Contact.FirstName.Length <= 255 Then
                        !Prenom = _Contact.FirstName
                    Else
                        !Prenom = _Contact.FirstName.Substring(0, 255)
                    End If
                End If
                ' Widths differ by field: 10 characters for the title, 50 for department, office,
                ' profession, city, state and IM address, 25 for phone and fax numbers, 8 for
                ' postal codes, and 255 for the rest.
                If _Contact.Title Is Nothing Then
                    !Titre = DBNull.Value
                Else
                    If _Contact.Title.Length <= 10 Then
                        !Titre = _Contact.Title
                    Else
                        !Titre = _Contact.Title.Substring(0, 10)
                    End If
                End If
                If _Contact.Department Is Nothing Then
                    !Service = DBNull.Value
                Else
                    If _Contact.Department.Length <= 50 Then
                        !Service = _Contact.Department
                    Else
                        !Service = _Contact.Department.Substring(0, 50)
                    End If
                End If
                If _Contact.CompanyName Is Nothing Then
                    !Societe = DBNull.Value
                Else
                    If _Contact.CompanyName.Length <= 255 Then
                        !Societe = _Contact.CompanyName
                    Else
                        !Societe = _Contact.CompanyName.Substring(0, 255)
                    End If
                End If
                If _Contact.OfficeLocation Is Nothing Then
                    !Bureau = DBNull.Value
                Else
                    If _Contact.OfficeLocation.Length <= 50 Then
                        !Bureau = _Contact.OfficeLocation
                    Else
                        !Bureau = _Contact.OfficeLocation.Substring(0, 50)
                    End If
                End If
                If _Contact.Profession Is Nothing Then
                    !Fonction = DBNull.Value
                Else
                    If _Contact.Profession.Length <= 50 Then
                        !Fonction = _Contact.Profession
                    Else
                        !Fonction = _Contact.Profession.Substring(0, 50)
                    End If
                End If
                ' Example: a 30-character home number is stored as its first 25 characters, and a
                ' missing one as null.
                If _Contact.HomeTelephoneNumber Is Nothing Then
                    !Tel_Domicile = DBNull.Value
                Else
                    If _Contact.HomeTelephoneNumber.Length <= 25 Then
                        !Tel_Domicile = _Contact.HomeTelephoneNumber
                    Else
                        !Tel_Domicile = _Contact.HomeTelephoneNumber.Substring(0, 25)
                    End If
                End If
                If _Contact.Home2TelephoneNumber Is Nothing Then
                    !Tel_Domicile_2 = DBNull.Value
                Else
                    If _Contact.Home2TelephoneNumber.Length <= 25 Then
                        !Tel_Domicile_2 = _Contact.Home2TelephoneNumber
                    Else
                        !Tel_Domicile_2 = _Contact.Home2TelephoneNumber.Substring(0, 25)
                    End If
                End If
                If _Contact.BusinessTelephoneNumber Is Nothing Then
                    !Tel_Bureau = DBNull.Value
                Else
                    If _Contact.BusinessTelephoneNumber.Length <= 25 Then
                        !Tel_Bureau = _Contact.BusinessTelephoneNumber
                    Else
                        !Tel_Bureau = _Contact.BusinessTelephoneNumber.Substring(0, 25)
                    End If
                End If
                If _Contact.Business2TelephoneNumber Is Nothing Then
                    !Tel_Bureau_2 = DBNull.Value
                Else
                    If _Contact.Business2TelephoneNumber.Length <= 25 Then
                        !Tel_Bureau_2 = _Contact.Business2TelephoneNumber
                    Else
                        !Tel_Bureau_2 = _Contact.Business2TelephoneNumber.Substring(0, 25)
                    End If
                End If
                If _Contact.MobileTelephoneNumber Is Nothing Then
                    !Tel_Mobile = DBNull.Value
                Else
                    If _Contact.MobileTelephoneNumber.Length <= 25 Then
                        !Tel_Mobile = _Contact.MobileTelephoneNumber
                    Else
                        !Tel_Mobile = _Contact.MobileTelephoneNumber.Substring(0, 25)
                    End If
                End If
                If _Contact.BusinessFaxNumber Is Nothing Then
                    !Tel_Telecopie = DBNull.Value
                Else
                    If _Contact.BusinessFaxNumber.Length <= 25 Then
                        !Tel_Telecopie = _Contact.BusinessFaxNumber
                    Else
                        !Tel_Telecopie = _Contact.BusinessFaxNumber.Substring(0, 25)
                    End If
                End If
                If _Contact.OtherFaxNumber Is Nothing Then
                    !Tel_Telecopie_2 = DBNull.Value
                Else
                    If _Contact.OtherFaxNumber.Length <= 25 Then
                        !Tel_Telecopie_2 = _Contact.OtherFaxNumber
                    Else
                        !Tel_Telecopie_2 = _Contact.OtherFaxNumber.Substring(0, 25)
                    End If
                End If
                If _Contact.PrimaryTelephoneNumber Is Nothing Then
                    !Tel_Principal = DBNull.Value
                Else
                    If _Contact.PrimaryTelephoneNumber.Length <= 25 Then
                        !Tel_Principal = _Contact.PrimaryTelephoneNumber
                    Else
                        !Tel_Principal = _Contact.PrimaryTelephoneNumber.Substring(0, 25)
                    End If
                End If
                ' Mail_1 set here is overwritten by the later block that checks the address type,
                ' so that later block decides the stored value.
                If _Contact.Email1Address Is Nothing Then
                    !Mail_1 = DBNull.Value
                Else
                    If _Contact.Email1Address.Length <= 255 Then
                        !Mail_1 = _Contact.Email1Address
                    Else
                        !Mail_1 = _Contact.Email1Address.Substring(0, 255)
                    End If
                End If
                If _Contact.Email2Address Is Nothing Then
                    !Mail_2 = DBNull.Value
                Else
                    If _Contact.Email2Address.Length <= 255 Then
                        !Mail_2 = _Contact.Email2Address
                    Else
                        !Mail_2 = _Contact.Email2Address.Substring(0, 255)
                    End If
                End If
                If _Contact.Email3Address Is Nothing Then
                    !Mail_3 = DBNull.Value
                Else
                    If _Contact.Email3Address.Length <= 255 Then
                        !Mail_3 = _Contact.Email3Address
                    Else
                        !Mail_3 = _Contact.Email3Address.Substring(0, 255)
                    End If
                End If
                ' Addresses whose type is "EX" are stored as null, whatever text Email1Address
                ' holds. Other addresses are cut to 255 with Math.Min, which gives the same result
                ' as the Length test used elsewhere. Example: type "SMTP" with a 20-character
                ' address keeps all 20 characters.
                If _Contact.Email1AddressType = "EX" Then
                    !Mail_1 = DBNull.Value
                ElseIf _Contact.Email1Address Is Nothing Then
                    !Mail_1 = DBNull.Value
                Else
                    !Mail_1 = _Contact.Email1Address.Substring(0, Math.Min(_Contact.Email1Address.Length, 255))
                End If
                If _Contact.WebPage Is Nothing Then
                    !PageWeb = DBNull.Value
                Else
                    If _Contact.WebPage.Length <= 255 Then
                        !PageWeb = _Contact.WebPage
                    Else
                        !PageWeb = _Contact.WebPage.Substring(0, 255)
                    End If
                End If
                !TypeTel_1 = 0
                !TypeTel_2 = 2
                !TypeTel_3 = 4
                !TypeTel_4 = 6
                !TypeAdresse = 0
                !TypeMail = 0
                !ContactPrive = False
                !LoginCreateur = "'" & DoubleQuote(InformationsOutlook.strUtilisateurEnCours) & "'"
                ' Street, postal code, city and state are copied separately for the business, home
                ' and other addresses, each with its own width limit.
                If _Contact.BusinessAddressStreet Is Nothing Then
                    !Rue_Bureau = DBNull.Value
                Else
                    If _Contact.BusinessAddressStreet.Length <= 255 Then
                        !Rue_Bureau = _Contact.BusinessAddressStreet
                    Else
                        !Rue_Bureau = _Contact.BusinessAddressStreet.Substring(0, 255)
                    End If
                End If
                If _Contact.HomeAddressStreet Is Nothing Then
                    !Rue_Domicile = DBNull.Value
                Else
                    If _Contact.HomeAddressStreet.Length <= 255 Then
                        !Rue_Domicile = _Contact.HomeAddressStreet
                    Else
                        !Rue_Domicile = _Contact.HomeAddressStreet.Substring(0, 255)
                    End If
                End If
                If _Contact.OtherAddressStreet Is Nothing Then
                    !Rue_Autre = DBNull.Value
                Else
                    If _Contact.OtherAddressStreet.Length <= 255 Then
                        !Rue_Autre = _Contact.OtherAddressStreet
                    Else
                        !Rue_Autre = _Contact.OtherAddressStreet.Substring(0, 255)
                    End If
                End If
                If _Contact.BusinessAddressPostalCode Is Nothing Then
                    !CP_Bureau = DBNull.Value
                Else
                    If _Contact.BusinessAddressPostalCode.Length <= 8 Then
                        !CP_Bureau = _Contact.BusinessAddressPostalCode
                    Else
                        !CP_Bureau = _Contact.BusinessAddressPostalCode.Substring(0, 8)
                    End If
                End If
                If _Contact.HomeAddressPostalCode Is Nothing Then
                    !CP_Domicile = DBNull.Value
                Else
                    If _Contact.HomeAddressPostalCode.Length <= 8 Then
                        !CP_Domicile = _Contact.HomeAddressPostalCode
                    Else
                        !CP_Domicile = _Contact.HomeAddressPostalCode.Substring(0, 8)
                    End If
                End If
                If _Contact.OtherAddressPostalCode Is Nothing Then
                    !CP_Autre = DBNull.Value
                Else
                    If _Contact.OtherAddressPostalCode.Length <= 8 Then
                        !CP_Autre = _Contact.OtherAddressPostalCode
                    Else
                        !CP_Autre = _Contact.OtherAddressPostalCode.Substring(0, 8)
                    End If
                End If
                ' Type_AdressePostale and TypeAdresse are set only when the mailing address equals
                ' the business address (0) or the home address (1), compared as exact strings. If
                ' neither matches, TypeAdresse keeps the 0 set earlier and Type_AdressePostale is
                ' left as the new row's default.
                If Not _Contact.MailingAddress Is Nothing Then
                    If _Contact.MailingAddress = _Contact.BusinessAddress Then
                        !Type_AdressePostale = 0
                        !TypeAdresse = 0
                    ElseIf _Contact.MailingAddress = _Contact.HomeAddress Then
                        !Type_AdressePostale = 1
                        !TypeAdresse = 1
                    End If
                End If
                !DateModif = Now()
                If _Contact.BusinessAddressCity Is Nothing Then
                    !Ville_Bureau = DBNull.Value
                Else
                    If _Contact.BusinessAddressCity.Length <= 50 Then
                        !Ville_Bureau = _Contact.BusinessAddressCity
                    Else
                        !Ville_Bureau = _Contact.BusinessAddressCity.Substring(0, 50)
                    End If
                End If
                If _Contact.HomeAddressCity Is Nothing Then
                    !Ville_Domicile = DBNull.Value
                Else
                    If _Contact.HomeAddressCity.Length <= 50 Then
                        !Ville_Domicile = _Contact.HomeAddressCity
                    Else
                        !Ville_Domicile = _Contact.HomeAddressCity.Substring(0, 50)
                    End If
                End If
                If _Contact.OtherAddressCity Is Nothing Then
                    !Ville_Autre = DBNull.Value
                Else
                    If _Contact.OtherAddressCity.Length <= 50 Then
                        !Ville_Autre = _Contact.OtherAddressCity
                    Else
                        !Ville_Autre = _Contact.OtherAddressCity.Substring(0, 50)
                    End If
                End If
                If _Contact.BusinessAddressState Is Nothing Then
                    !Dept_Bureau = DBNull.Value
                Else
                    If _Contact.BusinessAddressState.Length <= 50 Then
                        !Dept_Bureau = _Contact.BusinessAddressState
                    Else
                        !Dept_Bureau = _Contact.BusinessAddressState.Substring(0, 50)
                    End If
                End If
                If _Contact.HomeAddressState Is Nothing Then
                    !Dept_Domicile = DBNull.Value
                Else
                    If _Contact.HomeAddressState.Length <= 50 Then
                        !Dept_Domicile = _Contact.HomeAddressState
                    Else
                        !Dept_Domicile = _Contact.HomeAddressState.Substring(0, 50)
                    End If
                End If
                If _Contact.OtherAddressState Is Nothing Then
                    !Dept_Autre = DBNull.Value
                Else
                    If _Contact.OtherAddressState.Length <= 50 Then
                        !Dept_Autre = _Contact.OtherAddressState
                    Else
                        !Dept_Autre = _Contact.OtherAddressState.Substring(0, 50)
                    End If
                End If
                If _Contact.IMAddress Is Nothing Then
                    !Adresse_IM = DBNull.Value
                Else
                    If _Contact.IMAddress.Length <= 50 Then
                        !Adresse_IM = _Contact.IMAddress
                    Else
                        !Adresse_IM = _Contact.IMAddress.Substring(0, 50)
                    End If
                End If
                ' Outlook keeps categories as one ";"-separated string of names. The database
                ' column keeps one "#id#;" token per category instead.
                If _Contact.Categories Is Nothing Then
                    !Categories = DBNull.Value
                Else
                    ' Example: "Clients; VIP;" splits into "Clients", " VIP" and "". After
                    ' trimming, the empty entry is skipped. If Clients exists with id 3 and VIP is
                    ' created with id 7, the result is "#3#;#7#;".
                    Dim Categories() As String : Categories = _Contact.Categories.Split(";"c)
                    Dim strCat As String : strCat = ""
                    ' One Random serves all new categories of this contact. Next(0, 255) gives 0
                    ' to 254 for each of red, green and blue, and alpha is fixed at 255, so every
                    ' colour is opaque.
                    Dim rdm As Random : rdm = New Random()

                    Dim dtCat_Contact As Dst_Contacts.CONTACT_CATEGORIESDataTable : dtCat_Contact = New Dst_Contacts.CONTACT_CATEGORIESDataTable()
                    Dim daCat_Contact As Dst_ContactsTableAdapters.CONTACT_CATEGORIESTableAdapter : daCat_Contact = New Dst_ContactsTableAdapters.CONTACT_CATEGORIESTableAdapter()
                    ' The category table is reloaded for each imported contact. A category created
                    ' while importing an earlier contact is therefore found by name instead of
                    ' being created twice.
                    daCat_Contact.Fill(dtCat_Contact)

                    For iCategorie As Int32 = 0 To Categories.GetUpperBound(0)
                        Dim MaCategorie As String = Categories(iCategorie).Trim
                        If MaCategorie = "" Then Continue For
                        ' The trimmed name goes through DoubleQuote before it is placed between
                        ' the single quotes of the Select filter. The first matching row supplies
                        ' the id.
                        Dim mesRows() As DataRow : mesRows = dtCat_Contact.Select("Libelle = '" & DoubleQuote(MaCategorie) & "'")
                        Dim id As Integer = 0
                        If mesRows.Length > 0 Then
                            id = CInt(mesRows(0)("Id"))
                        Else
                            Dim MyCategorie As Dst_Contacts.CONTACT_CATEGORIESRow = dtCat_Contact.NewCONTACT_CATEGORIESRow()
                            MyCategorie.Libelle = MaCategorie
                            ' The colour is stored as an Int32 from ToArgb, so the
                            ' CONTACT_CATEGORIES Couleur column holds packed ARGB values.
                            MyCategorie.Couleur = System.Drawing.Color.FromArgb(255, rdm.Next(0, 255), rdm.Next(0, 255), rdm.Next(0, 255)).ToArgb()

                            dtCat_Contact.AddCONTACT_CATEGORIESRow(MyCategorie)
                            ' The new category is saved at once. Its Id is then read from the row
                            ' after Update, and later contacts in the same run can reuse it
                            ' through the next Fill.
                            daCat_Contact.Update(dtCat_Contact)
                            id = MyCategorie.Id
                        End If
                        strCat += "#" & id.ToString() & "#;"
                    Next
                    !Categories = strCat
                End If
                !Notes = _Contact.RTFBody
                !Archive = False
                !LoginCreateur = InformationsOutlook.strUtilisateurEnCours
                ' Confidential, private and personal sensitivity all set the private flag. Every
                ' other sensitivity value clears it.
                Select Case _Contact.Sensitivity
                    Case Redemption.rdoSensitivity.olConfidential, Redemption.rdoSensitivity.olPrivate, Redemption.rdoSensitivity.olPersonal
                        !ContactPrive = True
                    Case Else
                        !ContactPrive = False
                End Select
                ' The picture goes through a file. The attachment named "ContactPicture.jpg" is
                ' saved in the TEMP directory as the EntryID plus ".jpg", after removing any file
                ' left there earlier. It is then loaded as an Image and re-encoded as JPEG into a
                ' byte array for the Image column. Any failure here is swallowed, so the contact
                ' is still created, just without a picture.
                If _Contact.HasPicture Then
                    Dim monImageAttach As Redemption.RDOAttachments : monImageAttach = _Contact.Attachments
                    Try
                        If monImageAttach.Count >= 1 Then
                            Dim EmplacementTemp As String : EmplacementTemp = Environment.GetEnvironmentVariable("TEMP")
                            Dim mypath As String : mypath = Path.Combine(EmplacementTemp, _Contact.EntryID & ".jpg")

                            If File.Exists(mypath) Then File.Delete(mypath)
                            monImageAttach("ContactPicture.jpg").SaveAsFile(mypath)
                            Dim bytes() As Byte = Nothing
                            Using ms As MemoryStream = New MemoryStream()
                                ' The Image is disposed before the bytes are read. That releases
                                ' the lock Image.FromFile holds on the temp file.
                                Using img As Image = Image.FromFile(mypath)
                                    img.Save(ms, ImageFormat.Jpeg)
                                End Using
                                ' The buffer is sized to the stream length. The position is reset
                                ' to 0 because Save leaves it at the end, and reading from there
                                ' would copy nothing.
                                bytes = New [Byte](CInt(ms.Length) - 1) {}
                                ms.Position = 0
                                ms.Read(bytes, 0, CInt(ms.Length))
                                ms.Close()

                            End Using

                            !Image = bytes
                        End If

                    Catch MonErreur As Exception

                    End Try
                End If

            End With
            ' The row joins the table only after all columns are set. An exception after this
            ' point still returns -1, but the row stays in the table.
            MesContacts.CONTACT.Rows.Add(Mycontact)
            ' The link property is created on first import. EcrireIdValnenia is given any existing
            ' value along with the new id.
            If _Contact.UserProperties("IdContactValnenia") Is Nothing Then
                _Contact.UserProperties.Add("IdContactValnenia", Redemption.rdoUserPropertyType.olText)
            End If

            ' Save is called after the property is written, so the link back to the row is stored
            ' on the Outlook item itself.
            _Contact.UserProperties("IdContactValnenia").Value = EcrireIdValnenia(CStr(_Contact.UserProperties("IdContactValnenia").Value), Mycontact.IdContact)
            _Contact.Save()

            ' The log records the FileAs as Outlook holds it, not the placeholder or cut value
            ' stored in the row.
            StrDernierLogContacts.Append("Création du contact [" & _Contact.FileAs & "] dans Valnenia." & vbCrLf)
            Return Mycontact.IdContact
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Creates a new contact in dossierExport from a database row, copying only non-null fields,
    ''' and tags it with the row's id. Returns False on any error except a failed image.
    ''' </summary>
    Private Function ExporterContactVersOutlook(ByVal monContact As Dst_Contacts.CONTACTRow, ByVal dossierExport As Outlook.MAPIFolder) As Boolean
        Try
            ' The target folder is reopened through the Redemption session by its FolderPath. This
            ' bridges the Outlook interop folder to an RDO folder in which an "IPM.Contact" item
            ' is created. Columns that are null are skipped, so the item keeps Outlook's defaults
            ' for them.
            Dim monContactOutlook As Redemption.RDOContactItem : monContactOutlook = maSessionRedemption.GetFolderFromPath(dossierExport.FolderPath).Items.Add("IPM.Contact")
            If Not monContact.IsAffiche_CommeNull Then monContactOutlook.FileAs = monContact.Affiche_Comme
            If Not monContact.IsNomNull Then monContactOutlook.LastName = monContact.Nom
            If Not monContact.IsPrenomNull Then monContactOutlook.FirstName = monContact.Prenom
            If Not monContact.IsTitreNull Then monContactOutlook.Title = monContact.Titre
            If Not monContact.IsServiceNull Then monContactOutlook.Department = monContact.Service
            If Not monContact.IsSocieteNull Then monContactOutlook.CompanyName = monContact.Societe
            If Not monContact.IsBureauNull Then monContactOutlook.OfficeLocation = monContact.Bureau
            If Not monContact.IsFonctionNull Then monContactOutlook.Profession = monContact.Fonction
            If Not monContact.IsTel_DomicileNull Then monContactOutlook.HomeTelephoneNumber = monContact.Tel_Domicile
            If Not monContact.IsTel_Domicile_2Null Then monContactOutlook.Home2TelephoneNumber = monContact.Tel_Domicile_2
            If Not monContact.IsTel_BureauNull Then monContactOutlook.BusinessTelephoneNumber = monContact.Tel_Bureau
            If Not monContact.IsTel_Bureau_2Null Then monContactOutlook.Business2TelephoneNumber = monContact.Tel_Bureau_2
            If Not monContact.IsTel_MobileNull Then monContactOutlook.MobileTelephoneNumber = monContact.Tel_Mobile
            If Not monContact.IsTel_TelecopieNull Then monContactOutlook.BusinessFaxNumber = monContact.Tel_Telecopie
            If Not monContact.IsTel_Telecopie_2Null Then monContactOutlook.OtherFaxNumber = monContact.Tel_Telecopie_2
            If Not monContact.IsTel_PrincipalNull Then monContactOutlook.PrimaryTelephoneNumber = monContact.Tel_Principal
            If Not monContact.IsMail_1Null Then monContactOutlook.Email1Address = monContact.Mail_1
            If Not monContact.IsMail_2Null Then monContactOutlook.Email2Address = monContact.Mail_2
            If Not monContact.IsMail_3Null Then monContactOutlook.Email3Address = monContact.Mail_3
            If Not monContact.IsPageWebNull Then monContactOutlook.WebPage = monContact.PageWeb
            ' The address type is the transport: the addresses kept here are plain SMTP addresses.
            If Not monContact.IsTypeMailNull Then monContactOutlook.Email1AddressType = "SMTP"
            If Not monContact.IsRue_BureauNull Then monContactOutlook.BusinessAddressStreet = monContact.Rue_Bureau
            If Not monContact.IsRue_DomicileNull Then monContactOutlook.HomeAddressStreet = monContact.Rue_Domicile
            If Not monContact.IsRue_AutreNull Then monContactOutlook.OtherAddressStreet = monContact.Rue_Autre
            If Not monContact.IsCP_BureauNull Then monContactOutlook.BusinessAddressPostalCode = monContact.CP_Bureau
            If Not monContact.IsCP_DomicileNull Then monContactOutlook.HomeAddressPostalCode = monContact.CP_Domicile
            If Not monContact.IsCP_AutreNull Then monContactOutlook.OtherAddressPostalCode = monContact.CP_Autre
            If Not monContact.IsVille_BureauNull Then monContactOutlook.BusinessAddressCity = monContact.Ville_Bureau
            If Not monContact.IsVille_DomicileNull Then monContactOutlook.HomeAddressCity = monContact.Ville_Domicile
            If Not monContact.IsVille_AutreNull Then monContactOutlook.OtherAddressCity = monContact.Ville_Autre
            If Not monContact.IsDept_BureauNull Then monContactOutlook.BusinessAddressState = monContact.Dept_Bureau
            If Not monContact.IsDept_DomicileNull Then monContactOutlook.HomeAddressState = monContact.Dept_Domicile
            If Not monContact.IsDept_AutreNull Then monContactOutlook.OtherAddressState = monContact.Dept_Autre
            If Not monContact.IsAdresse_IMNull Then monContactOutlook.IMAddress = monContact.Adresse_IM
            If Not monContact.IsNotesNull Then monContactOutlook.RTFBody = monContact.Notes
            ' This reverses the import's token format. Example: "#3#;#7#;" splits into "#3#",
            ' "#7#" and "". Removing "#" leaves "3" and "7", which are looked up in
            ' MesContacts.CONTACT_CATEGORIES to give a string such as "Clients;VIP;". Ids with no
            ' matching row are dropped. A token that isn't numeric makes CInt throw, and the whole
            ' export then returns False.
            If Not monContact.IsCategoriesNull Then
                Dim strCat As String : strCat = ""
                Dim Categories() As String : Categories = monContact.Categories.Split(";"c)
                For iCategorie As Int32 = 0 To Categories.GetUpperBound(0)
                    Dim MaCategorie As String = Categories(iCategorie).Replace("#", "")
                    If MaCategorie <> "" Then
                        Dim MyCategorie As Dst_Contacts.CONTACT_CATEGORIESRow : MyCategorie = MesContacts.CONTACT_CATEGORIES.FindById(CInt(MaCategorie))
                        If Not MyCategorie Is Nothing Then
                            strCat += MyCategorie.Libelle & ";"
                        End If
                    End If
                Next
                monContactOutlook.Categories = strCat
            End If
            ' The picture is decoded from the stored bytes and saved to a TEMP file named after
            ' the item's FullName. Characters not allowed in file names are removed, then every
            ' space in the full path is removed. Example: FullName "Jean Dupont" gives
            ' "ImageContactJeanDupont.jpg". A failure shows a message box and the export goes on
            ' without the picture.
            If Not monContact.IsImageNull Then
                Try
                    Dim EmplacementTemp As String : EmplacementTemp = Environment.GetEnvironmentVariable("TEMP")
                    Dim bytes() As Byte : bytes = monContact.Image
                    Using monstream As MemoryStream = New MemoryStream(bytes)
                    Using maPhotoContact As Image = Image.FromStream(monstream)
                    Dim mypath As String = "ImageContact" & monContactOutlook.FullName & ".jpg"

                    For iChar As Int32 = 0 To IO.Path.GetInvalidFileNameChars.Length - 1
                        mypath = mypath.Replace(CStr(IO.Path.GetInvalidFileNameChars(iChar)), "")
                    Next

                    Dim CheminImage As String = IO.Path.Combine(EmplacementTemp, mypath).Replace(" ", "")
                    maPhotoContact.Save(CheminImage)
                    monContactOutlook.AddPicture(CheminImage)
                    End Using
                    End Using
                Catch MonErreur As Exception
                    XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbCrLf & vbCrLf & _
                                        MonErreur.Message & vbCrLf & _
                                        "Impossible d'ajouter l'image.", Me.Name & " [ExporterContactVersOutlook]", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' Tagging the new item with the row id lets a later run recognise the Outlook copy of
            ' this row. The existing value is passed to EcrireIdValnenia together with the id.
            Dim monIdValnenia As Integer : monIdValnenia = monContact.IdContact
            If monContactOutlook.UserProperties.Item("IdContactValnenia") Is Nothing Then
                monContactOutlook.UserProperties.Add("IdContactValnenia", Redemption.rdoUserPropertyType.olText)
            End If

            monContactOutlook.UserProperties.Item("IdContactValnenia").Value = EcrireIdValnenia(CStr(monContactOutlook.UserProperties.Item("IdContactValnenia").Value), monIdValnenia)
            ' A failed save returns False without logging the creation.
            Try
                monContactOutlook.Save()
            Catch MonErreur As Exception
                Return False
            End Try
            StrDernierLogContacts.Append("Création du contact [" & monContact.Affiche_Comme & "] dans Outlook." & vbCrLf)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the first folder, searching every top-level store in order, whose FolderPath equals
    ''' the given string. If none matches, or on any error, it returns the default Contacts folder,
    ''' so callers normally get a folder rather than Nothing.
    ''' </summary>
    Private Function ChercherDossierOutlook(ByVal strNomDossier As String) As Outlook.MAPIFolder
        Try
            Dim dossierTrouve As Outlook.MAPIFolder = Nothing

            ' The search in each store stops at the first match, so a path found in an earlier
            ' store wins over the same path in a later one.
            For Each monDossier As Outlook.MAPIFolder In oNS.Folders
                dossierTrouve = ChercherDossierOutlook(strNomDossier, monDossier)
                If Not dossierTrouve Is Nothing Then
                    Exit For
                End If
            Next

            ' An empty or unknown path falls back to the default Contacts folder rather than
            ' failing.
            If dossierTrouve Is Nothing Then
                dossierTrouve = oNS.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            End If

            Return dossierTrouve
        Catch ex As Exception
            Return oNS.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
        End Try
    End Function
    ''' <summary>
    ''' Depth-first search under one folder. It returns the folder itself when it matches, otherwise
    ''' the first match among its descendants, or Nothing. Because each call catches its own errors,
    ''' a subfolder that throws yields Nothing for its branch, and the parent's loop goes on to the
    ''' next sibling.
    ''' </summary>
    Private Function ChercherDossierOutlook(ByVal strNomDossierCherche As String, ByVal _Dossier As Outlook.MAPIFolder) As Outlook.MAPIFolder
        Try
            Dim DossierTrouve As Outlook.MAPIFolder = Nothing
            ' Only folders with a non-null AddressBookName can match. This is the same marker the
            ' counting function uses.
            If Not _Dossier.AddressBookName Is Nothing Then
                ' String.Equals compares ordinally, so the path must match exactly, including case
                ' and separators.
                If _Dossier.FolderPath.Equals(strNomDossierCherche) Then
                    Return _Dossier
                End If
            End If

            For Each monDossier As Outlook.MAPIFolder In _Dossier.Folders
                DossierTrouve = ChercherDossierOutlook(strNomDossierCherche, monDossier)
                If Not DossierTrouve Is Nothing Then
                    Exit For
                End If
            Next

            Return DossierTrouve
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Inserts a Base_Valnenia element holding the server, the database and the contact id as the
    ''' first child of the root. The document must already have a root element, and any error leaves
    ''' it unchanged or partly built.
    ''' </summary>
    Private Sub AjouterBase(ByVal _XML As System.Xml.XmlDocument, ByVal _Id As Integer)
        Try
            Dim Parent As System.Xml.XmlElement : Parent = _XML.CreateElement("Base_Valnenia")
            ' PrependChild puts Base_Valnenia before any existing children of the root.
            ' DocumentElement must not be Nothing, otherwise the call throws and is silently
            ' ignored.
            _XML.DocumentElement.PrependChild(Parent)

            Dim ElementServeur As System.Xml.XmlElement : ElementServeur = _XML.CreateElement("Serveur")
            Dim ElementBase As System.Xml.XmlElement : ElementBase = _XML.CreateElement("Base")
            Dim ElementIdContact As System.Xml.XmlElement : ElementIdContact = _XML.CreateElement("IdContactValnenia")

            ' The server and database names come from _InformationsServeur. The id is written as
            ' decimal text, so 42 gives the text node "42".
            Dim ValeurServeur As System.Xml.XmlText : ValeurServeur = _XML.CreateTextNode(_InformationsServeur.DataSource)
            Dim ValeurBase As System.Xml.XmlText : ValeurBase = _XML.CreateTextNode(_InformationsServeur.Database)
            Dim ValeurIdContact As System.Xml.XmlText : ValeurIdContact = _XML.CreateTextNode(CStr(_Id))

            ' The three children are appended in a fixed order, Serveur, Base, then
            ' IdContactValnenia. A reader that relies on their order depends on this sequence.
            Parent.AppendChild(ElementServeur)
            Parent.AppendChild(ElementBase)
            Parent.AppendChild(ElementIdContact)

            ' Text nodes are attached after the elements are already in the tree. The DOM allows
            ' this, and the result is
            ' <Base_Valnenia><Serveur>…</Serveur><Base>…</Base><IdContactValnenia>42</IdContactValnenia></Base_Valnenia>.
            ElementServeur.AppendChild(ValeurServeur)
            ElementBase.AppendChild(ValeurBase)
            ElementIdContact.AppendChild(ValeurIdContact)


        Catch ex As Exception

        End Try
    End Sub

End Class
