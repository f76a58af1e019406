' Synchronises contacts between the local typed datasets and Google Contacts through the request
' object cr. On the Gmail side it counts and empties the group IdGroupeValnenia in batches, then
' recreates contacts from local rows, optionally keeping only one category. On the local side it
' splits free-text addresses and full names into fields and adds new CONTACT rows, attaching
' pending interlocutor rows to them. The last synchronisation date is kept per Gmail account in
' SYNCHRO_GMAIL, and the setter only writes once IdCompteEncours holds an account id, which the
' getter sets when it finds or adds the account row. Failures are appended to
' StrDernierLogContacts and shown in a message box.
Imports Google.GData.Client
Imports Google.GData.Extensions
Imports Google.GData.Contacts
Imports Google.Contacts
Imports System.Data.SqlClient

Partial Public Class Synchronisation_Contact
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the TotalResults count the server reports for the group query, not the number of
    ''' entries fetched; any exception gives 0, so a failed query looks like an empty group.
    ''' </summary>
    Private Function CalculerNombreContactToDelete() As Integer
        Try
            Dim q As New ContactsQuery(ContactsQuery.CreateContactsUri("default"))
            q.Group = IdGroupeValnenia
            Dim feed As Feed(Of Contact) = cr.Get(Of Contact)(q)
            Return feed.TotalResults
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Each pass fetches one page of the group; contacts that belong to more than one group only
    ''' lose their Valnenia membership and are queued for batch update, the others are queued for
    ''' batch delete.
    ''' </summary>
    Private Sub SupprimerContactsDuGroupeValnenia()
        Try
            Dim bln_PasTermine As Boolean = True
            While bln_PasTermine
                'contactsToDelete contient une liste des contacts dont seul le group Valnenia doit être supprimé
                Dim q As New ContactsQuery(ContactsQuery.CreateContactsUri("default"))
                q.Group = IdGroupeValnenia

                Dim feed As Feed(Of Contact) = cr.Get(Of Contact)(q)

                Dim contactsToDelete As New List(Of Contact)
                Dim contactsToSave As New List(Of Contact)

                For Each oContact As Contact In feed.Entries
                    ' The progress bar advances once per contact handled, so a contact seen again
                    ' in a later pass counts twice.
                    RafraichirAvancement(tEtatAvancement.Avancement, 1)

                    If oContact.GroupMembership.Count > 1 Then
                        'supprimer seulement le group.
                        For i As Integer = 0 To oContact.GroupMembership.Count - 1
                            ' Exit For is needed because RemoveAt shifts the remaining memberships
                            ' and shortens the list, so the loop bound would no longer be valid; a
                            ' contact whose memberships never match is still queued for update
                            ' unchanged.
                            If oContact.GroupMembership(i).HRef = IdGroupeValnenia Then
                                oContact.GroupMembership.RemoveAt(i)
                                Exit For
                            End If
                        Next
                        oContact.BatchData = New GDataBatchEntryData()
                        oContact.BatchData.Type = GDataBatchOperationType.update
                        contactsToSave.Add(oContact)
                    Else
                        oContact.BatchData = New GDataBatchEntryData()
                        oContact.BatchData.Type = GDataBatchOperationType.delete
                        contactsToDelete.Add(oContact)
                    End If

                Next

                ' Deletes are sent before updates, both to the batch URI of the fetched feed, and
                ' each list only holds contacts from this page.
                cr.Batch(contactsToDelete, New Uri(feed.AtomFeed.Batch), GDataBatchOperationType.delete)
                cr.Batch(contactsToSave, New Uri(feed.AtomFeed.Batch), GDataBatchOperationType.update)

                ' Each pass only handles the entries one query returns, so the group is queried
                ' again and the loop ends once it holds no contacts or a pass removes none.
                Dim nbRestant As Integer = cr.Get(Of Contact)(q).TotalResults
                ' With 120 contacts reported before the pass and 95 after it, the loop runs again;
                ' with 0 left it stops, and with 120 still there it also stops so a pass that
                ' removes nothing cannot loop forever.
                bln_PasTermine = nbRestant > 0 AndAlso nbRestant < feed.TotalResults

            End While
        Catch ex As Exception
            StrDernierLogContacts.Append("<!> ERREUR : " & ex.Message & vbNewLine)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "SupprimerContactsGroupeValnenia", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try


    End Sub
    ''' <summary>
    ''' Creates a Gmail contact for each local row through CreerContactGmail, skipping rows without
    ''' the wanted category when a category filter is set.
    ''' </summary>
    Private Sub RecreerContactValneniaDansGmail(ByVal _ContactsToExport As List(Of Dst_Contacts.CONTACTRow))
        Try
            For Each ctForExport As Dst_Contacts.CONTACTRow In _ContactsToExport
                RafraichirAvancement(tEtatAvancement.Avancement, 1)

                If BlnFiltreCategorie = True Then
                    ' When the filter is active, rows with null or empty Categories are never
                    ' exported.
                    If Not ctForExport.IsCategoriesNull AndAlso ctForExport.Categories <> "" Then
                        ' Categories holds ids separated by semicolons and prefixed with #, so
                        ' "#3;#12;" gives "#3", "#12" and a blank part that is skipped, and "#12"
                        ' is compared as 12; a non-numeric part makes CInt throw, which ends the
                        ' whole export in the Catch below.
                        Dim tbl_str_CategoriesValnenia() As String = ctForExport.Categories.Split(";")

                        ' Vérifier si le contact a bien la bonne categorie.
                        Dim blnHasBonneCategorie As Boolean = False
                        For Each strCategorie As String In tbl_str_CategoriesValnenia
                            If strCategorie.Trim = "" Then Continue For
                            If CInt(strCategorie.Replace("#", "")) = IdCategorieValneniaASynchroniser Then
                                blnHasBonneCategorie = True
                                Exit For
                            End If
                        Next
                        If blnHasBonneCategorie = True Then
                            CreerContactGmail(ctForExport)
                        End If
                    End If
                Else
                    CreerContactGmail(ctForExport)
                End If

            Next

        Catch ex As Exception
            StrDernierLogContacts.Append("<!> ERREUR : " & ex.Message & vbNewLine)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "RecreerTousLesContactsValneniaDansGmail", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' One regex splits an address into three groups: everything up to the last whitespace that
    ''' precedes 4 or 5 digits, those digits, and the rest. For "3 rue Haute 75001 Paris" the groups
    ''' are "3 rue Haute ", "75001" and " Paris", the city keeping its leading space.
    ''' </summary>
    Private Function GetZipCode(ByVal strExpr As String, ByVal Typadr As TypeInfoAdresse) As String

        Dim r As New System.Text.RegularExpressions.Regex("(^.*\s)(\d{4,5})(.*$)")
        ' Line breaks become spaces first because . does not match them, so the pattern can span a
        ' multi-line address.
        strExpr = strExpr.Replace(Chr(13), " ").Replace(Chr(10), " ")
        Select Case Typadr
            Case TypeInfoAdresse.Rue

                ' Without a match Replace returns the input unchanged, so the whole address
                ' becomes the street; dashes then become line breaks, " - " first so its spaces go
                ' with it.
                Dim strRue As String = r.Replace(strExpr, "$1")
                If strRue.Trim <> "" Then strRue = strRue.Replace(" - ", vbCrLf).Replace("-", vbCrLf)

                GetZipCode = strRue
            Case TypeInfoAdresse.CP

                ' When the pattern does not match, both replacements return the unchanged input
                ' and are equal, which is how a missing postcode is detected.
                If r.Replace(strExpr, "$2") <> r.Replace(strExpr, "$1") Then
                    Dim strCP As String = r.Replace(strExpr, "$2")
                    ' A postcode that is too long is cut to MaxLength characters of the
                    ' column.
                    If strCP.Length > Dst_Contacts1.CONTACT.Columns("CP_Bureau").MaxLength Then
                        strCP = strCP.Substring(0, Dst_Contacts1.CONTACT.Columns("CP_Bureau").MaxLength)
                    End If
                    GetZipCode = strCP
                Else
                    GetZipCode = ""
                End If

            Case TypeInfoAdresse.Ville

                If r.Replace(strExpr, "$3") <> r.Replace(strExpr, "$2") Then
                    Dim strVille As String = r.Replace(strExpr, "$3")
                    If strVille.Length > Dst_Contacts1.CONTACT.Columns("Ville_Bureau").MaxLength Then
                        strVille = strVille.Substring(0, Dst_Contacts1.CONTACT.Columns("Ville_Bureau").MaxLength)
                    End If
                    GetZipCode = strVille
                Else
                    GetZipCode = ""
                End If
            ' Any other address type yields an empty string.
            Case Else
                Return ""
        End Select

        r = Nothing

    End Function

    ''' <summary>
    ''' If the first word is found in g_tbl_titre it becomes the title, compared exactly and
    ''' case-sensitively; of the remaining words the last is the first name and the rest form the
    ''' surname. For "Dupont Marie Jean" with no title, Nom is "Dupont Marie" and Prenom is "Jean".
    ''' Only spaces separate words, and a null input throws inside the Try and returns an empty
    ''' result after a message box.
    ''' </summary>
    Private Function Retrouver_Nom_Complet(ByVal str_Nom_Complet As String) As tNomComplet
        'on cherche ici à différencier le titre / Le nom  / Le Prénom
        'En convention d'écriture Valnenia, le titre s'il existe est toujours en première position quand le nom est composé d'un ou plusieurs mots (dont le prénom).
        'La première position est la position du nom
        'La dernière position étant la position du prénom.
        Dim retour As New tNomComplet
        Try
            If str_Nom_Complet.Trim(" ") = "" Then Return retour


            Dim tbl_mots() As String = str_Nom_Complet.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            Dim nomComplet As New tNomComplet
            With nomComplet
                Dim i_position_mot_a_traiter As Integer = 0

                If Array.IndexOf(g_tbl_titre, tbl_mots(i_position_mot_a_traiter)) > -1 Then
                    .str_Titre = tbl_mots(0)
                    i_position_mot_a_traiter += 1
                End If

                'Le dernier mot est le Prénom.
                'les autres constituent le nom.
                If tbl_mots.GetLength(0) - i_position_mot_a_traiter >= 2 Then
                    .str_Prenom = tbl_mots(tbl_mots.GetLength(0) - 1)
                    For i_compteur As Integer = i_position_mot_a_traiter To tbl_mots.GetLength(0) - 2
                        .str_Nom = .str_Nom & tbl_mots(i_compteur) & " "
                    Next
                    .str_Nom = .str_Nom.TrimEnd(" ")
                ElseIf tbl_mots.GetLength(0) > i_position_mot_a_traiter Then
                    .str_Nom = tbl_mots(0 + i_position_mot_a_traiter)
                End If


            End With
            Return nomComplet
        Catch ex As Exception
            MsgBox(ex.Message)
            Return retour
        End Try
    End Function

    ' Retourne ou applique la date de dernière synchronisation avec le serveur
    Private Property DateDerniere_Synchro() As Date
        Get

            ' SYNCHRO_GMAIL is reloaded on every read. The first read matches the row whose Compte
            ' equals LoginGmail ignoring case, keeping the last match, adds a row through
            ' AjouterCompteDanstableGmail if none exists, and caches its IdSynchro; later reads
            ' look the row up by that id.
            SynchrO_GMAILTableAdapter1.Fill(Dst_Synchro_Gmail1.SYNCHRO_GMAIL)
            Dim synchroRow As Dst_Synchro_Gmail.SYNCHRO_GMAILRow = Nothing
            If IdCompteEncours = -1 Then

                For Each synchroForEach As Dst_Synchro_Gmail.SYNCHRO_GMAILRow In Dst_Synchro_Gmail1.SYNCHRO_GMAIL
                    If synchroForEach.Compte.ToLower = LoginGmail.ToLower Then
                        synchroRow = synchroForEach
                    End If
                Next
                If synchroRow Is Nothing Then synchroRow = AjouterCompteDanstableGmail()

                If synchroRow Is Nothing Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Compte Gmail non trouvé dans la table.", "Synchronisation Gmail", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Else
                    IdCompteEncours = synchroRow.IdSynchro
                    If Not synchroRow.IsLastmailUpdateNull Then m_DateDerniere_Synchro = synchroRow.LastmailUpdate
                End If

            Else

                synchroRow = Dst_Synchro_Gmail1.SYNCHRO_GMAIL.FindByIdSynchro(IdCompteEncours)
                If synchroRow Is Nothing Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Compte Gmail non trouvé dans la table.", "Synchronisation Gmail", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Else
                    If Not synchroRow.IsLastmailUpdateNull Then m_DateDerniere_Synchro = synchroRow.LastmailUpdate
                End If

            End If

            ' When the row is missing or LastmailUpdate is null, the previously cached value is
            ' returned unchanged.
            Return m_DateDerniere_Synchro

        End Get
        Set(ByVal value As Date)

            ' The date is written straight to the database on the connection of
            ' ContactTableAdapter1, opened here if needed, rather than through the dataset; the
            ' cached field only changes after the update has run.
            If IdCompteEncours = -1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Compte Gmail non trouvé dans la table.", "Synchronisation Gmail", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                If Me.ContactTableAdapter1.Connection.State <> ConnectionState.Open Then
                    Me.ContactTableAdapter1.Connection.Open()
                End If

                Dim _cmd As New SqlCommand("Update SYNCHRO_GMAIL Set LastmailUpdate= @LastmailUpdate WHERE IdSynchro = @IdSynchro", Me.ContactTableAdapter1.Connection)
                ' The table and the field both receive the value passed.
                _cmd.Parameters.AddWithValue("@LastmailUpdate", value)
                _cmd.Parameters.AddWithValue("@IdSynchro", IdCompteEncours)
                _cmd.ExecuteNonQuery()
                m_DateDerniere_Synchro = value
            End If
        End Set
    End Property

    Property IdCategorieValneniaASynchroniser() As Integer
        Get
            Return m_IdCategorieValneniaASynchroniser
        End Get
        Set(ByVal Value As Integer)
            m_IdCategorieValneniaASynchroniser = Value
        End Set
    End Property
    ''' <summary>
    ''' An id of -1 means no category filter.
    ''' </summary>
    ReadOnly Property BlnFiltreCategorie() As Boolean
        Get
            If m_IdCategorieValneniaASynchroniser = -1 Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Writes the value into the settings entry by name; nothing here calls Save on the settings.
    ''' </summary>
    WriteOnly Property ConnexionSql() As String
        Set(ByVal Value As String)
            My.MySettings.Default("Valnenia3ConnectionString") = Value
        End Set
    End Property

    ''' <summary>
    ''' Incremented by one for each row CreerContactValnenia adds.
    ''' </summary>
    Property NbContactsValneniamodif() As Integer
        Get
            Return m_NbContactsValneniamodif
        End Get
        Set(ByVal Value As Integer)
            m_NbContactsValneniamodif = Value
        End Set
    End Property
    ''' <summary>
    ''' Fills a new row through MajContactValnenia, adds it to the in-memory CONTACT table and
    ''' returns its IdContact, or -1 after an error.
    ''' </summary>
    Private Function CreerContactValnenia(ByVal oContact As Contact) As Integer
        Try
            Dim CtRow As Dst_Contacts.CONTACTRow = Dst_Contacts1.CONTACT.NewCONTACTRow
            MajContactValnenia(oContact, CtRow, True)

            Dst_Contacts1.CONTACT.Rows.Add(CtRow)
            m_NbContactsValneniamodif = m_NbContactsValneniamodif + 1

            'ici ajouter les interlocuteurs
            'Mettre à jour l'ID des interlocuteurs maintenant que l'ID du Contact est connu. 
            Dim tbl_Interloc() As Dst_Contacts.CONTACT_INTERLOCUTEURRow = Dst_Contacts1.CONTACT_INTERLOCUTEUR.Select("IdContact =-1")
            For i As Integer = 0 To tbl_Interloc.GetLength(0) - 1
                tbl_Interloc(i).IdContact = CtRow.IdContact
            Next
            Return CtRow.IdContact
        Catch ex As Exception
            StrDernierLogContacts.Append("<!> ERREUR : " & ex.Message & vbNewLine)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "CreerContactValnenia", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return -1
        End Try
    End Function

End Class
