' Pushes local contact rows into Google Contacts through the Google Data contacts library, from a
' DevExpress form. MajContactGmail maps a CONTACT row, and optionally its CONTACT_INTERLOCUTEUR
' rows, onto a Contact object. It then updates or inserts that contact through cr, and uploads the
' photo afterwards. CreerContactGmail starts the insert path with an empty Contact.
' AjouterPhotoAuContactGmail sends the image bytes through its own ContactsRequest built from rs,
' and both it and MajContactGmail share one error pattern: wait intTimeout seconds, retry once,
' ask the user, then log to StrDernierLogContacts and set the two error flags.
' AjouterCompteDanstableGmail adds and saves a SYNCHRO_GMAIL row for LoginGmail.
Imports DevExpress.XtraRichEdit
Imports System.Text
Imports DevExpress.XtraEditors

Imports Google.Contacts
Imports Google.GData.Contacts
Imports Google.GData.Client
Imports Google.GData.Extensions

Partial Public Class Synchronisation_Contact
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Déclaration des Variables"
    'Déclaration de variables pour les connexions gmail

#End Region 'Region "Déclaration des Variables"

#Region "Modifier un Contact Gmail"
    ''' <summary>
    ''' Fills a Google contact from an Valnenia CONTACT row, then inserts it (_EstNouveau True) or
    ''' updates it (_EstNouveau False), uploading the photo according to ChargerPhotoDansGmail. On
    ''' any failure it waits intTimeout seconds and retries once by itself. A second failure asks
    ''' the user: Retry starts a fresh cycle with its own automatic retry, and Cancel logs the error
    ''' and sets both error flags.
    ''' </summary>
    Private Sub MajContactGmail(ByVal _ContactGMail As Contact, ByVal _ContactValnenia As Dst_Contacts.CONTACTRow, _
                                          ByVal _EstNouveau As Boolean, Optional ByVal _DeuxiemeTentative As Boolean = False)
        ' _EstNouveau = false ==> MAJ d'un contact déjà existant
        ' _EstNouveau = true ==> Ajout d'un nouveau contact
        m_bln_Erreur_Sur_Derniere_Action = False

        ' Field mapping, the service calls and the photo upload all sit in this one Try, so an
        ' exception from any step reaches the retry logic at the end of the method.
        Try
            'On vérifie si l'utilisateur à au moins 1 interlocuteur
            Dim listeInterlocuteur As List(Of Dst_Contacts.CONTACT_INTERLOCUTEURRow) = CType(Dst_Contacts1.CONTACT_INTERLOCUTEUR.Select("IdContact =" & _ContactValnenia.IdContact), Dst_Contacts.CONTACT_INTERLOCUTEURRow()).ToList

            ' Only a new contact gets its collections cleared and receives the IdValnenia property
            ' and the group link. An existing contact keeps the ones it already has, so they are
            ' not added twice on update.
            If _EstNouveau Then
                ' A new Contact starts from empty collections. The same collections are cleared
                ' again further down for every contact, new or existing, before they are refilled.
                _ContactGMail.Emails.Clear()
                _ContactGMail.Organizations.Clear()
                _ContactGMail.Phonenumbers.Clear()
                _ContactGMail.PostalAddresses.Clear()
                ' Content and Author are reset only here. Further down they are overwritten only
                ' when Notes or LoginCreateur are present, so on update a blank source value
                ' leaves the Google value unchanged.
                _ContactGMail.Content = ""              'Notes est le champ Content
                _ContactGMail.Author = ""               'LoginCreateur est le champ Author

                'Gestion de l'image
                Select Case mOptionsSynchroContactGmail.ChargerPhotoDansGmail
                    ' This branch only prepares the Google side; the photo itself is sent after
                    ' Insert or Update near the end of the method.
                    Case tOptionsTransfertImage.Jamais
                        ' ne pas charger la photo

                    Case tOptionsTransfertImage.SeulementSiVide
                        ' seulement si la photo est vide. Sinon on laisse la photo de google
                        ' Si au moins une image...
                        If _ContactGMail.PhotoEtag Is Nothing Then

                        End If

                    ' When the local image is flagged as changed (or the flag is null), the
                    ' existing Google photo is deleted with its URI and etag. The contact is then
                    ' fetched again through cr.Retrieve, so later steps work on the entry as it
                    ' stands after the deletion.
                    Case tOptionsTransfertImage.Toujours
                        ' toujours. Si l'image a été modifiée dans Valnenia, on supprime/recrée

                        ' Si au moins une image...
                        If (_ContactValnenia.IsBlnImageModifeepourSynchroNull OrElse _ContactValnenia.BlnImageModifeepourSynchro = True) Then


                            ' Errors from the delete or the re-fetch are caught and dropped here,
                            ' so field mapping goes on with whatever _ContactGMail holds.
                            Try
                                ' Supprimer
                                If _ContactGMail.PhotoUri IsNot Nothing Then
                                    cr.Service.Delete(New Uri(_ContactGMail.PhotoUri.AbsoluteUri), _ContactGMail.PhotoEtag)

                                    ' Et recréer la photo (voir + loin)
                                    _ContactGMail = cr.Retrieve(Of Contact)(_ContactGMail)
                                End If

                            Catch ex As Exception
                            End Try
                        End If
                End Select

                ' ajouter l'idvalnenia custom
                Dim monID As New Google.GData.Extensions.ExtendedProperty(_ContactValnenia.IdContact, "IdValnenia")
                ' Tags the Google entry with the Valnenia IdContact under the name IdValnenia.
                monID.Name = "IdValnenia"
                ' The property value is the row's IdContact, so the Google entry can be matched
                ' back to its local contact.
                monID.Value = _ContactValnenia.IdContact

                ' The check by name matters because the automatic retry passes the same Contact
                ' object back in; without it a second attempt would add a second IdValnenia
                ' property.
                If Not _ContactGMail.ExtendedProperties.Any(Function(p) p.Name = "IdValnenia") Then
                    _ContactGMail.ExtendedProperties.Add(monID)
                End If


                ' Le groupe "contacts"
                Dim monGroupe As New GroupMembership()
                ' New contacts are placed in the group whose href is IdGroupeValnenia.
                monGroupe.HRef = IdGroupeValnenia

                ' The href comparison has the same purpose as the property check above: a retry on
                ' the same object must not add the group link twice.
                If Not _ContactGMail.GroupMembership.Any(Function(g) g.HRef = IdGroupeValnenia) Then
                    _ContactGMail.GroupMembership.Add(monGroupe)
                End If
            End If

            'Mise à jour ou création

            'Nom
            If _ContactValnenia.IsAffiche_CommeNull Then
                ' A null display name becomes "(Sans nom)", the same placeholder the error dialog
                ' uses further down.
                DirectCast(_ContactGMail, Contact).Name.FullName = "(Sans nom)"
            Else
                DirectCast(_ContactGMail, Contact).Name.FullName = _ContactValnenia.Affiche_Comme
            End If

            ' Les 3 emails google
            ' Attention efface les emails non listés (qui n'existent pas dans les 3 champs du CONTACT) 
            _ContactGMail.Emails.Clear()

            ' bln_PremierTraite lets only the first non-blank mail become Primary. Example: Mail_1
            ' blank, Mail_2 and Mail_3 filled gives Mail_2 Primary True and Mail_3 Primary False;
            ' all of them get the work relation.
            Dim bln_PremierTraite As Boolean = True
            If Not _ContactValnenia.IsMail_1Null AndAlso _ContactValnenia.Mail_1.Trim <> "" Then
                Dim maGMail As New EMail(_ContactValnenia.Mail_1)
                maGMail.Primary = bln_PremierTraite
                bln_PremierTraite = False
                maGMail.Rel = ContactsRelationships.IsWork
                _ContactGMail.Emails.Add(maGMail)

            End If
            If Not _ContactValnenia.IsMail_2Null AndAlso _ContactValnenia.Mail_2.Trim <> "" Then
                Dim maGMail As New EMail(_ContactValnenia.Mail_2)
                maGMail.Primary = bln_PremierTraite
                bln_PremierTraite = False
                maGMail.Rel = ContactsRelationships.IsWork
                _ContactGMail.Emails.Add(maGMail)
            End If
            If Not _ContactValnenia.IsMail_3Null AndAlso _ContactValnenia.Mail_3.Trim <> "" Then
                Dim maGMail As New EMail(_ContactValnenia.Mail_3)
                maGMail.Primary = bln_PremierTraite
                bln_PremierTraite = False
                maGMail.Rel = ContactsRelationships.IsWork
                _ContactGMail.Emails.Add(maGMail)
            End If

            ' Tous les téléphones
            ' Attention efface les téléphones non listés (qui n'existent pas dans les champs du CONTACT) 

            _ContactGMail.Phonenumbers.Clear()
            ' Phones use the same first-wins rule in this fixed order: office, home, mobile,
            ' office 2, home 2, mobile 2, fax, fax 2. Example: with only Tel_Mobile and
            ' Tel_Telecopie filled, the mobile is Primary and the fax is not.
            bln_PremierTraite = True
            If Not _ContactValnenia.IsTel_BureauNull AndAlso _ContactValnenia.Tel_Bureau.Trim <> "" Then
                Dim monTel As New PhoneNumber(_ContactValnenia.Tel_Bureau)
                monTel.Primary = bln_PremierTraite
                bln_PremierTraite = False
                monTel.Rel = ContactsRelationships.IsWork
                _ContactGMail.Phonenumbers.Add(monTel)
            End If
            If Not _ContactValnenia.IsTel_DomicileNull AndAlso _ContactValnenia.Tel_Domicile.Trim <> "" Then
                Dim monTel As New PhoneNumber(_ContactValnenia.Tel_Domicile)
                monTel.Primary = bln_PremierTraite
                bln_PremierTraite = False
                monTel.Rel = ContactsRelationships.IsHome
                _ContactGMail.Phonenumbers.Add(monTel)
            End If

            If Not _ContactValnenia.IsTel_MobileNull AndAlso _ContactValnenia.Tel_Mobile.Trim <> "" Then
                Dim monTel As New PhoneNumber(_ContactValnenia.Tel_Mobile)
                monTel.Primary = bln_PremierTraite
                bln_PremierTraite = False
                monTel.Rel = ContactsRelationships.IsMobile
                _ContactGMail.Phonenumbers.Add(monTel)
            End If

            If Not _ContactValnenia.IsTel_Bureau_2Null AndAlso _ContactValnenia.Tel_Bureau_2.Trim <> "" Then
                Dim monTel As New PhoneNumber(_ContactValnenia.Tel_Bureau_2)
                monTel.Primary = bln_PremierTraite
                bln_PremierTraite = False
                monTel.Rel = ContactsRelationships.IsWork
                _ContactGMail.Phonenumbers.Add(monTel)
            End If
            If Not _ContactValnenia.IsTel_Domicile_2Null AndAlso _ContactValnenia.Tel_Domicile_2.Trim <> "" Then
                Dim monTel As New PhoneNumber(_ContactValnenia.Tel_Domicile_2)
                monTel.Primary = bln_PremierTraite
                bln_PremierTraite = False
                monTel.Rel = ContactsRelationships.IsHome
                _ContactGMail.Phonenumbers.Add(monTel)
            End If

            If Not _ContactValnenia.IsTel_Mobile_2Null AndAlso _ContactValnenia.Tel_Mobile_2.Trim <> "" Then
                ' From here on the stored number is the trimmed text; the earlier phones are
                ' stored as entered, and trimming there only serves the blank test.
                Dim monTel As New PhoneNumber(_ContactValnenia.Tel_Mobile_2.Trim)
                monTel.Primary = bln_PremierTraite
                bln_PremierTraite = False
                monTel.Rel = ContactsRelationships.IsMobile
                _ContactGMail.Phonenumbers.Add(monTel)
            End If

            If Not _ContactValnenia.IsTel_TelecopieNull AndAlso _ContactValnenia.Tel_Telecopie.Trim <> "" Then
                Dim monTel As New PhoneNumber(_ContactValnenia.Tel_Telecopie.Trim)
                monTel.Primary = bln_PremierTraite
                bln_PremierTraite = False
                monTel.Rel = ContactsRelationships.IsFax
                _ContactGMail.Phonenumbers.Add(monTel)
            End If
            ' The second fax gets the home-fax relation, while the first one gets the plain fax
            ' relation.
            If Not _ContactValnenia.IsTel_Telecopie_2Null AndAlso _ContactValnenia.Tel_Telecopie_2.Trim <> "" Then
                Dim monTel As New PhoneNumber(_ContactValnenia.Tel_Telecopie_2.Trim)
                monTel.Primary = bln_PremierTraite
                bln_PremierTraite = False
                monTel.Rel = ContactsRelationships.IsHomeFax
                _ContactGMail.Phonenumbers.Add(monTel)
            End If

            ' Les adresses postale
            _ContactGMail.PostalAddresses.Clear()
            ' Each address kind is built when any of street, postcode or city is non-null, and
            ' added only if one of them is non-blank. Primary goes to the first added address
            ' whose kind matches Type_AdressePostale, or, when the type is null, to the first
            ' address added.
            bln_PremierTraite = True
            If Not _ContactValnenia.IsRue_BureauNull Or Not _ContactValnenia.IsCP_BureauNull Or Not _ContactValnenia.IsVille_BureauNull Then
                Dim monAdr, monCP, maVille As String
                monAdr = ""
                monCP = ""
                maVille = ""

                ' Null parts become "" so that the Trim tests below never run on a missing value.
                If Not _ContactValnenia.IsRue_BureauNull Then
                    monAdr = _ContactValnenia.Rue_Bureau
                End If

                If Not _ContactValnenia.IsCP_BureauNull Then
                    monCP = _ContactValnenia.CP_Bureau
                End If

                If Not _ContactValnenia.IsVille_BureauNull Then
                    maVille = _ContactValnenia.Ville_Bureau
                End If

                If monAdr.Trim <> "" Or monCP.Trim <> "" Or maVille.Trim <> "" Then
                    Dim monAdressePostale As New Google.GData.Extensions.StructuredPostalAddress()

                    monAdressePostale.Street = monAdr
                    monAdressePostale.Postcode = monCP
                    monAdressePostale.City = maVille

                    If Not _ContactValnenia.IsType_AdressePostaleNull Then
                        ' Example: type Personnelle with office and home both filled. The office
                        ' address keeps its default Primary, and the home block later gets Primary
                        ' True because bln_PremierTraite is still True.
                        If _ContactValnenia.Type_AdressePostale = tTypeAdressePostale.Professionnelle Then
                            monAdressePostale.Primary = bln_PremierTraite
                            bln_PremierTraite = False
                        End If
                    Else
                        monAdressePostale.Primary = bln_PremierTraite
                        bln_PremierTraite = False
                    End If

                    ' The relation follows the block, not Type_AdressePostale: office is work,
                    ' home is home, and other is other.
                    monAdressePostale.Rel = ContactsRelationships.IsWork
                    _ContactGMail.PostalAddresses.Add(monAdressePostale)
                End If
            End If

            ' Same construction as the office block, using the Domicile columns; only Personnelle
            ' makes this one Primary.
            If Not _ContactValnenia.IsRue_DomicileNull Or Not _ContactValnenia.IsCP_DomicileNull Or Not _ContactValnenia.IsVille_DomicileNull Then
                Dim monAdr, monCP, maVille As String
                monAdr = ""
                monCP = ""
                maVille = ""

                If Not _ContactValnenia.IsRue_DomicileNull Then
                    monAdr = _ContactValnenia.Rue_Domicile
                End If

                If Not _ContactValnenia.IsCP_DomicileNull Then
                    monCP = _ContactValnenia.CP_Domicile
                End If

                If Not _ContactValnenia.IsVille_DomicileNull Then
                    maVille = _ContactValnenia.Ville_Domicile
                End If

                If monAdr.Trim <> "" Or monCP.Trim <> "" Or maVille.Trim <> "" Then
                    Dim monAdressePostaleHome As New Google.GData.Extensions.StructuredPostalAddress()

                    monAdressePostaleHome.Street = monAdr
                    monAdressePostaleHome.Postcode = monCP
                    monAdressePostaleHome.City = maVille

                    If Not _ContactValnenia.IsType_AdressePostaleNull Then
                        If _ContactValnenia.Type_AdressePostale = tTypeAdressePostale.Personnelle Then
                            monAdressePostaleHome.Primary = bln_PremierTraite
                            bln_PremierTraite = False
                        End If
                    Else
                        monAdressePostaleHome.Primary = bln_PremierTraite
                        bln_PremierTraite = False
                    End If


                    monAdressePostaleHome.Rel = ContactsRelationships.IsHome
                    _ContactGMail.PostalAddresses.Add(monAdressePostaleHome)
                End If
            End If

            ' Same construction again with the Autre columns; only the Autre type makes it
            ' Primary.
            If Not _ContactValnenia.IsRue_AutreNull Or Not _ContactValnenia.IsCP_AutreNull Or Not _ContactValnenia.IsVille_AutreNull Then
                Dim monAdr, monCP, maVille As String
                monAdr = ""
                monCP = ""
                maVille = ""

                If Not _ContactValnenia.IsRue_AutreNull Then
                    monAdr = _ContactValnenia.Rue_Autre
                End If

                If Not _ContactValnenia.IsCP_AutreNull Then
                    monCP = _ContactValnenia.CP_Autre
                End If

                If Not _ContactValnenia.IsVille_AutreNull Then
                    maVille = _ContactValnenia.Ville_Autre
                End If

                If monAdr.Trim <> "" Or monCP.Trim <> "" Or maVille.Trim <> "" Then
                    Dim monAdressePostaleOther As New Google.GData.Extensions.StructuredPostalAddress()

                    monAdressePostaleOther.Street = monAdr
                    monAdressePostaleOther.Postcode = monCP
                    monAdressePostaleOther.City = maVille

                    If Not _ContactValnenia.IsType_AdressePostaleNull Then
                        If _ContactValnenia.Type_AdressePostale = tTypeAdressePostale.Autre Then
                            monAdressePostaleOther.Primary = bln_PremierTraite
                            bln_PremierTraite = False
                        End If
                    Else
                        monAdressePostaleOther.Primary = bln_PremierTraite
                        bln_PremierTraite = False
                    End If


                    monAdressePostaleOther.Rel = ContactsRelationships.IsOther
                    _ContactGMail.PostalAddresses.Add(monAdressePostaleOther)
                End If
            End If

            'Society + function
            _ContactGMail.Organizations.Clear()
            ' A single primary work Organization is created when either Fonction or Societe is
            ' non-null. Example: Societe set and Fonction null gives an organization with a name
            ' and no title.
            If Not _ContactValnenia.IsFonctionNull OrElse _
                        Not _ContactValnenia.IsSocieteNull Then

                Dim maSociete As New Organization()
                maSociete.Rel = ContactsRelationships.IsWork
                If Not _ContactValnenia.IsFonctionNull Then
                    maSociete.Title = _ContactValnenia.Fonction
                End If

                If Not _ContactValnenia.IsSocieteNull Then
                    maSociete.Name = _ContactValnenia.Societe
                End If

                maSociete.Primary = True

                _ContactGMail.Organizations.Add(maSociete)
            End If

            ' Les notes
            If Not _ContactValnenia.IsNotesNull AndAlso _ContactValnenia.Notes.Trim <> "" Then
                Dim TabInfosValneNia_ As String

                ' Notes are loaded into the RtfTmp rich-edit control and read back through Text,
                ' so Google receives the plain text rather than the RTF source.
                RtfTmp.RtfText = _ContactValnenia.Notes
                TabInfosValneNia_ = RtfTmp.Text
                _ContactGMail.Content = TabInfosValneNia_
            End If

            'the creator
            If Not _ContactValnenia.IsLoginCreateurNull Then
                ' Author is only written when LoginCreateur is present. For an existing contact, a
                ' null creator leaves the current Google author in place.
                _ContactGMail.Author = _ContactValnenia.LoginCreateur
            End If

            'ajouter l'adresse IM
            _ContactGMail.IMs.Clear()
            ' IMs are rebuilt on every call. Unlike the mails, the address is checked for null
            ' only, not for blank, and it is given a fixed label instead of a relation.
            If Not _ContactValnenia.IsAdresse_IMNull() Then
                Dim monIm As New IMAddress()
                monIm.Primary = True
                monIm.Label = "Adresse IM"
                monIm.Address = _ContactValnenia.Adresse_IM

                _ContactGMail.IMs.Add(monIm)

            End If


            bln_PremierTraite = (_ContactGMail.PrimaryEmail Is Nothing)
            'synchroniser les interlocuteurs 
            If mOptionsSynchroContactGmail.blnSynchroniserInterlocuteurs = True Then

                ' Interlocutors come from listeInterlocuteur, which is selected on IdContact at
                ' the start of the Try. Rows with a blank Libelle are skipped. Each other row
                ' appends its mail, phone and mobile after the contact's own entries, all
                ' non-primary and labelled with the Libelle.
                For Each rowInterlocuteur As Dst_Contacts.CONTACT_INTERLOCUTEURRow In listeInterlocuteur

                    'Ajouter un contact item pour l'email
                    If Not rowInterlocuteur.IsLibelleNull AndAlso rowInterlocuteur.Libelle.Trim <> "" Then

                        'traitement des emails
                        If Not rowInterlocuteur.IsMailNull AndAlso rowInterlocuteur.Mail.Trim <> "" Then
                            ' These items carry a Label instead of a Rel, which lets Google show
                            ' the interlocutor's name beside the value.
                            Dim monMail As New EMail(rowInterlocuteur.Mail)
                            monMail.Primary = False
                            monMail.Label = rowInterlocuteur.Libelle
                            _ContactGMail.Emails.Add(monMail)

                        End If

                        'traitement des téléphones
                        bln_PremierTraite = (_ContactGMail.PrimaryPhonenumber Is Nothing)
                        If Not rowInterlocuteur.IsTelephoneNull AndAlso rowInterlocuteur.Telephone.Trim <> "" Then
                            Dim monTelephone As New PhoneNumber(rowInterlocuteur.Telephone.Trim)
                            monTelephone.Primary = False
                            monTelephone.Label = rowInterlocuteur.Libelle
                            _ContactGMail.Phonenumbers.Add(monTelephone)
                        End If

                        'traitement des Mobiles
                        If Not rowInterlocuteur.IsTelMobileNull AndAlso rowInterlocuteur.TelMobile.Trim <> "" Then
                            Dim monTelephone As New PhoneNumber(rowInterlocuteur.TelMobile.Trim)
                            monTelephone.Primary = False

                            monTelephone.Label = rowInterlocuteur.Libelle

                            _ContactGMail.Phonenumbers.Add(monTelephone)
                        End If


                    End If

                Next


            End If

            ' Update path: the edited contact is sent first, and the photo is uploaded only
            ' afterwards, if the row has image bytes.
            If _EstNouveau = False Then
                '---------MISE A JOUR--------------
                ' CONTACT EXISTANT
                cr.Update(_ContactGMail)


                If _ContactValnenia.IsImageNull = False Then
                    If _ContactValnenia.Image IsNot DBNull.Value Then

                        ' The pause is intTimeout seconds; for example, intTimeout 3 sleeps 3000
                        ' ms before the photo call.
                        System.Threading.Thread.Sleep(mOptionsSynchroContactGmail.intTimeout * 1000)

                        Select Case mOptionsSynchroContactGmail.ChargerPhotoDansGmail
                            Case tOptionsTransfertImage.Jamais
                                ' ne pas charger la photo

                            Case tOptionsTransfertImage.SeulementSiVide
                                ' seulement si la photo est vide. Sinon on laisse la photo de google
                                If _ContactGMail.PhotoEtag Is Nothing Then
                                    ' In the SeulementSiVide case, the upload happens only when
                                    ' the contact carries no photo etag, so an existing Google
                                    ' photo is kept.
                                    AjouterPhotoAuContactGmail(_ContactGMail, _ContactValnenia.Image, _ContactValnenia, False)
                                End If

                            ' In the Toujours case, the upload happens when the changed flag is
                            ' null or True. A successful upload sets the flag to False, so an
                            ' unchanged image is not sent again on the next run.
                            Case tOptionsTransfertImage.Toujours
                                ' toujours. Si l'image a été modifiée dans Valnenia, on supprime/recrée
                                If (_ContactValnenia.IsBlnImageModifeepourSynchroNull OrElse _ContactValnenia.BlnImageModifeepourSynchro = True) Then


                                    ' la lire dans Valnenia
                                    AjouterPhotoAuContactGmail(_ContactGMail, _ContactValnenia.Image, _ContactValnenia, False)
                                End If
                        End Select


                    End If
                End If

            Else

                '-------CREATION----------
                'Nouveau contact Google
                Dim monAdresse As New Uri(ContactsQuery.CreateContactsUri("default"))
                Dim createdEntry As Contact = Nothing

                ' Insert returns the entry as created by the server. The photo below is attached
                ' to createdEntry because AjouterPhotoAuContactGmail reads ContactEntry.EditUri,
                ' which that returned entry carries.
                createdEntry = cr.Insert(monAdresse, _ContactGMail)


                'Inserer la photo
                If _ContactValnenia.IsImageNull = False Then
                    If _ContactValnenia.Image IsNot DBNull.Value Then

                        ' For a new contact, both SeulementSiVide and Toujours upload the image
                        ' without looking at the changed flag, since the fresh entry starts with
                        ' no photo.
                        Select Case mOptionsSynchroContactGmail.ChargerPhotoDansGmail
                            Case tOptionsTransfertImage.Jamais
                                ' ne pas charger la photo

                            Case tOptionsTransfertImage.SeulementSiVide
                                AjouterPhotoAuContactGmail(createdEntry, _ContactValnenia.Image, _ContactValnenia, False)

                            Case tOptionsTransfertImage.Toujours
                                ' toujours : la lire dans Valnenia
                                AjouterPhotoAuContactGmail(createdEntry, _ContactValnenia.Image, _ContactValnenia, False)
                        End Select

                    End If
                End If

            End If

        Catch ex As Exception
            ' First failure: the method sleeps intTimeout seconds and calls itself once with
            ' _DeuxiemeTentative True, on the same Contact object. Example: with intTimeout 5, the
            ' second attempt starts 5 s later.
            If _DeuxiemeTentative = False Then
                System.Threading.Thread.Sleep(mOptionsSynchroContactGmail.intTimeout * 1000)

                MajContactGmail(_ContactGMail, _ContactValnenia, _EstNouveau, True)
            Else
                ' The contact's name, or the "(Sans nom)" placeholder, is put in the dialog so the
                ' user can tell which contact failed.
                Dim NomContact As String = ""
                If _ContactValnenia.IsAffiche_CommeNull Then
                    NomContact = "(Sans nom)"
                Else
                    NomContact = _ContactValnenia.Affiche_Comme
                End If

                If XtraMessageBox.Show("La mise à jour du contact Gmail (" & NomContact & ") a échouée." & vbNewLine & vbNewLine _
                                        & ex.Message & vbNewLine & vbNewLine & _
                                        "Vous pouvez réésayer (en attendant quelques secondes) ou annuler pour continuer la synchronisation.", _
                                        "Synchronisation Gmail", MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation) = DialogResult.Retry Then

                    MajContactGmail(_ContactGMail, _ContactValnenia, _EstNouveau, False)

                Else
                    ' Cancel path: the error goes to the log, and both flags are set.
                    ' m_bln_Erreur_Sur_Derniere_Action is reset at the start of the next call, but
                    ' nothing in this method clears m_bln_Au_moins_une_Erreur_Bloquante.
                    StrDernierLogContacts.Append("<!> ERREUR : " & ex.Message & vbNewLine)
                    m_bln_Erreur_Sur_Derniere_Action = True
                    m_bln_Au_moins_une_Erreur_Bloquante = True
                End If

            End If
        End Try


    End Sub

    '------------- Me donne Les informations du contact pour le créer

    Private Sub CreerContactGmail(ByVal ContactRow As Dst_Contacts.CONTACTRow)
        ' An exception that escapes MajContactGmail is logged with the same "<!> ERREUR" prefix
        ' and shown to the user instead of being passed up.
        Try

            ' Appeler la fonction de modification en ne précisant rien dans le contact GMail

            Dim monContactGMail As New Contact
            ' An empty Contact with _EstNouveau True takes the path that clears it, tags it with
            ' the IdValnenia property and group link, and inserts it.
            MajContactGmail(monContactGMail, ContactRow, True)

        Catch ex As Exception
            StrDernierLogContacts.Append("<!> ERREUR : " & ex.Message & vbNewLine)
            XtraMessageBox.Show(ex.Message, "CreerContactGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '----------Ajouter photo au contact


    Private Sub AjouterPhotoAuContactGmail(ByVal _ContactGMail As Contact, ByVal Image As Byte(), _
                                           ByVal _ContactValnenia As Dst_Contacts.CONTACTRow, Optional ByVal _DeuxiemeEssai As Boolean = False)
        Dim memoire1 As New System.IO.MemoryStream(Image, 0, Image.Length)

        Try
            ' The photo calls use a separate ContactsRequest built from rs, not cr.
            Dim crPhoto As New ContactsRequest(rs)

            'Contact Group gmail
            Dim _ContactGroupMail As Feed(Of Contact) = crPhoto.Get(Of Contact)(New Uri(_ContactGMail.ContactEntry.EditUri.Content))

            ' CanRead is False once the stream has been closed. In that case a fresh stream is
            ' opened over the same bytes before it is used.
            If memoire1.CanRead = False Then
                memoire1 = New System.IO.MemoryStream(Image, 0, Image.Length)
            End If

            ' The feed is read from the contact's edit URI, and the photo is set on each entry it
            ' returns, using the same stream each time.
            For Each entry As Contact In _ContactGroupMail.Entries
                crPhoto.SetPhoto(entry, memoire1)
            Next

            ' The changed flag is cleared only on the in-memory row; this routine does not write
            ' it back. The counter m_NbContactsValneniamodif counts successful photo uploads.
            _ContactValnenia.BlnImageModifeepourSynchro = False

            m_NbContactsValneniamodif += 1

        Catch ex1 As Google.GData.Client.CaptchaRequiredException

            Try
                ' Captcha case: the account unlock page is opened in the browser. After the user
                ' confirms with OK, the upload is tried again with _DeuxiemeEssai True.
                Cursor.Current = Cursors.WaitCursor
                'ouvrir le lien dans le navigateur
                Dim myProcess As New System.Diagnostics.Process()

                Dim myProcessStart As _
                  New System.Diagnostics.ProcessStartInfo("https://accounts.google.com/DisplayUnlockCaptchaV2")

                myProcess.StartInfo = myProcessStart
                myProcess.Start()

                If XtraMessageBox.Show("Veuillez autoriser le programme a accéder à gmail et cliquez sur Ok", "Connexion Gmail",
                                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                    AjouterPhotoAuContactGmail(_ContactGMail, Image, _ContactValnenia, True)
                End If
            Catch ex As Exception
                ' If opening the page fails, the error is only shown; there is no further retry on
                ' that path.
                XtraMessageBox.Show(ex.Message, "Ouvrir Lien gmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The wait cursor is restored whether or not the browser step succeeded.
                Cursor.Current = Cursors.Default
            End Try

        Catch ex As Exception
            ' Other failures follow the same pattern as MajContactGmail: close the stream, wait
            ' intTimeout seconds, retry once, and then let the user choose Retry (a fresh cycle)
            ' or Cancel (log "ERREUR IMAGE" and set both error flags).
            memoire1.Close()

            If _DeuxiemeEssai = False Then
                System.Threading.Thread.Sleep(mOptionsSynchroContactGmail.intTimeout * 1000)

                AjouterPhotoAuContactGmail(_ContactGMail, Image, _ContactValnenia, True)
            Else
                Dim NomContact As String = ""
                If _ContactValnenia.IsAffiche_CommeNull Then
                    NomContact = "(Sans nom)"
                Else
                    NomContact = _ContactValnenia.Affiche_Comme
                End If

                If XtraMessageBox.Show("La mise à jour de l'image du contact Gmail (" & NomContact & ") a échouée." & vbNewLine & vbNewLine _
                                        & ex.Message & vbNewLine & vbNewLine & _
                                        "Vous pouvez réésayer (en attendant quelques secondes) ou annuler pour continuer la synchronisation.", _
                                        "Ajouter photo au contact Gmail", MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation) = DialogResult.Retry Then

                    AjouterPhotoAuContactGmail(_ContactGMail, Image, _ContactValnenia, False)
                Else
                    StrDernierLogContacts.Append("<!> ERREUR IMAGE: " & ex.Message & vbNewLine)
                    m_bln_Erreur_Sur_Derniere_Action = True
                    m_bln_Au_moins_une_Erreur_Bloquante = True
                End If
            End If
        Finally
            ' The stream is closed on every exit path. Closing a MemoryStream that is already
            ' closed, as after the catch above, raises no error.
            If memoire1 IsNot Nothing Then
                memoire1.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' This adds one SYNCHRO_GMAIL row whose Compte is LoginGmail, saves it, and returns it. On any
    ''' error the message is shown and Nothing is returned, so callers must check the result before
    ''' using it.
    ''' </summary>
    Private Function AjouterCompteDanstableGmail() As Dst_Synchro_Gmail.SYNCHRO_GMAILRow
        Try


            Dim SynchroGmailRow As Dst_Synchro_Gmail.SYNCHRO_GMAILRow

            SynchroGmailRow = Me.Dst_Synchro_Gmail1.SYNCHRO_GMAIL.NewSYNCHRO_GMAILRow

            'ajouter le login pour la connexion
            SynchroGmailRow.Compte = LoginGmail

            Me.Dst_Synchro_Gmail1.SYNCHRO_GMAIL.Rows.Add(SynchroGmailRow)

            ' The table adapter's Update sends every pending change in the SYNCHRO_GMAIL table,
            ' not only the row added here.
            Me.SynchrO_GMAILTableAdapter1.Update(Me.Dst_Synchro_Gmail1.SYNCHRO_GMAIL)

            Return SynchroGmailRow

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "AjouterCompteDanstableGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
#End Region 'Region "Modifier un Contact Gmail"

End Class
