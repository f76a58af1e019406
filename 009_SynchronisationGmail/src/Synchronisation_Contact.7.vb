' Copies one Google contact into a row of a typed contacts dataset, and optionally into
' interlocutor rows of the same dataset, field group by field group: display name, name parts,
' e-mails, phones, postal addresses, organisation, notes and photo. The only routine,
' MajContactValnenia, writes into the row it is given and reads form-level state: the
' synchronisation options in mOptionsSynchroContactGmail, the category filter flags, the
' Dst_Contacts1 dataset, the RtfTmp rich edit control, cr and AuthToken for photo retrieval, and
' StrDernierLogContacts for logging. Any exception stops the mapping where it occurs, is appended
' to that log and is shown in a message box instead of being rethrown.
#Region "Imports"

Imports System.IO
Imports System.Text
Imports Google.GData.Contacts
Imports Google.GData.Client
Imports Google.GData.Extensions
Imports Google.Contacts
Imports DevExpress.XtraRichEdit

#End Region ' Imports

Partial Public Class Synchronisation_Contact
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

#End Region ' Declarations

#Region "Maj Contact Adresse Valnenia"
    ''' <summary>
    ''' Fills NewContactRow from ocontact; blncasnouveau must be True when the row is new, because
    ''' it decides whether categories and Archive are set, which IdContact interlocutor rows get (-1
    ''' or the row's own id), and whether a photo is fetched under the "only if empty" option.
    ''' </summary>
    Private Sub MajContactValnenia(ByVal ocontact As Contact, ByVal NewContactRow As Dst_Contacts.CONTACTRow, ByVal blncasnouveau As Boolean)
        Try
            Dim objContact As Dst_Contacts.CONTACTRow
            objContact = NewContactRow

            'Affecter ces elements dans tout les cas
            If ocontact.Name IsNot Nothing AndAlso ocontact.Name.FullName IsNot Nothing Then
                ' Display name falls back to the contact title when there is no full name.
                objContact.Affiche_Comme = ocontact.Name.FullName
            Else
                objContact.Affiche_Comme = ocontact.Title
            End If


            'Gestion image
            Select Case mOptionsSynchroContactGmail.ChargerPhotoDansValnenia
                ' Only the Toujours option clears the stored image here, so if the contact has no
                ' photo or the download below fails, the row ends up with no image; the other two
                ' options keep the current image at this point.
                Case tOptionsTransfertImage.Jamais
                Case tOptionsTransfertImage.SeulementSiVide
                Case tOptionsTransfertImage.Toujours
                    objContact.SetImageNull()

            End Select

            'Si d√©j√† import√© la premi√®re fois ne pas remodifier la cat√©gorie
            If blncasnouveau = True And BlnFiltreCategorie = True Then
                ' Categories is written as the id wrapped in hashes with a trailing semicolon,
                ' e.g. id 12 gives "#12#;"; existing rows keep their categories.
                objContact.Categories = "#" & IdCategorieValneniaASynchroniser & "#;"
            End If

            If blncasnouveau = True Then
                ' New rows are explicitly marked not archived; Archive of an existing row is left
                ' as it is.
                objContact.Archive = False
            End If

            ' Recherche du nom complet
            Dim tmp As tNomComplet
            ' An empty string is passed when there is no full name, so Retrouver_Nom_Complet
            ' always gets a non-null argument.
            Dim NomComplet As String = If(ocontact.Name IsNot Nothing AndAlso ocontact.Name.FullName IsNot Nothing, ocontact.Name.FullName, "")
            tmp = Retrouver_Nom_Complet(NomComplet)

            ' Each name part is either assigned or its column nulled, so a part missing from the
            ' Google name clears any value left by an earlier sync.
            If tmp.str_Titre IsNot Nothing AndAlso tmp.str_Titre <> "" Then objContact.Titre = tmp.str_Titre Else objContact.SetTitreNull()
            If tmp.str_Nom IsNot Nothing AndAlso tmp.str_Nom <> "" Then objContact.Nom = tmp.str_Nom Else objContact.SetNomNull()
            If tmp.str_Prenom IsNot Nothing AndAlso tmp.str_Prenom <> "" Then objContact.Prenom = tmp.str_Prenom Else objContact.SetPrenomNull()


            ' E-mails with a Rel fill the fixed columns: the primary one goes to Mail_1, the
            ' others fill Mail_2 then Mail_3 only while empty, e.g. three non-primary addresses on
            ' a new row give Mail_2, Mail_3 and the third is dropped. In VB a Nothing Rel compares
            ' equal to "", so it falls to the labelled branch.
            For Each oMail As EMail In ocontact.Emails
                If oMail.Rel <> "" Then
                    If oMail.Primary = True Then
                        objContact.Mail_1 = oMail.Address
                    Else
                        If objContact.IsMail_2Null Then
                            objContact.Mail_2 = oMail.Address
                        ElseIf objContact.IsMail_3Null Then
                            objContact.Mail_3 = oMail.Address
                        End If
                    End If
                ElseIf oMail.Label.Trim() <> "" AndAlso mOptionsSynchroContactGmail.blnSynchroniserInterlocuteurs = True Then
                    'AJout interlocuteur

                    If blncasnouveau Then
                        'Si Nouveau contact ajouter simplement les interlucuteurs
                        Dim NewCLRow As Dst_Contacts.CONTACT_INTERLOCUTEURRow
                        ' A new contact row is not searched for existing interlocutors; each
                        ' labelled e-mail is added with IdContact -1.
                        NewCLRow = Dst_Contacts1.CONTACT_INTERLOCUTEUR.NewCONTACT_INTERLOCUTEURRow

                        With NewCLRow
                            .Libelle = oMail.Label
                            .Mail = oMail.Address
                            .IdContact = -1
                        End With

                        Dst_Contacts1.CONTACT_INTERLOCUTEUR.Rows.Add(NewCLRow)
                    Else
                        'Ajouter les interlocuteurs non pr√©sent
                        Dim tbRowCl() As Dst_Contacts.CONTACT_INTERLOCUTEURRow
                        ' For an existing contact, the interlocutor rows are matched by label
                        ' ignoring case; the first match gets the address, otherwise a new row
                        ' linked to this contact's id is added.
                        tbRowCl = Me.Dst_Contacts1.CONTACT_INTERLOCUTEUR.Select("IdContact = " & NewContactRow.IdContact)
                        Dim j As Integer
                        Dim blnTrouve As Boolean = False

                        For j = 0 To tbRowCl.GetLength(0) - 1
                            Dim ContactLibelleRow As Dst_Contacts.CONTACT_INTERLOCUTEURRow = tbRowCl(j)
                            If ContactLibelleRow.Libelle.ToUpper = oMail.Label.ToUpper Then
                                ContactLibelleRow.Mail = oMail.Address
                                blnTrouve = True
                                Exit For
                            End If
                        Next

                        If blnTrouve = False Then
                            Dim NewCLRow As Dst_Contacts.CONTACT_INTERLOCUTEURRow
                            NewCLRow = Dst_Contacts1.CONTACT_INTERLOCUTEUR.NewCONTACT_INTERLOCUTEURRow

                            With NewCLRow
                                .Libelle = oMail.Label
                                .Mail = oMail.Address
                                .IdContact = NewContactRow.IdContact
                            End With

                            Me.Dst_Contacts1.CONTACT_INTERLOCUTEUR.Rows.Add(NewCLRow)
                        End If
                    End If

                End If
            Next


            ' Work and home numbers fill the first column while it is null, then the _2 column,
            ' which each further number overwrites, so the last one wins. Work fax is only taken
            ' into an empty Tel_Telecopie, home fax only into an empty Tel_Telecopie_2, plain fax
            ' fills Tel_Telecopie then Tel_Telecopie_2.
            For Each Phone As PhoneNumber In ocontact.Phonenumbers
                If Phone.Work = True Then
                    If objContact.IsTel_BureauNull() = True Then
                        objContact.Tel_Bureau = Phone.Value
                    Else
                        objContact.Tel_Bureau_2 = Phone.Value
                    End If

                ElseIf Phone.Home = True Then
                    If objContact.IsTel_DomicileNull() = True Then
                        objContact.Tel_Domicile = Phone.Value
                    Else
                        objContact.Tel_Domicile_2 = Phone.Value
                    End If

                ElseIf Phone.Rel = "http://schemas.google.com/g/2005#work_fax" Then
                    If objContact.IsTel_TelecopieNull() = True Then
                        objContact.Tel_Telecopie = Phone.Value
                    End If

                ElseIf Phone.Rel = "http://schemas.google.com/g/2005#fax" Then
                    If objContact.IsTel_TelecopieNull() = True Then
                        objContact.Tel_Telecopie = Phone.Value
                    Else
                        objContact.Tel_Telecopie_2 = Phone.Value
                    End If

                ElseIf Phone.Rel = "http://schemas.google.com/g/2005#home_fax" Then
                    If objContact.IsTel_Telecopie_2Null = True Then
                        objContact.Tel_Telecopie_2 = Phone.Value
                    End If

                ElseIf Phone.Rel = "http://schemas.google.com/g/2005#mobile" Then
                    If objContact.IsTel_MobileNull() = True Then
                        objContact.Tel_Mobile = Phone.Value
                    Else
                        objContact.Tel_Mobile_2 = Phone.Value
                    End If
                ElseIf Phone.Label IsNot Nothing AndAlso Phone.Label.Trim() <> "" AndAlso mOptionsSynchroContactGmail.blnSynchroniserInterlocuteurs = True Then
                    'Ajouter un Contact_Interlocuteur
                    'Si c'est un nouveau contact ajout simple
                    Dim tbRowCl() As Dst_Contacts.CONTACT_INTERLOCUTEURRow
                    ' For a new contact the search runs over rows with IdContact -1, which include
                    ' the interlocutors just added from labelled e-mails above, so a phone can
                    ' complete the row of an e-mail with the same label.
                    Dim IdContact As Integer = -1

                    If blncasnouveau = False Then
                        IdContact = NewContactRow.IdContact
                    End If

                    tbRowCl = Me.Dst_Contacts1.CONTACT_INTERLOCUTEUR.Select("IdContact = " & IdContact)
                    Dim j As Integer
                    Dim blnTrouve As Boolean = False

                    For j = 0 To tbRowCl.GetLength(0) - 1
                        Dim ContactLibelleRow As Dst_Contacts.CONTACT_INTERLOCUTEURRow = tbRowCl(j)
                        Dim NomLigne As String
                        ' The " (M)" suffix marks a mobile number, e.g. label "Jean (M)" becomes
                        ' "JEAN", sets blnMobile and fills TelMobile of the row labelled "Jean".
                        ' InStr finds "(M)" anywhere, but only " (M)" with its leading space is
                        ' removed before comparing.
                        NomLigne = Phone.Label.ToUpper
                        Dim blnMobile As Boolean = False

                        If InStr(NomLigne, "(M)") <> 0 Then
                            blnMobile = True
                        End If
                        NomLigne = NomLigne.Replace(" (M)", "")

                        If NomLigne = ContactLibelleRow.Libelle.ToUpper Then
                            If blnMobile Then
                                ContactLibelleRow.TelMobile = Phone.Value
                            Else
                                ContactLibelleRow.Telephone = Phone.Value
                            End If
                            blnTrouve = True
                            Exit For
                        End If
                    Next

                    'Si n'est pas encore mise √† jour alors
                    If blnTrouve = False Then
                        ' When no label matches, the row is created with the label as received and
                        ' the number in Telephone.
                        Dim NewCLRow As Dst_Contacts.CONTACT_INTERLOCUTEURRow
                        NewCLRow = Dst_Contacts1.CONTACT_INTERLOCUTEUR.NewCONTACT_INTERLOCUTEURRow

                        With NewCLRow
                            .Libelle = Phone.Label
                            .Telephone = Phone.Value
                            .IdContact = IdContact
                        End With

                        Me.Dst_Contacts1.CONTACT_INTERLOCUTEUR.Rows.Add(NewCLRow)
                    End If
                End If
            Next

            ' Recuperation des adresses
            Dim AdressePresenteBureau As Boolean = False
            ' Flags keep only the first address of each kind (work, home, other); later addresses
            ' of the same kind are skipped.
            Dim AdressePresenteDomicile As Boolean = False
            Dim AdressePresenteAutre As Boolean = False

            ' Within an address, a street, postcode or city that is Nothing or blank leaves the
            ' existing column untouched rather than clearing it.
            For Each eAdresse As StructuredPostalAddress In ocontact.PostalAddresses

                If eAdresse.Rel = "http://schemas.google.com/g/2005#work" Then
                    If AdressePresenteBureau = False Then
                        Dim aa As String
                        Dim CP As String
                        Dim Ville As String

                        aa = eAdresse.Street

                        If aa IsNot Nothing Then
                            If aa.Trim() <> "" Then
                                objContact.Rue_Bureau = aa
                            End If
                        End If

                        CP = eAdresse.Postcode
                        If CP IsNot Nothing Then
                            If CP.Trim() <> "" Then
                                objContact.CP_Bureau = CP
                            End If
                        End If

                        Ville = eAdresse.City
                        If Ville IsNot Nothing Then
                            If Ville.Trim() <> "" Then
                                objContact.Ville_Bureau = Ville
                            End If
                        End If

                        ' Type_AdressePostale is 0 for work, 1 for home, 2 for other; it is set by
                        ' a primary address or by the first address seen while still null. E.g. a
                        ' non-primary work address followed by a primary home one gives 0, then 1.
                        If eAdresse.Primary = True Or objContact.IsType_AdressePostaleNull = True Then
                            objContact.Type_AdressePostale = 0
                        End If
                        AdressePresenteBureau = True

                    End If

                ElseIf eAdresse.Rel = "http://schemas.google.com/g/2005#home" Then
                    If AdressePresenteDomicile = False Then
                        Dim aa As String
                        Dim CP As String
                        Dim Ville As String

                        aa = eAdresse.Street

                        If aa IsNot Nothing Then
                            If aa.Trim() <> "" Then
                                objContact.Rue_Domicile = aa
                            End If
                        End If

                        CP = eAdresse.Postcode
                        If CP IsNot Nothing Then
                            If CP.Trim() <> "" Then
                                objContact.CP_Domicile = CP
                            End If
                        End If

                        Ville = eAdresse.City
                        If Ville IsNot Nothing Then
                            If Ville.Trim() <> "" Then
                                objContact.Ville_Domicile = Ville
                            End If
                        End If

                        If eAdresse.Primary = True Or objContact.IsType_AdressePostaleNull = True Then
                            objContact.Type_AdressePostale = 1
                        End If

                        AdressePresenteDomicile = True
                    End If

                ElseIf eAdresse.Rel = "http://schemas.google.com/g/2005#other" Then
                    If AdressePresenteAutre = False Then
                        Dim aa As String
                        Dim CP As String
                        Dim Ville As String

                        aa = eAdresse.Street
                        If aa IsNot Nothing Then
                            If aa.Trim() <> "" Then
                                objContact.Rue_Autre = aa
                            End If
                        End If

                        CP = eAdresse.Postcode
                        If CP IsNot Nothing Then
                            If CP.Trim() <> "" Then
                                objContact.CP_Autre = CP
                            End If
                        End If

                        Ville = eAdresse.City
                        If Ville IsNot Nothing Then
                            If Ville.Trim() <> "" Then
                                objContact.Ville_Autre = Ville
                            End If
                        End If

                        If eAdresse.Primary = True Or objContact.IsType_AdressePostaleNull = True Then
                            objContact.Type_AdressePostale = 2
                        End If

                        AdressePresenteAutre = True

                    End If

                End If

            Next

            ' Recuperation des organisations
            For Each orgaditem As Organization In ocontact.Organizations
                ' Only the first organisation is read because of the Exit For below; a missing
                ' title or name keeps the previous Fonction or Societe.
                If orgaditem.Title IsNot Nothing Then
                    objContact.Fonction = orgaditem.Title
                End If

                If orgaditem.Name IsNot Nothing Then
                    objContact.Societe = orgaditem.Name
                End If

                Exit For
            Next

            ' Recup√©ration des notes
            If ocontact.Content IsNot Nothing AndAlso ocontact.Content.Trim() <> "" Then
                ' The plain-text notes are converted to RTF by loading them as Text into the rich
                ' edit control and reading back RtfText; empty notes leave the stored Notes
                ' unchanged.
                RtfTmp.Text = ocontact.Content
                objContact.Notes = RtfTmp.RtfText
            End If


            'Recuperer l'image
            Select Case mOptionsSynchroContactGmail.ChargerPhotoDansValnenia
                ' Jamais does nothing. SeulementSiVide jumps into the Toujours branch when the row
                ' is new or has no image, otherwise it leaves the Select without loading.
                Case tOptionsTransfertImage.Jamais
                Case tOptionsTransfertImage.SeulementSiVide
                    If blncasnouveau Then
                        GoTo ToujoursChargerImage
                    End If

                    If objContact.IsImageNull = True Then
                        GoTo ToujoursChargerImage
                    End If
                Case tOptionsTransfertImage.Toujours
ToujoursChargerImage:
                    ' A photo is fetched only when the contact has a PhotoEtag; errors other than
                    ' the not-modified case are swallowed by the empty Catch, leaving the image as
                    ' it was after the first Select.
                    If ocontact.PhotoEtag IsNot Nothing Then
                        Try

                            Dim PhotoStream As Stream
                            ' Whatever image format comes back is decoded and re-encoded as JPEG
                            ' so the row always stores JPEG bytes.
                            PhotoStream = cr.GetPhoto(ocontact)
                            Dim image__1 As Image
                            image__1 = Bitmap.FromStream(PhotoStream)
                            Dim PhotoBytes() As Byte
                            PhotoBytes = Nothing

                            Using mstream As New MemoryStream()
                                image__1.Save(mstream, System.Drawing.Imaging.ImageFormat.Jpeg)
                                ' ReDim with Length - 1 gives an array of exactly Length bytes;
                                ' Position is reset because Save leaves the stream at its end and
                                ' reading from there would copy nothing.
                                ReDim PhotoBytes(CInt(mstream.Length) - 1)
                                mstream.Position = 0
                                mstream.Read(PhotoBytes, 0, PhotoBytes.Length)
                                mstream.Close()
                            End Using

                            image__1.Dispose()
                            PhotoStream.Dispose()

                            objContact.Image = PhotoBytes

                        Catch ex As GDataNotModifiedException
                            ' No updates since last one
                            Dim request As System.Net.HttpWebRequest = DirectCast(System.Net.HttpWebRequest.Create(ocontact.PhotoUri), System.Net.HttpWebRequest)
                            ' In the not-modified case the photo is requested directly from
                            ' PhotoUri with a GoogleLogin authorization header built from
                            ' AuthToken, then converted to JPEG the same way.
                            request.Headers.Add("Authorization", "GoogleLogin auth=" & AuthToken)
                            Dim response As System.Net.HttpWebResponse = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
                            Dim st As Stream = response.GetResponseStream()
                            Dim image__1 As Image
                            image__1 = Bitmap.FromStream(st)
                            Dim PhotoBytes() As Byte = Nothing

                            Using mstream As New MemoryStream()
                                image__1.Save(mstream, System.Drawing.Imaging.ImageFormat.Jpeg)
                                ReDim PhotoBytes(CInt(mstream.Length) - 1)
                                mstream.Position = 0
                                mstream.Read(PhotoBytes, 0, PhotoBytes.Length)
                                mstream.Close()
                            End Using

                            image__1.Dispose()
                            st.Close()
                            response.Close()

                            objContact.Image = PhotoBytes

                        Catch ex As Exception

                        End Try
                    End If
            End Select

            ' Only the local reference is cleared; the row and the values written to it stay in
            ' the dataset.
            objContact = Nothing
        Catch ex As Exception
            ' Fields already assigned before the failure remain on the row; the error is logged,
            ' then reported to the user.
            StrDernierLogContacts.Append("<!> ERREUR : " & ex.Message & vbNewLine)

            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "MajContactValnenia", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

#End Region ' Maj Contact Adresse Valnenia

End Class
