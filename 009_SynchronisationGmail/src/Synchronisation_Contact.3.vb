' Synchronises one contact in either direction between an Outlook contact item, reached through
' the Redemption RDO library, and a row of the typed contacts dataset. The direction depends on
' which side was modified more recently. When the row wins, its non-null fields are copied onto
' the Outlook item, the ModificationOutlook flag for that contact is reset in SQL Server through
' the shared connection in InformationsOutlook, and the item is saved. When Outlook wins, every
' mapped field is copied into the row in memory, truncated to fixed widths, and missing categories
' are created in the categories table. Each update is appended to StrDernierLogContacts.
Imports System.IO
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data
Imports DevExpress.XtraScheduler
Imports Redemption
Partial Public Class Synchronisation_Contact
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration des variables"

#End Region

#Region "Fonctions"

#Region "Fonctions OutLook"

#Region "Fonctions de synchronisation"

    ''' <summary>
    ''' Returns True once one direction has been applied. It returns False, without touching either
    ''' side, when the contact is archived and archived contacts are excluded, or when Outlook is
    ''' newer but m_bln_PeutModifierContact is False. It also returns False after any exception
    ''' reaches the outer handler. maListeCategorie is read only in the row-to-Outlook direction, to
    ''' turn category ids into labels.
    ''' </summary>
    Private Function SynchroniserContactOutlook(ByVal m_ContactOutlook As RDOContactItem, _
                                                ByVal m_ContactValnenia As Dst_Contacts.CONTACTRow, _
                                                ByVal maListeCategorie As Dst_Contacts.CONTACT_CATEGORIESDataTable) As Boolean

        ' Any exception not caught by an inner block lands in the final handler, which shows the
        ' message and returns False, so one failing contact does not stop the caller.
        Try

            ' The row is skipped only when the option is off and Archive is both non-null and
            ' True. A null Archive counts as not archived.
            If InformationsOutlook.blnSynchroniserContactsArchives = False AndAlso m_ContactValnenia.IsArchiveNull = False AndAlso m_ContactValnenia.Archive = True Then

                ' False here means nothing was changed on either side.
                Return False

            End If

            ' False keeps the row-to-Outlook direction. True switches to Outlook-to-row.
            Dim blnPrend_Donnees_Outlook As Boolean = False

            'Teste la date de derniere modif :
            If m_ContactValnenia.IsDateModifNull Then

                ' A row with no modification date always loses to Outlook, so its fields are
                ' filled from the item.
                blnPrend_Donnees_Outlook = True

            Else

                ' The comparison is strict. For example, DateModif 10:00 against an Outlook change
                ' at 10:05 takes Outlook's data, while equal times keep the row as the source.
                If m_ContactValnenia.DateModif < m_ContactOutlook.LastModificationTime Then

                    blnPrend_Donnees_Outlook = True

                End If

            End If

            If blnPrend_Donnees_Outlook = False Then

                'On n'actualise les données d'outlook avec celles d'valnenia SEULEMENT si elles ne sont pas nulles cote Valnenia
                'L'inverse n'est peut pas vrai. Donc, les données présentes cote Outlest mais pas cote Valnenia ne sont pas écrasées

                'Informations sur le contact
                'Titre
                If Not m_ContactValnenia.IsAffiche_CommeNull Then m_ContactOutlook.FileAs = m_ContactValnenia.Affiche_Comme
                ' Each assignment follows the same rule: a null column leaves the Outlook property
                ' untouched rather than clearing it.
                If Not m_ContactValnenia.IsNomNull Then m_ContactOutlook.LastName = m_ContactValnenia.Nom
                If Not m_ContactValnenia.IsPrenomNull Then m_ContactOutlook.FirstName = m_ContactValnenia.Prenom
                If Not m_ContactValnenia.IsTitreNull Then m_ContactOutlook.Title = m_ContactValnenia.Titre
                If Not m_ContactValnenia.IsServiceNull Then m_ContactOutlook.Department = m_ContactValnenia.Service
                If Not m_ContactValnenia.IsSocieteNull Then m_ContactOutlook.CompanyName = m_ContactValnenia.Societe
                If Not m_ContactValnenia.IsBureauNull Then m_ContactOutlook.OfficeLocation = m_ContactValnenia.Bureau
                If Not m_ContactValnenia.IsFonctionNull Then m_ContactOutlook.Profession = m_ContactValnenia.Fonction
                If Not m_ContactValnenia.IsTel_DomicileNull Then m_ContactOutlook.HomeTelephoneNumber = m_ContactValnenia.Tel_Domicile
                If Not m_ContactValnenia.IsTel_Domicile_2Null Then m_ContactOutlook.Home2TelephoneNumber = m_ContactValnenia.Tel_Domicile_2
                If Not m_ContactValnenia.IsTel_BureauNull Then m_ContactOutlook.BusinessTelephoneNumber = m_ContactValnenia.Tel_Bureau
                If Not m_ContactValnenia.IsTel_Bureau_2Null Then m_ContactOutlook.Business2TelephoneNumber = m_ContactValnenia.Tel_Bureau_2
                If Not m_ContactValnenia.IsTel_MobileNull Then m_ContactOutlook.MobileTelephoneNumber = m_ContactValnenia.Tel_Mobile
                If Not m_ContactValnenia.IsTel_TelecopieNull Then m_ContactOutlook.BusinessFaxNumber = m_ContactValnenia.Tel_Telecopie
                If Not m_ContactValnenia.IsTel_Telecopie_2Null Then m_ContactOutlook.OtherFaxNumber = m_ContactValnenia.Tel_Telecopie_2
                If Not m_ContactValnenia.IsTel_PrincipalNull Then m_ContactOutlook.PrimaryTelephoneNumber = m_ContactValnenia.Tel_Principal
                If Not m_ContactValnenia.IsMail_1Null Then
                    m_ContactOutlook.Email1Address = m_ContactValnenia.Mail_1
                End If

                If Not m_ContactValnenia.IsMail_2Null Then m_ContactOutlook.Email2Address = m_ContactValnenia.Mail_2
                If Not m_ContactValnenia.IsMail_3Null Then m_ContactOutlook.Email3Address = m_ContactValnenia.Mail_3
                If Not m_ContactValnenia.IsPageWebNull Then m_ContactOutlook.WebPage = m_ContactValnenia.PageWeb
                ' The address type is the transport: the addresses kept here are plain SMTP addresses.
                If m_ContactValnenia.IsTypeMailNull = False Then m_ContactOutlook.Email1AddressType = "SMTP"
                If Not m_ContactValnenia.IsRue_BureauNull Then m_ContactOutlook.BusinessAddressStreet = m_ContactValnenia.Rue_Bureau
                If Not m_ContactValnenia.IsRue_DomicileNull Then m_ContactOutlook.HomeAddressStreet = m_ContactValnenia.Rue_Domicile
                If Not m_ContactValnenia.IsRue_AutreNull Then m_ContactOutlook.OtherAddressStreet = m_ContactValnenia.Rue_Autre
                If Not m_ContactValnenia.IsCP_BureauNull Then m_ContactOutlook.BusinessAddressPostalCode = m_ContactValnenia.CP_Bureau
                If Not m_ContactValnenia.IsCP_DomicileNull Then m_ContactOutlook.HomeAddressPostalCode = m_ContactValnenia.CP_Domicile
                If Not m_ContactValnenia.IsCP_AutreNull Then m_ContactOutlook.OtherAddressPostalCode = m_ContactValnenia.CP_Autre
                If Not m_ContactValnenia.IsVille_BureauNull Then m_ContactOutlook.BusinessAddressCity = m_ContactValnenia.Ville_Bureau
                If Not m_ContactValnenia.IsVille_DomicileNull Then m_ContactOutlook.HomeAddressCity = m_ContactValnenia.Ville_Domicile
                If Not m_ContactValnenia.IsVille_AutreNull Then m_ContactOutlook.OtherAddressCity = m_ContactValnenia.Ville_Autre
                If Not m_ContactValnenia.IsDept_BureauNull Then m_ContactOutlook.BusinessAddressState = m_ContactValnenia.Dept_Bureau
                If Not m_ContactValnenia.IsDept_DomicileNull Then m_ContactOutlook.HomeAddressState = m_ContactValnenia.Dept_Domicile
                If Not m_ContactValnenia.IsDept_AutreNull Then m_ContactOutlook.OtherAddressState = m_ContactValnenia.Dept_Autre
                If Not m_ContactValnenia.IsAdresse_IMNull Then m_ContactOutlook.IMAddress = m_ContactValnenia.Adresse_IM

                ' The Notes column is written to the RTF body, and the reverse direction reads
                ' RTFBody back into Notes, so the column holds RTF in both directions.
                If Not m_ContactValnenia.IsNotesNull Then m_ContactOutlook.RTFBody = m_ContactValnenia.Notes
                If Not m_ContactValnenia.IsCategoriesNull Then

                    ' Categories are stored as "#id#;" tokens. Splitting "#3#;#12#;" on ";" gives
                    ' "#3#", "#12#" and a trailing empty entry.
                    Dim strCategories As String() = m_ContactValnenia.Categories.Split(";"c)
                    Dim strListeLibelle As String = ""

                    'Recupere les categories dans la base :
                    For compt = 0 To strCategories.GetUpperBound(0)

                        ' Removing every "#" leaves the bare id. The empty token produced by the
                        ' trailing ";" is skipped by the next test.
                        Dim strIdCategorie As String = strCategories(compt).Replace("#", "")

                        If strIdCategorie <> "" Then

                            Dim MaCat As Dst_Contacts.CONTACT_CATEGORIESRow
                            ' CInt throws on a token that is not numeric. The outer handler
                            ' catches that, and the function returns False before anything is
                            ' saved.
                            MaCat = maListeCategorie.FindById(CInt(strIdCategorie))

                            ' An id with no row in the passed category table is dropped silently.
                            ' The remaining labels are still written.
                            If Not MaCat Is Nothing Then

                                ' Each label gets a trailing separator. For example, ids 3 and 12
                                ' labelled "Client" and "Fournisseur" give "Client;Fournisseur;".
                                strListeLibelle &= MaCat.Libelle & ";"

                            End If

                        End If

                    Next

                    ' This replaces the item's whole category list, including categories that
                    ' exist only in Outlook.
                    m_ContactOutlook.Categories = strListeLibelle

                End If

                'On actualise la photo seulement si elle existe en base
                If Not m_ContactValnenia.IsImageNull Then

                    Dim MonCheminTemp As String
                    Dim MonImageDsValnenia As Byte()

                    Try

                        ' The picture goes through a file because AddPicture takes a file path.
                        ' The folder comes from the TEMP environment variable.
                        MonCheminTemp = Environment.GetEnvironmentVariable("TEMP")
                        MonImageDsValnenia = m_ContactValnenia.Image

                        ' Image.FromStream needs its stream to stay open for the image's lifetime.
                        ' Both objects share this Using block, so the stream is still alive when
                        ' the image is saved below.
                        Using stream = New System.IO.MemoryStream(MonImageDsValnenia), imageContact As Image = Image.FromStream(stream)


                        'Suppression de tous les caracteres invalide avant la sauvegarde :
                        Dim strFullName As String = m_ContactOutlook.FullName
                        ' Every character that cannot appear in a file name is removed from the
                        ' full name, one occurrence at a time. For example, "Dupont/Jean" becomes
                        ' "DupontJean".
                        For Each c In Path.GetInvalidFileNameChars
                            While strFullName.IndexOf(c) <> -1
                                strFullName = strFullName.Remove(strFullName.IndexOf(c), 1)
                            End While
                        Next

                        ' Together with the space removal on the next line, "Jean Dupont" gives a
                        ' file named "ImageContactJeanDupont.jpg" in the temp folder.
                        Dim MonChemainFichier As String = Path.Combine(MonCheminTemp, "ImageContact" & strFullName & ".jpg")
                        MonChemainFichier = MonChemainFichier.Replace(" ", "")
                        imageContact.Save(MonChemainFichier)
                        ' The picture is attached from the temporary file. Nothing here deletes
                        ' that file afterwards.
                        m_ContactOutlook.AddPicture(MonChemainFichier)
                        End Using

                    Catch ex As Exception

                        ' A photo failure is only reported. Execution continues, so the flag reset
                        ' and the Save below still run.
                        XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & ControlChars.NewLine _
                                                  & ControlChars.NewLine & ex.Message, "Fonctions Outlook [SyncrhoniserContactOutlook]", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End Try

                Else

                    ' With no image in the row, any picture on the Outlook item is removed. Unlike
                    ' the text fields, a null here does clear the Outlook side.
                    m_ContactOutlook.RemovePicture()

                End If

                ' The connection is shared through InformationsOutlook. It is opened only when not
                ' already open, and the Finally block below closes it.
                If InformationsOutlook.sqlConnexion.State <> Data.ConnectionState.Open Then InformationsOutlook.sqlConnexion.Open()

                Try

                    ' Resets ModificationOutlook to 0 for this contact only. The id is passed as a
                    ' parameter, and the 0 is a literal concatenated into the text.
                    Dim StrModif As String = "UPDATE CONTACT SET " & "ModificationOutlook = " & 0 & " " & "WHERE IdContact = @IdContact"

                    Dim SqlCmd As SqlCommand
                    SqlCmd = New SqlCommand(StrModif, InformationsOutlook.sqlConnexion)
                    SqlCmd.Parameters.AddWithValue("@IdContact", m_ContactValnenia.IdContact)
                    ' Any failure of this update is swallowed by the empty Catch. The Outlook item
                    ' is still saved afterwards.
                    SqlCmd.ExecuteNonQuery()

                Catch ex As Exception

                Finally

                    ' The connection is closed even when it was already open on entry.
                    If InformationsOutlook.sqlConnexion.State <> Data.ConnectionState.Closed Then InformationsOutlook.sqlConnexion.Close()

                End Try

                ' None of the property changes above reach the Outlook store until this Save.
                m_ContactOutlook.Save()
                ' The row indexer plus ToString turns a null Affiche_Comme into an empty name
                ' instead of throwing.
                StrDernierLogContacts.Append("Mise à jour du contact [" & m_ContactValnenia("Affiche_Comme").ToString & "] de Valnenia vers Outlook." & vbCrLf)

            Else

                ' When Outlook is newer and row modification is not allowed, neither side changes
                ' and False is returned.
                If m_bln_PeutModifierContact = False Then

                    Return False

                End If

                'Donnee set vers valnenia

                '------------------------------------------------------------------------------------------------
                'Informations sur la sychronisation

                'Creation ou recuperation de la clef de reference Outlook
                If m_ContactOutlook.EntryID Is Nothing Then

                    ' A missing EntryID is stored as an empty string rather than DBNull.
                    m_ContactValnenia.OutlookId = String.Empty

                ElseIf m_ContactOutlook.EntryID.ToString.Length <= 255 Then

                    ' The id is stored whole when it is at most 255 characters. Longer ids are cut
                    ' to their first 255 characters.
                    m_ContactValnenia.OutlookId = m_ContactOutlook.EntryID

                Else

                    m_ContactValnenia.OutlookId = m_ContactOutlook.EntryID.ToString.Substring(0, 255)

                End If

                '------------------------------------------------------------------------------------------------
                'Informations sur le contact
                'Titre
                If m_ContactOutlook.FileAs Is Nothing Then

                    ' FileAs and LastName never become DBNull. A missing value gets this
                    ' placeholder text instead, and the optional fields below get DBNull.
                    m_ContactValnenia.Affiche_Comme = "?(Contact Inconnu)"

                ElseIf m_ContactOutlook.FileAs.Length <= 255 Then

                    m_ContactValnenia.Affiche_Comme = m_ContactOutlook.FileAs

                Else

                    m_ContactValnenia.Affiche_Comme = m_ContactOutlook.FileAs.Substring(0, 255)

                End If

                'Nom
                If m_ContactOutlook.LastName Is Nothing Then

                    m_ContactValnenia.Nom = "?(Contact Inconnu)"

                ElseIf m_ContactOutlook.LastName.Length <= 255 Then

                    m_ContactValnenia.Nom = m_ContactOutlook.LastName

                Else

                    m_ContactValnenia.Nom = m_ContactOutlook.LastName.Substring(0, 255)

                End If

                'Prenom
                If m_ContactOutlook.FirstName Is Nothing Then

                    ' From here on, the fields are written through the row indexer so that DBNull
                    ' can be assigned to optional columns.
                    m_ContactValnenia("Prenom") = DBNull.Value

                ElseIf m_ContactOutlook.FirstName.Length <= 255 Then

                    m_ContactValnenia("Prenom") = m_ContactOutlook.FirstName

                Else

                    m_ContactValnenia("Prenom") = m_ContactOutlook.FirstName.Substring(0, 255)

                End If

                'Titre
                If m_ContactOutlook.Title Is Nothing Then

                    m_ContactValnenia("Titre") = DBNull.Value

                ElseIf m_ContactOutlook.Title.Length <= 10 Then

                    ' The title is limited to 10 characters. For example, "Professeur honoraire"
                    ' is stored as "Professeur".
                    m_ContactValnenia("Titre") = m_ContactOutlook.Title

                Else

                    m_ContactValnenia("Titre") = m_ContactOutlook.Title.Substring(0, 10)

                End If

                'Service
                If m_ContactOutlook.Department Is Nothing Then

                    m_ContactValnenia("Service") = DBNull.Value

                ElseIf m_ContactOutlook.Department.Length <= 50 Then

                    ' Department, office, profession, city, state and IM address are cut at 50
                    ' characters. Names, company, e-mails, web page and streets are cut at 255.
                    m_ContactValnenia("Service") = m_ContactOutlook.Department

                Else

                    m_ContactValnenia("Service") = m_ContactOutlook.Department.Substring(0, 50)

                End If

                'Société
                If m_ContactOutlook.CompanyName Is Nothing Then

                    m_ContactValnenia("Societe") = DBNull.Value

                ElseIf m_ContactOutlook.CompanyName.Length <= 255 Then

                    m_ContactValnenia("Societe") = m_ContactOutlook.CompanyName

                Else

                    m_ContactValnenia("Societe") = m_ContactOutlook.CompanyName.Substring(0, 255)

                End If

                'Bureau
                If m_ContactOutlook.OfficeLocation Is Nothing Then

                    m_ContactValnenia("Bureau") = DBNull.Value

                ElseIf m_ContactOutlook.OfficeLocation.Length <= 50 Then

                    m_ContactValnenia("Bureau") = m_ContactOutlook.OfficeLocation

                Else

                    m_ContactValnenia("Bureau") = m_ContactOutlook.OfficeLocation.Substring(0, 50)

                End If

                'Fonction
                If m_ContactOutlook.Profession Is Nothing Then

                    m_ContactValnenia("Fonction") = DBNull.Value

                ElseIf m_ContactOutlook.Profession.Length <= 50 Then

                    m_ContactValnenia("Fonction") = m_ContactOutlook.Profession

                Else

                    m_ContactValnenia("Fonction") = m_ContactOutlook.Profession.Substring(0, 50)

                End If

                'Telephone
                'Telephone domicile
                If m_ContactOutlook.HomeTelephoneNumber Is Nothing Then

                    m_ContactValnenia("Tel_Domicile") = DBNull.Value

                ElseIf m_ContactOutlook.HomeTelephoneNumber.Length <= 25 Then

                    ' Every telephone and fax number is cut at 25 characters.
                    m_ContactValnenia("Tel_Domicile") = m_ContactOutlook.HomeTelephoneNumber

                Else

                    m_ContactValnenia("Tel_Domicile") = m_ContactOutlook.HomeTelephoneNumber.Substring(0, 25)

                End If

                'Telephone domicile 2
                If m_ContactOutlook.Home2TelephoneNumber Is Nothing Then

                    m_ContactValnenia("Tel_Domicile_2") = DBNull.Value

                ElseIf m_ContactOutlook.Home2TelephoneNumber.Length <= 25 Then

                    m_ContactValnenia("Tel_Domicile_2") = m_ContactOutlook.Home2TelephoneNumber

                Else

                    m_ContactValnenia("Tel_Domicile_2") = m_ContactOutlook.Home2TelephoneNumber.Substring(0, 25)

                End If

                'Telephone bureau
                If m_ContactOutlook.BusinessTelephoneNumber Is Nothing Then

                    m_ContactValnenia("Tel_Bureau") = DBNull.Value

                ElseIf m_ContactOutlook.BusinessTelephoneNumber.Length <= 25 Then

                    m_ContactValnenia("Tel_Bureau") = m_ContactOutlook.BusinessTelephoneNumber

                Else

                    m_ContactValnenia("Tel_Bureau") = m_ContactOutlook.BusinessTelephoneNumber.Substring(0, 25)

                End If

                'Telephone bureau 2
                If m_ContactOutlook.Business2TelephoneNumber Is Nothing Then

                    m_ContactValnenia("Tel_Bureau_2") = DBNull.Value

                ElseIf m_ContactOutlook.Business2TelephoneNumber.Length <= 25 Then

                    m_ContactValnenia("Tel_Bureau_2") = m_ContactOutlook.Business2TelephoneNumber

                Else

                    m_ContactValnenia("Tel_Bureau_2") = m_ContactOutlook.Business2TelephoneNumber.Substring(0, 25)

                End If

                'Telephone mobile
                If m_ContactOutlook.MobileTelephoneNumber Is Nothing Then

                    m_ContactValnenia("Tel_Mobile") = DBNull.Value

                ElseIf m_ContactOutlook.MobileTelephoneNumber.Length <= 25 Then

                    m_ContactValnenia("Tel_Mobile") = m_ContactOutlook.MobileTelephoneNumber

                Else

                    m_ContactValnenia("Tel_Mobile") = m_ContactOutlook.MobileTelephoneNumber.Substring(0, 25)

                End If

                'Telephone fax
                If m_ContactOutlook.BusinessFaxNumber Is Nothing Then

                    m_ContactValnenia("Tel_Telecopie") = DBNull.Value

                ElseIf m_ContactOutlook.BusinessFaxNumber.Length <= 25 Then

                    m_ContactValnenia("Tel_Telecopie") = m_ContactOutlook.BusinessFaxNumber

                Else

                    m_ContactValnenia("Tel_Telecopie") = m_ContactOutlook.BusinessFaxNumber.Substring(0, 25)

                End If

                'Telephone fax 2
                If m_ContactOutlook.OtherFaxNumber Is Nothing Then

                    m_ContactValnenia("Tel_Telecopie_2") = DBNull.Value

                ElseIf m_ContactOutlook.OtherFaxNumber.Length <= 25 Then

                    m_ContactValnenia("Tel_Telecopie_2") = m_ContactOutlook.OtherFaxNumber

                Else

                    m_ContactValnenia("Tel_Telecopie_2") = m_ContactOutlook.OtherFaxNumber.Substring(0, 25)

                End If

                'Telephone principal
                If m_ContactOutlook.PrimaryTelephoneNumber Is Nothing Then

                    m_ContactValnenia("Tel_Principal") = DBNull.Value

                ElseIf m_ContactOutlook.PrimaryTelephoneNumber.Length <= 25 Then

                    m_ContactValnenia("Tel_Principal") = m_ContactOutlook.PrimaryTelephoneNumber

                Else

                    m_ContactValnenia("Tel_Principal") = m_ContactOutlook.PrimaryTelephoneNumber.Substring(0, 25)

                End If

                'E-mail
                If m_ContactOutlook.Email1Address Is Nothing Then

                    ' Unlike the other direction, a missing Outlook value here clears the row's
                    ' column.
                    m_ContactValnenia("Mail_1") = DBNull.Value

                ElseIf m_ContactOutlook.Email1Address.Length <= 255 Then

                    m_ContactValnenia("Mail_1") = m_ContactOutlook.Email1Address

                Else

                    m_ContactValnenia("Mail_1") = m_ContactOutlook.Email1Address.Substring(0, 255)

                End If

                'E-mail2
                If m_ContactOutlook.Email2Address Is Nothing Then

                    m_ContactValnenia("Mail_2") = DBNull.Value

                ElseIf m_ContactOutlook.Email2Address.Length <= 255 Then

                    m_ContactValnenia("Mail_2") = m_ContactOutlook.Email2Address

                Else

                    m_ContactValnenia("Mail_2") = m_ContactOutlook.Email2Address.Substring(0, 255)

                End If

                'E-mail3
                If m_ContactOutlook.Email3Address Is Nothing Then

                    m_ContactValnenia("Mail_3") = DBNull.Value

                ElseIf m_ContactOutlook.Email3Address.Length <= 255 Then

                    m_ContactValnenia("Mail_3") = m_ContactOutlook.Email3Address

                Else

                    m_ContactValnenia("Mail_3") = m_ContactOutlook.Email3Address.Substring(0, 255)

                End If


                ' This second write decides Mail_1. An address of type "EX" is cleared. Any other
                ' address keeps the value set just above.
                If m_ContactOutlook.Email1AddressType = "EX" Then
                    m_ContactValnenia("Mail_1") = DBNull.Value
                Else
                    m_ContactValnenia("Mail_1") = IIf(m_ContactOutlook.Email1Address Is Nothing, _
                                                          DBNull.Value, _
                                                          m_ContactValnenia("Mail_1"))
                End If

                'Page web
                If m_ContactOutlook.WebPage Is Nothing Then

                    m_ContactValnenia("PageWeb") = DBNull.Value

                ElseIf m_ContactOutlook.WebPage.Length <= 255 Then

                    m_ContactValnenia("PageWeb") = m_ContactOutlook.WebPage

                Else

                    m_ContactValnenia("PageWeb") = m_ContactOutlook.WebPage.Substring(0, 255)

                End If

                'Rue
                'bureau
                If m_ContactOutlook.BusinessAddressStreet Is Nothing Then

                    m_ContactValnenia("Rue_Bureau") = DBNull.Value

                ElseIf m_ContactOutlook.BusinessAddressStreet.Length <= 255 Then

                    m_ContactValnenia("Rue_Bureau") = m_ContactOutlook.BusinessAddressStreet

                Else

                    m_ContactValnenia("Rue_Bureau") = m_ContactOutlook.BusinessAddressStreet.Substring(0, 255)

                End If

                'Domicile
                If m_ContactOutlook.HomeAddressStreet Is Nothing Then

                    m_ContactValnenia("Rue_Domicile") = DBNull.Value

                ElseIf m_ContactOutlook.HomeAddressStreet.Length <= 255 Then

                    m_ContactValnenia("Rue_Domicile") = m_ContactOutlook.HomeAddressStreet

                Else

                    m_ContactValnenia("Rue_Domicile") = m_ContactOutlook.HomeAddressStreet.Substring(0, 255)

                End If

                'Autre
                If m_ContactOutlook.OtherAddressStreet Is Nothing Then

                    m_ContactValnenia("Rue_Autre") = DBNull.Value

                ElseIf m_ContactOutlook.OtherAddressStreet.Length <= 255 Then

                    m_ContactValnenia("Rue_Autre") = m_ContactOutlook.OtherAddressStreet

                Else

                    m_ContactValnenia("Rue_Autre") = m_ContactOutlook.OtherAddressStreet.Substring(0, 255)

                End If

                'Code postal
                'bureau
                If m_ContactOutlook.BusinessAddressPostalCode Is Nothing Then

                    m_ContactValnenia("CP_Bureau") = DBNull.Value

                ElseIf m_ContactOutlook.BusinessAddressPostalCode.Length <= 8 Then

                    ' Postal codes are limited to 8 characters. For example, a 10-character code
                    ' keeps only its first 8 characters.
                    m_ContactValnenia("CP_Bureau") = m_ContactOutlook.BusinessAddressPostalCode

                Else

                    m_ContactValnenia("CP_Bureau") = m_ContactOutlook.BusinessAddressPostalCode.Substring(0, 8)

                End If

                'Domicile
                If m_ContactOutlook.HomeAddressPostalCode Is Nothing Then

                    m_ContactValnenia("CP_Domicile") = DBNull.Value

                ElseIf m_ContactOutlook.HomeAddressPostalCode.Length <= 8 Then

                    m_ContactValnenia("CP_Domicile") = m_ContactOutlook.HomeAddressPostalCode

                Else

                    m_ContactValnenia("CP_Domicile") = m_ContactOutlook.HomeAddressPostalCode.Substring(0, 8)

                End If

                'Autre
                If m_ContactOutlook.OtherAddressPostalCode Is Nothing Then

                    m_ContactValnenia("CP_Autre") = DBNull.Value

                ElseIf m_ContactOutlook.OtherAddressPostalCode.Length <= 8 Then

                    m_ContactValnenia("CP_Autre") = m_ContactOutlook.OtherAddressPostalCode

                Else

                    m_ContactValnenia("CP_Autre") = m_ContactOutlook.OtherAddressPostalCode.Substring(0, 8)

                End If

                ' The postal address type is set only when the mailing address equals the business
                ' or home address. Otherwise both type columns keep their previous values.
                If Not m_ContactOutlook.MailingAddress Is Nothing Then
                    If m_ContactOutlook.MailingAddress = m_ContactOutlook.BusinessAddress Then
                        ' Business is tested first, so when the business and home addresses are
                        ' identical the type is 0.
                        m_ContactValnenia("Type_AdressePostale") = 0
                        m_ContactValnenia("TypeAdresse") = 0

                    ElseIf m_ContactOutlook.MailingAddress = m_ContactOutlook.HomeAddress Then
                        m_ContactValnenia("Type_AdressePostale") = 1
                        m_ContactValnenia("TypeAdresse") = 1
                    End If

                End If

                ' Stamping the row with the current time makes it newer than the Outlook item as
                ' it stood during this sync.
                m_ContactValnenia("DateModif") = Now

                'Ville
                'bureau
                If m_ContactOutlook.BusinessAddressCity Is Nothing Then

                    m_ContactValnenia("Ville_Bureau") = DBNull.Value

                ElseIf m_ContactOutlook.BusinessAddressCity.Length <= 50 Then

                    m_ContactValnenia("Ville_Bureau") = m_ContactOutlook.BusinessAddressCity

                Else

                    m_ContactValnenia("Ville_Bureau") = m_ContactOutlook.BusinessAddressCity.Substring(0, 50)

                End If

                'Domicile
                If m_ContactOutlook.HomeAddressCity Is Nothing Then

                    m_ContactValnenia("Ville_Domicile") = DBNull.Value

                ElseIf m_ContactOutlook.HomeAddressCity.Length <= 50 Then

                    m_ContactValnenia("Ville_Domicile") = m_ContactOutlook.HomeAddressCity

                Else

                    m_ContactValnenia("Ville_Domicile") = m_ContactOutlook.HomeAddressCity.Substring(0, 50)

                End If

                'Autre
                If m_ContactOutlook.OtherAddressCity Is Nothing Then

                    m_ContactValnenia("Ville_Autre") = DBNull.Value

                ElseIf m_ContactOutlook.OtherAddressCity.Length <= 50 Then

                    m_ContactValnenia("Ville_Autre") = m_ContactOutlook.OtherAddressCity

                Else

                    m_ContactValnenia("Ville_Autre") = m_ContactOutlook.OtherAddressCity.Substring(0, 50)

                End If

                'Departement
                'bureau
                If m_ContactOutlook.BusinessAddressState Is Nothing Then

                    m_ContactValnenia("Dept_Bureau") = DBNull.Value

                ElseIf m_ContactOutlook.BusinessAddressState.Length <= 50 Then

                    m_ContactValnenia("Dept_Bureau") = m_ContactOutlook.BusinessAddressState

                Else

                    m_ContactValnenia("Dept_Bureau") = m_ContactOutlook.BusinessAddressState.Substring(0, 50)

                End If

                'Domicile
                If m_ContactOutlook.HomeAddressState Is Nothing Then

                    m_ContactValnenia("Dept_Domicile") = DBNull.Value

                ElseIf m_ContactOutlook.HomeAddressState.Length <= 50 Then

                    m_ContactValnenia("Dept_Domicile") = m_ContactOutlook.HomeAddressState

                Else

                    m_ContactValnenia("Dept_Domicile") = m_ContactOutlook.HomeAddressState.Substring(0, 50)

                End If

                'Autre
                If m_ContactOutlook.OtherAddressState Is Nothing Then

                    m_ContactValnenia("Dept_Autre") = DBNull.Value

                ElseIf m_ContactOutlook.OtherAddressState.Length <= 50 Then

                    m_ContactValnenia("Dept_Autre") = m_ContactOutlook.OtherAddressState

                Else

                    m_ContactValnenia("Dept_Autre") = m_ContactOutlook.OtherAddressState.Substring(0, 50)

                End If

                If m_ContactOutlook.IMAddress Is Nothing Then

                    m_ContactValnenia("Adresse_IM") = DBNull.Value

                ElseIf m_ContactOutlook.IMAddress.Length <= 50 Then

                    m_ContactValnenia("Adresse_IM") = m_ContactOutlook.IMAddress

                Else

                    m_ContactValnenia("Adresse_IM") = m_ContactOutlook.IMAddress.Substring(0, 50)

                End If

                ' With no categories on the Outlook item, the column becomes DBNull rather than an
                ' empty string.
                If m_ContactOutlook.Categories Is Nothing Then

                    m_ContactValnenia("Categories") = DBNull.Value

                Else

                    ' Outlook labels are split on ";". Each label is trimmed, and blank entries
                    ' are skipped.
                    Dim strCategories As String() = m_ContactOutlook.Categories.Split(";"c)
                    Dim strCategoriesBase As String = ""

                    'Recupere les categories dans la base :
                    Dim MonRand As Random = New Random
                    ' A fresh copy of the categories table is loaded here, independent of the
                    ' maListeCategorie parameter.
                    Dim MaListeCategories As Dst_Contacts.CONTACT_CATEGORIESDataTable = New Dst_Contacts.CONTACT_CATEGORIESDataTable
                    Dim MonAdaptCat As New Synchronisation_Gmail.Dst_ContactsTableAdapters.CONTACT_CATEGORIESTableAdapter
                    MonAdaptCat.Fill(MaListeCategories)

                    For compt = 0 To strCategories.GetUpperBound(0)

                        Dim LeLibelle As String = strCategories(compt).Trim
                        If LeLibelle = "" Then Continue For
                        ' Labels are matched on the exact Libelle value. The label is passed
                        ' through DoubleQuote before being placed inside the quoted filter
                        ' expression.
                        Dim MaCat() As DataRow = MaListeCategories.Select("Libelle = '" & DoubleQuote(LeLibelle) & "'")
                        Dim LeId As Integer = 0

                        If MaCat.Length > 0 Then

                            ' When several categories share a label, the first match's id is used.
                            LeId = CInt(MaCat(0).Item("Id"))

                        Else

                            'Creation automatique de la categorie
                            Dim MaNouvelleCat As Dst_Contacts.CONTACT_CATEGORIESRow = MaListeCategories.NewCONTACT_CATEGORIESRow
                            MaNouvelleCat.Libelle = LeLibelle
                            ' A new category gets an opaque colour with random red, green and blue
                            ' components.
                            MaNouvelleCat.Couleur = Color.FromArgb(255, MonRand.Next(0, 255), MonRand.Next(0, 255), MonRand.Next(0, 255)).ToArgb
                            MaListeCategories.AddCONTACT_CATEGORIESRow(MaNouvelleCat)

                            'Mise a jour
                            MonAdaptCat.Update(MaListeCategories)
                            ' The new row stays in MaListeCategories, so a label repeated later in
                            ' the same list matches it instead of creating a duplicate.
                            ' "Client;Client" gives the same id twice.
                            LeId = MaNouvelleCat.Id

                        End If

                        ' This writes the same "#id#;" format that the Valnenia-to-Outlook branch
                        ' parses. For example, ids 3 and 12 give "#3#;#12#;".
                        strCategoriesBase &= "#" & LeId.ToString & "#" & ";"

                    Next

                    ' The token string fully replaces the previous category list of the row.
                    m_ContactValnenia("Categories") = strCategoriesBase

                End If

                ' The RTF body is copied without length or null checks, unlike the fields above.
                m_ContactValnenia("Notes") = m_ContactOutlook.RTFBody

                '------------------------------------------------------------------------------------------------
                'Informations complémentaires
                m_ContactValnenia("Archive") = False
                ' Every Outlook-to-row update sets the row as not archived and records the current
                ' user as its creator, whatever was stored before.
                m_ContactValnenia("LoginCreateur") = InformationsOutlook.strUtilisateurEnCours
                ' Personal, private and confidential sensitivity all mark the contact as private.
                ' Normal and any other value clear the flag.
                Select Case m_ContactOutlook.Sensitivity
                    Case rdoSensitivity.olPersonal, rdoSensitivity.olPrivate, rdoSensitivity.olConfidential
                        m_ContactValnenia("ContactPrive") = True
                    Case Else
                        m_ContactValnenia("ContactPrive") = False
                End Select
                '------------------------------------------------------------------------------------------------
                'Photos 
                If m_ContactOutlook.HasPicture Then

                    ' A picture is imported only when the item reports one and has at least one
                    ' attachment. The attachment is looked up by the name ContactPicture.jpg.
                    Dim monAttachments As Redemption.RDOAttachments = m_ContactOutlook.Attachments

                    Try

                        If monAttachments.Count >= 1 Then

                            Dim MonCheminTemp As String = Environment.GetEnvironmentVariable("TEMP")
                            ' The temporary file is named after the EntryID. An existing file with
                            ' that name is deleted first so the export starts clean.
                            Dim MonChemainFichier As String = Path.Combine(MonCheminTemp, m_ContactOutlook.EntryID & ".jpg")
                            If File.Exists(MonChemainFichier) = True Then File.Delete(MonChemainFichier)
                            monAttachments.Item("ContactPicture.jpg").SaveAsFile(MonChemainFichier)

                            Dim ImageSortie As Byte() = Nothing

                            Using ms As New MemoryStream()
                                ' The inner Using disposes the image, which releases the lock that
                                ' Image.FromFile holds on the file. The picture is re-encoded as
                                ' JPEG into memory.
                                Using img = Image.FromFile(MonChemainFichier)
                                    img.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                                End Using
                                ' The buffer is sized to the stream length, and the stream is
                                ' rewound to its start so the whole JPEG is copied.
                                ImageSortie = New Byte(CInt(ms.Length) - 1) {}
                                ms.Position = 0
                                ms.Read(ImageSortie, 0, CInt(ms.Length))
                                ms.Close()
                            End Using

                            ' If any step of the export fails, the empty Catch leaves the row's
                            ' previous image in place.
                            m_ContactValnenia("Image") = ImageSortie

                        End If

                    Catch ex As Exception

                    End Try

                Else

                    ' With no picture on the Outlook item, the row's image is cleared.
                    m_ContactValnenia.Image = Nothing

                End If

                ' The row is only changed in memory here. Nothing in this function writes the
                ' contact row to the database.
                StrDernierLogContacts.Append("Mise à jour du contact [" & m_ContactOutlook.FileAs & "] de Outlook vers Valnenia." & vbCrLf)

            End If

            ' Reached after either direction completes.
            Return True

        Catch ex As Exception

            ' The error is shown with an information icon, and False tells the caller this contact
            ' was not synchronised.
            XtraMessageBox.Show(ex.Message, "SyncrhoniserContactOutlook", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try

    End Function

#End Region

#End Region

#End Region


End Class
