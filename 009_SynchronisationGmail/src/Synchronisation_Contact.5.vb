Imports System.Xml
Imports Google.GData.Client
Imports Google.GData.Extensions
Imports Google.GData.Contacts
Imports Google.Contacts
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports Synchronisation_Gmail.MDIValnenia
Imports System.Windows.Forms

Partial Public Class Synchronisation_Contact
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Déclaration des propriétés et variables"
    'Informations du serveur sql sur lequel et ouverte la base active

    'Requetes gmail

    'ID du group valnenia dans Gmail

    'Date de dernière synchronisation

#End Region

#Region "Gestion des identifiants VALNENIA "

    ''' <summary>
    ''' The stored value is XML with one Base_Valnenia node per server and database pair. The node
    ''' matching the open connection has its id replaced, or a new node is appended. An empty value
    ''' starts a new Valnenia root. Any error returns "". A plain numeric value is not XML, so
    ''' LoadXml throws and "" is returned.
    ''' </summary>
    Private Function EcrireIdValnenia(ByVal _ValeurOutlook As String, ByVal _Id As Integer) As String
        Dim stringwriter As IO.StringWriter
        Dim doc As XmlDocument
        Dim xWriter As XmlTextWriter
        Dim xnodes As XmlNodeList
        Dim TrouveBase As Boolean
        Dim node As XmlElement
        Dim serveur As String
        Dim base As String
        Dim IdContact As Integer


        Try
            doc = New XmlDocument
            If _ValeurOutlook <> "" Then
                doc.LoadXml(_ValeurOutlook)
                TrouveBase = False
                xnodes = doc.GetElementsByTagName("Base_Valnenia")
                For Each node In xnodes
                    serveur = node("Serveur").InnerText
                    base = node("Base").InnerText
                    ' The id of every node is parsed before the comparison, so a non-numeric id in
                    ' an earlier node makes the whole call return "".
                    IdContact = CInt(node("IdContactValnenia").InnerText)
                    ' Both the server name and the database name must equal those of the open
                    ' connection exactly, with case-sensitive comparison.
                    If serveur.Equals(_InformationsServeur.DataSource) AndAlso base.Equals(_InformationsServeur.Database) Then
                        TrouveBase = True
                        node("IdContactValnenia").InnerText = _Id
                        Exit For
                    End If
                Next node
                If Not TrouveBase Then
                    xnodes = doc.GetElementsByTagName("Valnenia")
                    AjouterBase(doc, _Id)
                End If
            Else
                'Ajouter un nouveau noeud Valnenia
                Dim Ele As XmlElement = doc.CreateElement("Valnenia")
                doc.AppendChild(Ele)
                AjouterBase(doc, _Id)
            End If
            stringwriter = New IO.StringWriter()
            xWriter = New XmlTextWriter(stringwriter)

            doc.Save(xWriter)
            EcrireIdValnenia = stringwriter.ToString
        Catch ex As Exception
            EcrireIdValnenia = ""
        End Try
    End Function

    ''' <summary>
    ''' A numeric value is accepted as belonging to this database. Empty or invalid XML returns
    ''' False.
    ''' </summary>
    Private Function ContactExisteDansCetteBase(ByVal _ValeurOutlook As String) As Boolean
        Dim xnodes As XmlNodeList
        Dim node As XmlElement
        Dim doc As XmlDocument
        Dim serveur As String
        Dim base As String

        Try
            If _ValeurOutlook <> "" Then
                'Si la valeur est numérique, c'est qu'on rentre sur une version précédente de l'valnenia
                If IsNumeric(_ValeurOutlook) Then
                    Return True
                End If
                doc = New XmlDocument
                doc.LoadXml(_ValeurOutlook)
                xnodes = doc.GetElementsByTagName("Base_Valnenia")
                For Each node In xnodes
                    serveur = node("Serveur").InnerText
                    base = node("Base").InnerText
                    If serveur.Equals(_InformationsServeur.DataSource) AndAlso base.Equals(_InformationsServeur.Database) Then
                        Return True
                    End If
                Next node
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Function LireIdValnenia(ByVal _ValeurOutlook As String) As Integer
        Dim xnodes As XmlNodeList
        Dim node As XmlElement
        Dim doc As XmlDocument

        Dim serveur As String
        Dim base As String
        Dim IdContact As Integer

        Try
            If _ValeurOutlook <> "" Then
                'Si la valeur est numérique, c'est qu'on rentre sur une version précédente de l'valnenia
                If IsNumeric(_ValeurOutlook) Then
                    Return CInt(_ValeurOutlook)
                End If
                doc = New XmlDocument
                doc.LoadXml(_ValeurOutlook)
                xnodes = doc.GetElementsByTagName("Base_Valnenia")
                For Each node In xnodes
                    serveur = node("Serveur").InnerText
                    base = node("Base").InnerText
                    ' As in EcrireIdValnenia, a non-numeric id in any node checked before the
                    ' matching one makes the call return -1.
                    IdContact = CInt(node("IdContactValnenia").InnerText)
                    If serveur.Equals(_InformationsServeur.DataSource) AndAlso base.Equals(_InformationsServeur.Database) Then
                        Return CInt(node("IdContactValnenia").InnerText)
                    End If
                Next node
            Else
                Return -1
            End If
        Catch ex As Exception
            Return -1
        End Try
    End Function

#End Region

#Region "Synchronisation Gamil"

    Private Sub DemarrerSynchronisation_GMail()
        Try
            If DateLastSynchroInferieureUneMinute() Then
                ' With account id -1 the form closes without a message. Otherwise the user is told
                ' the interval is too short.
                If IdCompteEncours = -1 Then
                    Me.Close()
                    Exit Sub
                Else
                    XtraMessageBox.Show("Le délai écoulé depuis la dernière synchronisation est trop court." & vbCrLf & _
                                        "Veuillez essayer ultérieurement ou diminuer le délai dans vos options.", "Synchronisation Gmail", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If

            End If
            RafraichirAvancement(tEtatAvancement.GMail_Initialisation, -1)
            Dim BlnSynchroOk As Boolean = False
            StrDernierLogContacts = New StringBuilder("Connexion au compte Gmail : " & LoginGmail & vbCrLf)
            ' A connection failure leaves before the Finally below, so the label keeps its
            ' previous look.
            If Not InitialiserConnexionGmail(LoginGmail, PasswordGmail) Then
                RafraichirAvancement(tEtatAvancement.GMail_ErreurConnexion, -1)
                Exit Sub
            End If

            Try
                BlnSynchroOk = SynchroniserContactsAvecGmail()
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Debut Synchronisation Contact", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                ' Blue italic means success with a log, red means failure with a log. The label is
                ' cleared only when no log exists.
                If BlnSynchroOk And (Not StrDernierLogContacts Is Nothing) Then
                    With lblInfosActionContacts
                        .Cursor = Cursors.Hand
                        .ForeColor = System.Drawing.Color.DarkBlue
                        .Font = New Font(.Font.FontFamily, .Font.Size, FontStyle.Italic)
                    End With
                Else
                    If Not StrDernierLogContacts Is Nothing Then
                        With lblInfosActionContacts
                            .Cursor = Cursors.Hand
                            .ForeColor = Color.Red
                            .Font = New Font(.Font.FontFamily, .Font.Size, FontStyle.Italic)
                        End With
                    Else
                        With lblInfosActionContacts
                            .Cursor = Cursors.Default
                            .Text = ""
                            .Refresh()
                        End With
                    End If
                End If
            End Try

        Catch ex As Exception
        End Try
    End Sub

    Private Function RecupererIdContact(ByVal _Contact As Google.Contacts.Contact) As Integer
        Dim IdCont As Integer
        Try
            For Each ExtendedProperty As Google.GData.Extensions.ExtendedProperty In _Contact.ExtendedProperties
                If ExtendedProperty.Name = "IdValnenia" Then
                    ' The first IdValnenia property wins. A value that cannot be converted to an
                    ' integer gives -1.
                    IdCont = CType(ExtendedProperty.Value, Integer)
                    Return IdCont
                End If
            Next
            Return -1
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Removes IdValnenia from every contact in the group, with one Update call per contact
    ''' changed.
    ''' </summary>
    Private Function SupprimerContactsEXTENTEDPROPERTIESGmail() As Boolean
        Try
            Dim query As New ContactsQuery(ContactsQuery.CreateContactsUri("default"))
            query.Group = IdGroupeValnenia
            Dim feed As Feed(Of Google.Contacts.Contact) = cr.Get(Of Google.Contacts.Contact)(query)
            Dim colContactValnenia As List(Of Dst_Contacts.CONTACTRow) = Nothing
            If mOptionsSynchroContactGmail.blnSynchroniserContactsArchives = False Then
                colContactValnenia = CType(Dst_Contacts1.CONTACT.Select("Archive <> 1"), Dst_Contacts.CONTACTRow()).ToList
            Else
                colContactValnenia = CType(Dst_Contacts1.CONTACT.Select(), Dst_Contacts.CONTACTRow()).ToList
            End If
            Dim nb As Integer = colContactValnenia.Count + feed.TotalResults
            RafraichirAvancement(tEtatAvancement.GMail_DemarrageSynchronisation, nb)

            Dim colContactProcess As New List(Of String)
            For Each contact As Google.Contacts.Contact In feed.Entries
                RafraichirAvancement(tEtatAvancement.Avancement, 1)
                If contact.ExtendedProperties.Count > 0 Then
                    For i = 0 To contact.ExtendedProperties.Count - 1
                        If contact.ExtendedProperties.Item(i).Name = "IdValnenia" Then
                            contact.ExtendedProperties.Remove(contact.ExtendedProperties(i))
                            cr.Update(contact)
                            ' Leaving right after Remove matters because removal shifts the
                            ' indexes and leaves the loop bound stale.
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "SupprimerContactsEXTENTEDPROPERTIESGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

    Private Function SynchroniserContactsAvecGmail() As Boolean


        Try
            StrDernierLogContacts.Append("DEBUT de la synchronisation : " & Now() & vbCrLf)
            'Récupération des groupes Valnenia
            Me.ContactTableAdapter1.Fill(Me.Dst_Contacts1.CONTACT)
            Me.ContacT_INTERLOCUTEURTableAdapter1.Fill(Me.Dst_Contacts1.CONTACT_INTERLOCUTEUR)

            RafraichirAvancement(tEtatAvancement.GMail_RechercheDuGroupe, -1)
            StrDernierLogContacts.Append("Recherche du groupe Valnenia dans Gmail" & vbCrLf)
            ' This must run before any query that filters on IdGroupeValnenia. Its error ends the
            ' synchronisation, logged and shown by the Catch below.
            CreerGroupeValneniaDansGmail()

            ' With no previous sync date there is nothing to compare against, so the Valnenia list
            ' is sent in bulk instead of being merged contact by contact.
            If DateDerniere_Synchro = Nothing Then
                'Première synchronisation
                StrDernierLogContacts.Append("Création des contacts Valnenia dans Gmail..." & vbCrLf)

                Dim ListeContactValnenia As List(Of Dst_Contacts.CONTACTRow) = Nothing
                If mOptionsSynchroContactGmail.blnSynchroniserContactsArchives = False Then
                    ListeContactValnenia = CType(Dst_Contacts1.CONTACT.Select("Archive <> 1"), Dst_Contacts.CONTACTRow()).ToList
                Else
                    ListeContactValnenia = CType(Dst_Contacts1.CONTACT.Select(), Dst_Contacts.CONTACTRow()).ToList
                End If

                ' The progress total counts one step per contact to delete plus one per contact to
                ' create.
                Dim nb As Integer = CalculerNombreContactToDelete() + ListeContactValnenia.Count
                RafraichirAvancement(tEtatAvancement.GMail_TransfertDesContacts, nb)
                SupprimerContactsDuGroupeValnenia()

                RecreerContactValneniaDansGmail(ListeContactValnenia)

                DateDerniere_Synchro = Now()

            Else

                'Synchronisation avec la date de dernière synchro
                '============================================'

                Dim query As New ContactsQuery(ContactsQuery.CreateContactsUri("default"))
                query.Group = IdGroupeValnenia
                Dim feed As Feed(Of Google.Contacts.Contact) = cr.Get(Of Google.Contacts.Contact)(query)

                'Attention on se base sur les contacts Valnenia COMMUNS
                Dim colContactValnenia As List(Of Dst_Contacts.CONTACTRow) = Nothing
                If mOptionsSynchroContactGmail.blnSynchroniserContactsArchives = False Then
                    colContactValnenia = CType(Dst_Contacts1.CONTACT.Select("Archive <> 1"), Dst_Contacts.CONTACTRow()).ToList
                Else
                    colContactValnenia = CType(Dst_Contacts1.CONTACT.Select(), Dst_Contacts.CONTACTRow()).ToList
                End If
                ' The progress total counts one step per Valnenia row plus one per Gmail contact
                ' in the group, matching the two loops below.
                Dim nb As Integer = colContactValnenia.Count + feed.TotalResults
                RafraichirAvancement(tEtatAvancement.GMail_DemarrageSynchronisation, nb)

                Dim colContactProcess As New List(Of String)
                For Each contact As Google.Contacts.Contact In feed.Entries
                    RafraichirAvancement(tEtatAvancement.Avancement, 1)
                    'Récupération de l'id Valnenia sur le contact Gmail
                    StrDernierLogContacts.Append("Traitement du contact Gmail : " & contact.Name.FullName & vbCrLf)

                    If contact.ExtendedProperties.Count > 0 Then
                        Dim IdContactValnenia As Integer
                        IdContactValnenia = RecupererIdContact(contact)
                        ' Si trouvé on vérifie la date
                        If IdContactValnenia <> -1 Then
                            Dim LigneContactValnenia As Dst_Contacts.CONTACTRow
                            LigneContactValnenia = Dst_Contacts1.CONTACT.FindByIdContact(IdContactValnenia)
                            ' FindByIdContact searches the whole CONTACT table, archived rows
                            ' included, so an archived contact is never treated as deleted here.
                            If (Not LigneContactValnenia Is Nothing) Then
                                'Le contact existe toujours

                                'Doit-on le traiter ?
                                Dim BlnTraiteContact As Boolean = True
                                If BlnFiltreCategorie Then
                                    BlnTraiteContact = False
                                    'Vérifier si ce contact est taguée au departement
                                    If Not LigneContactValnenia.IsCategoriesNull AndAlso LigneContactValnenia.Categories <> "" Then
                                        Dim StrCategories As String = LigneContactValnenia.Categories
                                        Dim TbStrCategories As String() = StrCategories.Split(";")
                                        For Each StrCat As String In TbStrCategories
                                            ' Categories are stored as text like "#3;#12;". Empty
                                            ' pieces are skipped and "#" is stripped before CInt.
                                            ' With IdCategorieValneniaASynchroniser = 12,
                                            ' "#3;#12;" matches on the second piece. A non-numeric
                                            ' piece throws and aborts the whole synchronisation
                                            ' through the outer Catch.
                                            If StrCat.Trim <> "" AndAlso CInt(StrCat.Replace("#", "")) = IdCategorieValneniaASynchroniser Then
                                                BlnTraiteContact = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If

                                If BlnTraiteContact Then
                                    If mOptionsSynchroContactGmail.blnSynchroniserContactsArchives = False Then
                                        ' Archived rows are skipped here and are also absent from
                                        ' colContactValnenia when archives are excluded, so they
                                        ' are neither updated nor recreated.
                                        If Not LigneContactValnenia.IsArchiveNull AndAlso LigneContactValnenia.Archive Then
                                            BlnTraiteContact = False
                                        End If
                                    End If
                                    If BlnTraiteContact Then
                                        ' Added before the date checks so that an unchanged
                                        ' contact still counts as present in Gmail and is not
                                        ' recreated by the second loop. The list holds strings, so
                                        ' the id is stored as text and compared as text when
                                        ' looked up later.
                                        colContactProcess.Add(IdContactValnenia)
                                        'Recup de la date de modif
                                        If Not LigneContactValnenia.IsDateModifInfosContactspourSynchroNull Then
                                            Dim DateModifContactValnenia As DateTime = LigneContactValnenia.DateModifInfosContactspourSynchro
                                            ' DateTime.Subtract ignores the Kind of each value, so
                                            ' Updated and the stored sync date must be in the same
                                            ' time reference for these spans to mean anything.
                                            Dim DateModifontactGmail As DateTime = contact.Updated
                                            ' Changes made before the last sync give negative
                                            ' spans, which never reach a positive delay, so they
                                            ' trigger nothing.
                                            Dim SpanDepuisSynchroValnenia As TimeSpan = DateModifContactValnenia.Subtract(Me.m_DateDerniere_Synchro)
                                            Dim SpanDepuisSynchroGmail As TimeSpan = DateModifontactGmail.Subtract(Me.m_DateDerniere_Synchro)
                                            ' Valnenia is tested first, so when both sides changed
                                            ' since the last run the Valnenia version overwrites
                                            ' Gmail. A side counts as changed only if its change
                                            ' is at least the configured delay after the last
                                            ' sync. Example: last sync 10:00, delay 5: a change at
                                            ' 10:03 (3 min) is ignored, one at 10:07 is pushed. A
                                            ' Days > 0 span is always at least 1440 minutes, so
                                            ' the Days test only matters when the delay is larger
                                            ' than that.
                                            If (SpanDepuisSynchroValnenia.Days > 0) Or (SpanDepuisSynchroValnenia.TotalMinutes >= Me.mOptionsSynchroContactGmail.Delai_Minutes_Entre_Synchro) Then
                                                'Contact Valnenia modifié depuis la dernière synchro, on le met à jour dans Gmail
                                                StrDernierLogContacts.Append("     => MAJ du contact Gmail" & vbCrLf)
                                                MajContactGmail(contact, LigneContactValnenia, False, False)
                                            ElseIf (SpanDepuisSynchroGmail.Days > 0) Or (SpanDepuisSynchroGmail.TotalMinutes >= Me.mOptionsSynchroContactGmail.Delai_Minutes_Entre_Synchro) Then
                                                'Contact Gmail modifié depuis la dernière synchro, on le met à jour dans Valnenia
                                                StrDernierLogContacts.Append("     => MAJ du contact Valnenia" & vbCrLf)
                                                MajContactValnenia(contact, LigneContactValnenia, False)
                                                m_NbContactsValneniamodif = m_NbContactsValneniamodif + 1
                                            End If
                                        Else
                                            'Contact Valnenia sans date, on le met à jour à partir de Gmail
                                            StrDernierLogContacts.Append("     => MAJ du contact Valnenia" & vbCrLf)
                                            MajContactValnenia(contact, LigneContactValnenia, False)
                                            m_NbContactsValneniamodif = m_NbContactsValneniamodif + 1
                                        End If
                                    End If
                                End If
                            Else
                                'Le contact n'existe potentiellement plus
                                'Faut il le supprimer ?
                                If (mOptionsSynchroContactGmail.blnSupprimerlesContactsValneniaDansGmail) Then
                                    'Contact supprimé
                                    StrDernierLogContacts.Append("     => SUPPRESSION du contact Gmail" & vbCrLf)
                                    cr.Delete(contact)

                                End If

                            End If
                        Else
                            'Il s'agit vraisemblablement d'un contact provenant directement de Gmail (Mobile ou autre)
                            'Si l'option est active, on le créer dans valnenia
                            If (mOptionsSynchroContactGmail.blnAjouterlesContactsGmailDansValnenia) Then
                                StrDernierLogContacts.Append("     => CREATION du contact dans Valnenia" & vbCrLf)
                                Dim id As Integer = CreerContactValnenia(contact)
                                ' A failed creation returns -1 and no IdValnenia is written. The
                                ' Gmail contact then comes back through this branch on the next
                                ' run.
                                If id <> -1 Then
                                    'On Indique l'id Valnenia dans Gmail
                                    colContactProcess.Add(id)
                                    ' The property name must stay "IdValnenia", since
                                    ' RecupererIdContact looks for exactly this name on later
                                    ' runs.
                                    Dim extprop As New Google.GData.Extensions.ExtendedProperty(id, "IdValnenia")
                                    extprop.Name = "IdValnenia"
                                    extprop.Value = id
                                    contact.ExtendedProperties.Add(extprop)
                                    cr.Update(contact)
                                End If
                            End If
                        End If
                    Else
                        'Il s'agit vraisemblablement d'un contact provenant directement de Gmail (Mobile ou autre)
                        'Si l'option est active, on le créer dans valnenia
                        If (mOptionsSynchroContactGmail.blnAjouterlesContactsGmailDansValnenia) Then
                            StrDernierLogContacts.Append("     => CREATION du contact dans Valnenia" & vbCrLf)
                            Dim id As Integer = CreerContactValnenia(contact)
                            If id <> -1 Then
                                'On Indique l'id Valnenia dans Gmail
                                colContactProcess.Add(id)
                                Dim extprop As New Google.GData.Extensions.ExtendedProperty(id, "IdValnenia")
                                extprop.Name = "IdValnenia"
                                extprop.Value = id
                                contact.ExtendedProperties.Add(extprop)
                                cr.Update(contact)
                            End If
                        End If
                    End If
                Next

                ' Boucle sur tt les contacts Valnenia.
                'Vérifier si c'est dans la liste à traiter
                '    Si ce n'est pas le cas, le créer
                For Each contact As Dst_Contacts.CONTACTRow In colContactValnenia
                    RafraichirAvancement(tEtatAvancement.Avancement, 1)
                    ' Only Valnenia rows that no Gmail contact in the group pointed to get here,
                    ' so a row is created in Gmail once and then matched by its IdValnenia on
                    ' later runs.
                    If Not colContactProcess.Contains(contact.IdContact) Then
                        'Doit-on le traiter ?
                        Dim BlnTraiteContact As Boolean = True
                        If BlnFiltreCategorie Then
                            BlnTraiteContact = False
                            'Vérifier si ce contact est taguée au departement
                            If Not contact.IsCategoriesNull AndAlso contact.Categories <> "" Then
                                Dim StrCategories As String = contact.Categories
                                Dim TbStrCategories As String() = StrCategories.Split(";")
                                For Each StrCat As String In TbStrCategories
                                    If StrCat.Trim <> "" AndAlso CInt(StrCat.Replace("#", "")) = IdCategorieValneniaASynchroniser Then
                                        BlnTraiteContact = True
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        If BlnTraiteContact Then
                            CreerContactGmail(contact)
                            If contact.IsAffiche_CommeNull Then
                                StrDernierLogContacts.Append("CREATION du contact Gmail :(sans titre)" & vbCrLf)
                            Else
                                StrDernierLogContacts.Append("CREATION du contact Gmail :" & contact.Affiche_Comme & vbCrLf)
                            End If
                        End If
                    End If
                Next

                RafraichirAvancement(tEtatAvancement.Fin, -1)
                ' The DataSet is written back only after both loops. Interlocutors are saved only
                ' when their option is set.
                Me.ContactTableAdapter1.Update(Me.Dst_Contacts1.CONTACT)
                If mOptionsSynchroContactGmail.blnSynchroniserInterlocuteurs Then Me.ContacT_INTERLOCUTEURTableAdapter1.Update(Me.Dst_Contacts1.CONTACT_INTERLOCUTEUR)
                ' The date moves forward only after a successful save. If an exception occurs
                ' earlier, the date is left unchanged and the same changes are looked at again on
                ' the next run.
                DateDerniere_Synchro = Now()
                StrDernierLogContacts.Append("FIN de la synchronisation : " & Now() & vbCrLf)

            End If

            ' A run that reaches the end is still reported as failed if any step flagged a
            ' blocking error.
            If m_bln_Au_moins_une_Erreur_Bloquante Then
                RafraichirAvancement(tEtatAvancement.FinAvecErreur, -1)
                Return False
            Else
                RafraichirAvancement(tEtatAvancement.Fin, -1)
                Return True
            End If
        Catch ex As Exception
            ' An exception stops the remaining contacts. Gmail changes already sent stay in place,
            ' while the DataSet is not saved and the sync date is not advanced.
            StrDernierLogContacts.Append("<!> ERREUR : " & ex.Message & vbCrLf)
            XtraMessageBox.Show(ex.Message, "SynchroniserContactsAvecGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RafraichirAvancement(tEtatAvancement.FinAvecErreur, -1)
            Return False
        End Try
    End Function


    Private Function InitialiserConnexionGmail(ByVal StrLogin As String, ByVal StrPassWord As String) As Boolean
        Try
            rs = New RequestSettings("Valnenia", StrLogin, StrPassWord)
            ' With AutoPaging, feeds are read across every page, so feed.Entries covers the whole
            ' group and not just the first page.
            rs.AutoPaging = True
            cr = New ContactsRequest(rs)

            'Récupération d'un token à 24 heures, pour la suite
            AuthToken = cr.Service.QueryAuthenticationToken
            Return True
        Catch ex As Google.GData.Client.InvalidCredentialsException
            StrDernierLogContacts.Append("<!> ERREUR : Erreur de connexion à votre compte gmail : " & ex.Message & vbCrLf)
            XtraMessageBox.Show("Erreur de connexion à votre compte gmail : " & ex.Message, "InitialiserConnexionGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            StrDernierLogContacts.Append("<!> ERREUR : " & ex.Message & vbCrLf)
            XtraMessageBox.Show(ex.Message, "InitialiserConnexionGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    'Créer un groupe/libéllé dans Google pour stocker uniquermnt les contacts Valnenia

    Private Sub CreerGroupeValneniaDansGmail()
        'On vérifie s'il existe déjà
        Dim GroupCQ As New GroupsQuery(GroupsQuery.CreateGroupsUri("default"))
        Dim GroupFeed As Feed(Of Google.Contacts.Group) = cr.Get(Of Google.Contacts.Group)(GroupCQ)
        For Each GroupTest As Google.Contacts.Group In GroupFeed.Entries
            ' The group is matched by exact, case-sensitive title and the first match wins. If
            ' the group is renamed in Gmail, a new "Valnenia" group is created.
            If GroupTest.Title = "Valnenia" Then
                IdGroupeValnenia = GroupTest.Id
                Exit Sub
            End If
        Next

        Dim group As New Group
        group.Title = "Valnenia"

        'Cration du group
        Dim feedUri As New Uri(GroupsQuery.CreateGroupsUri("default"))
        Dim c As Google.Contacts.Group = cr.Insert(feedUri, group)
        Me.IdGroupeValnenia = c.Id
    End Sub


#End Region


End Class
