' Runs a contact synchronisation between the database CONTACT table and one or more Outlook
' contact folders, and reports its progress on the form's label and progress bar.
' DemarrerSynchronisation_Outlook starts SynchronisationAvecOutlook. That method loads contacts,
' interlocutors and categories into a fresh dataset and opens Outlook plus a Redemption session.
' It then walks the items of each selected folder and matches every contact item through
' SynchroniserContactOutlook, saves the CONTACT table, and can export the unmatched rows back to
' Outlook. Every step reports through RafraichirAvancement, which moves itself onto the UI thread.
' The shared flag blnFermer is checked between steps so that closing the form ends the run, and
' bln_SynchronisationContactOutlook refuses a second run while one is active.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Redemption
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports System.Data.SqlClient
Partial Public Class Synchronisation_Contact
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Maps each progress state to label text, colour and font and to progress bar values. _Nombre
    ''' is the new bar maximum for Outlook_Synchronisation, GMail_TransfertDesContacts and
    ''' GMail_DemarrageSynchronisation, and the increment for Avancement; the other states ignore
    ''' it. Nothing happens once blnFermer is set, and any exception is swallowed so that a display
    ''' problem never interrupts the synchronisation itself.
    ''' </summary>
    Private Sub RafraichirAvancement(ByVal _Etat As tEtatAvancement, Optional ByVal _Nombre As Integer = -1)
        Try
            If blnFermer = True Then
                Exit Sub
            End If
            ' From a worker thread, the same two arguments are handed to the
            ' RafraichirAvancementSynchronisation delegate through Invoke, which waits until the
            ' UI thread has run it.
            If Me.InvokeRequired = True Then
                Me.Invoke(RafraichirAvancementSynchronisation, New Object() {_Etat, _Nombre})
            Else
                Select Case _Etat
                    Case tEtatAvancement.Outlook_Initialisation
                        lblInfosActionContacts.Cursor = Cursors.Default
                        lblInfosActionContacts.Text = "Connexion avec Outlook"
                        lblInfosActionContacts.Refresh()
                        lblInfosActionContacts.ForeColor = Color.Black
                        lblInfosActionContacts.Font = New Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Regular)
                        ProgressBarControl_GmailContacts.EditValue = 0
                        lblInfosActionContacts.Visible = True
                        ProgressBarControl_GmailContacts.Visible = True

                    Case tEtatAvancement.Outlook_RechercheDossier
                        lblInfosActionContacts.Text = "Initialisation des contacts et des dossiers à synchroniser"
                    Case tEtatAvancement.Outlook_Synchronisation
                        ' The maximum is the total step count computed by the caller. For example,
                        ' two folders holding 40 and 10 items plus 30 database rows to export give
                        ' 80, and each Avancement call then adds one.
                        ProgressBarControl_GmailContacts.Properties.Maximum = _Nombre
                        ProgressBarControl_GmailContacts.EditValue = 0
                        ProgressBarControl_GmailContacts.Refresh()
                        lblInfosActionContacts.Text = "Synchronisation des contacts"
                    Case tEtatAvancement.Avancement
                        ' EditValue is read back as an Integer and increased by _Nombre, so
                        ' callers pass 1 per processed item.
                        ProgressBarControl_GmailContacts.EditValue = CInt(ProgressBarControl_GmailContacts.EditValue) + _Nombre
                        ProgressBarControl_GmailContacts.Refresh()
                    Case tEtatAvancement.Outlook_SynchronisationTermine
                        lblInfosActionContacts.Text = "Enregistrement des contacts en cours..."

                    Case tEtatAvancement.Outlook_DemarrerSynchronisationValnenia
                        lblInfosActionContacts.Text = "Ajout des contacts dans Outlook"

                    Case tEtatAvancement.Fin
                        ' The bar is forced to full here, whatever value the Avancement calls
                        ' reached.
                        ProgressBarControl_GmailContacts.EditValue = ProgressBarControl_GmailContacts.Properties.Maximum
                        ProgressBarControl_GmailContacts.Refresh()
                        lblInfosActionContacts.Text = "Synchronisation des contacts terminée."
                        ' The hand cursor, dark blue italic text and the wording set just below
                        ' (which replaces the text assigned above) mark the label as clickable to
                        ' open the report, and the cancel button is hidden.
                        lblInfosActionContacts.Cursor = Cursors.Hand
                        lblInfosActionContacts.ForeColor = Color.DarkBlue
                        lblInfosActionContacts.Font = New Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Italic)
                        btnAnnuler.Visible = False
                        lblInfosActionContacts.Text = "Synchronisation terminée (Cliquez ici pour visualiser le rapport)"
                    ' Unlike Fin, this state leaves the cancel button visible and the bar where it
                    ' stopped, and shows the label in red.
                    Case tEtatAvancement.FinAvecErreur
                        lblInfosActionContacts.Text = "Synchronisation des contacts terminée."
                        lblInfosActionContacts.Cursor = Cursors.Hand
                        lblInfosActionContacts.ForeColor = Color.Red
                        lblInfosActionContacts.Font = New Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Italic)
                    ' Same reset as Outlook_Initialisation, applied at the start of the Gmail run.
                    Case tEtatAvancement.GMail_Initialisation
                        lblInfosActionContacts.Cursor = Cursors.Default
                        lblInfosActionContacts.Text = "Initialisation de la connexion avec GMail"
                        lblInfosActionContacts.Refresh()
                        lblInfosActionContacts.ForeColor = Color.Black
                        lblInfosActionContacts.Font = New Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Regular)
                        ProgressBarControl_GmailContacts.EditValue = 0
                        lblInfosActionContacts.Visible = True
                        ProgressBarControl_GmailContacts.Visible = True
                    Case tEtatAvancement.GMail_ErreurConnexion
                        lblInfosActionContacts.Text = "Erreur de connexion au service Gmail (Cliquez ici pour visualiser le rapport)"
                        lblInfosActionContacts.Cursor = Cursors.Hand
                        lblInfosActionContacts.ForeColor = Color.Red
                        lblInfosActionContacts.Font = New Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Italic)
                        lblInfosActionContacts.Refresh()
                    Case tEtatAvancement.GMail_RechercheDuGroupe
                        lblInfosActionContacts.Text = "Recherche du groupe Valnenia dans Gmail"
                    Case tEtatAvancement.GMail_TransfertDesContacts
                        lblInfosActionContacts.Text = "Transfert des contacts Valnenia vers Gmail ..."
                        ProgressBarControl_GmailContacts.Properties.Maximum = _Nombre
                        ProgressBarControl_GmailContacts.EditValue = 0
                        ProgressBarControl_GmailContacts.Refresh()
                    Case tEtatAvancement.GMail_DemarrageSynchronisation
                        lblInfosActionContacts.Text = "Synchronisation des contacts avec GMail ..."
                        ProgressBarControl_GmailContacts.Properties.Maximum = _Nombre
                        ProgressBarControl_GmailContacts.EditValue = 0
                        ProgressBarControl_GmailContacts.Refresh()
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub
   
#Region "DECLARATION DES OBJETS ADO"
    Public WriteOnly Property InformationsServeur() As SqlConnection
        Set(ByVal value As SqlConnection)
            _InformationsServeur = value
        End Set
    End Property


#End Region
    ''' <summary>
    ''' Options read throughout the Outlook run: the folder list, the export target folder and the
    ''' add, export and delete flags. They must be set before a synchronisation starts, since they
    ''' are dereferenced without a null check.
    ''' </summary>
    Public Property InformationsOutlook() As InformationsSynchronisationOutlook
        Get
            Return _InformationsOutlook
        End Get
        Set(ByVal value As InformationsSynchronisationOutlook)
            _InformationsOutlook = value
        End Set
    End Property
    Private _InformationsOutlook As InformationsSynchronisationOutlook

    Public WriteOnly Property PeutAjouterContact() As Boolean
        Set(ByVal value As Boolean)
            m_bln_PeutAjouterContact = value
        End Set
    End Property
    Public WriteOnly Property PeutModifierContact() As Boolean
        Set(ByVal value As Boolean)
            m_bln_PeutModifierContact = value
        End Set
    End Property



    '################################ CONTACTS OUTLOOK #############################"
    'PERMET DE SAVOIR SI UNE SYNCHRONISATION EST EN COURS SUR LES CONTACTS DU OUTLOOK"

    Private Sub DemarrerSynchronisation_Outlook()
        ' Fills the form's own Dst_Contacts1.CONTACT, shows the initial progress state and runs
        ' the synchronisation. An exception from the synchronisation call is shown in a message
        ' box, one from the Fill is swallowed by the outer Try, and the Boolean result is
        ' discarded.
        Try
            Me.ContactTableAdapter1.Fill(Me.Dst_Contacts1.CONTACT)
            Dim bln As Boolean = False
            Try
                Me.RafraichirAvancement(tEtatAvancement.Outlook_Initialisation)
                Me.SynchronisationAvecOutlook()
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Debut Synchronisation Contact", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception

        End Try
    End Sub

#Region "FONCTION PERMETTANT D'EXPORTER LES CONTACTS VALNENIA DANS OUTLOOK"

    ''' <summary>
    ''' Permet de protéger le caractère '
    ''' </summary>
    Private Function DoubleQuote(ByVal strText As String) As String
        ' Doubles single quotes so the text can sit inside a quoted literal. For example, O'Neil
        ' becomes O''Neil, and an empty string is returned unchanged.
        If strText <> "" Then strText = Replace(strText, "'", "''")
        Return strText
    End Function

    ''' <summary>
    ''' Cette fonction permet de récupérer tous les dossiers à synchroniser
    ''' </summary>
    Private Function RechercherDossier_A_Synchroniser() As List(Of Outlook.MAPIFolder)
        Try
            Dim MesDossier As New List(Of Outlook.MAPIFolder)
            ' strDossierASynchroniser is a ';'-separated list of folder paths, each trimmed. A
            ' blank list falls back to the default Contacts folder. Returns Nothing when the form
            ' is closing; any error is passed on to the caller.
            If _InformationsOutlook.strDossierASynchroniser IsNot Nothing AndAlso InformationsOutlook.strDossierASynchroniser.Trim <> "" Then
                ' Each trimmed entry is resolved by ChercherDossierOutlook. For example, " Clients
                ' ; Fournisseurs" gives two lookups, "Clients" and "Fournisseurs". An empty entry
                ' left by a trailing ';' is still looked up as "".
                For Each _Dossier As String In InformationsOutlook.strDossierASynchroniser.Split(";"c)
                    If blnFermer Then
                        Return Nothing
                    End If
                    MesDossier.Add(ChercherDossierOutlook(_Dossier.Trim))
                Next
            Else
                ' Relies on oNS, so SynchronisationAvecOutlook must have created the namespace
                ' before this runs.
                MesDossier.Add(oNS.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts))
            End If
            Return MesDossier
        Catch ex As Exception
            Throw
        End Try
    End Function


#Region "SYNCHRONISATION DES CONTACT AVEC OUTLOOK"
    ''' <summary>
    ''' Returns True only when every step completes. It returns False when a run is already active
    ''' or on error, and also after an Exit Try on closing, because execution then falls through to
    ''' End Function with the default value.
    ''' </summary>
    Private Function SynchronisationAvecOutlook() As Boolean

        Try
            If blnFermer Then Exit Try
            If bln_SynchronisationContactOutlook Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Une synchronisation des contacts Outlook est déjà en cours d'exécution.", "Impossible de lancer une autre synchronisation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            bln_SynchronisationContactOutlook = True
            ' The log restarts with each run; the end time is appended only when the run finishes
            ' normally.
            StrDernierLogContacts = New System.Text.StringBuilder("DEBUT de la synchronisation : " & Now & vbNewLine)
            ' A new dataset for each run keeps the rows changed here apart from the form's
            ' Dst_Contacts1. The categories are loaded for the per-contact update overload.
            MesContacts = New Dst_Contacts
            ContactTableAdapter1.Fill(MesContacts.CONTACT)
            ContacT_INTERLOCUTEURTableAdapter1.Fill(MesContacts.CONTACT_INTERLOCUTEUR)
            
            Dim dstContactCate As New Synchronisation_Gmail.Dst_ContactsTableAdapters.CONTACT_CATEGORIESTableAdapter
            dstContactCate.Fill(MesContacts.CONTACT_CATEGORIES)

            oApp = New Outlook.Application()
            oNS = oApp.GetNamespace("mapi")
            Try
                ' Logon is attempted only when Outlook is online; a logon failure is ignored and
                ' the run continues with the namespace as it is.
                If oNS.Offline = False Then oNS.Logon("Outlook", , False, True)
            Catch ex As Exception
            End Try

            ' The Redemption session reads folder items by path. The Finally block logs it off on
            ' every exit if it is still logged on.
            maSessionRedemption = New RDOSession

            maSessionRedemption.Logon()

            Me.RafraichirAvancement(tEtatAvancement.Outlook_RechercheDossier)
            'récup de la liste des dossier à synchroniser 
            Dim MesDossiers As List(Of Outlook.MAPIFolder) = Me.RechercherDossier_A_Synchroniser
            ' Nothing here means the form was closed while the folders were being resolved.
            If MesDossiers Is Nothing Then
                Exit Try
            End If
            ' The total counts every item, not only contacts, because each item advances the bar
            ' even when it is skipped.
            Dim intNombreElem As Integer = 0
            For Each _itm As Outlook.MAPIFolder In MesDossiers
                'on additionne le nombre d'item de tous les dossiers récupérés
                intNombreElem += _itm.Items.Count
            Next
            ' The export loop advances the bar once per CONTACT row, so those rows are added to
            ' the total only when export is on.
            If Me.InformationsOutlook.blnAjouterContactDansOutlook = True Then
                intNombreElem += MesContacts.CONTACT.Count
            End If
            Me.RafraichirAvancement(tEtatAvancement.Outlook_Synchronisation, intNombreElem)
            ' Collects the IdContact of each row matched or added from Outlook; the export loop
            ' skips these rows so they are not written to Outlook again.
            Dim MaListeDesIdAverifierDansValnenia As New List(Of Integer)()

            For Each Dossier As Outlook.MAPIFolder In MesDossiers
                If blnFermer Then
                    Exit Try
                End If
                ' Each Outlook folder is reopened in Redemption through its FolderPath.
                Dim FolderRedemption As RDOFolder = maSessionRedemption.GetFolderFromPath(Dossier.FolderPath)
                For Each ElementOutlook As Object In FolderRedemption.Items
                    If blnFermer Then
                        Exit Try
                    End If
                    RafraichirAvancement(tEtatAvancement.Avancement, 1)
                    ' Items that are not contacts, such as distribution lists, are skipped after
                    ' the bar has advanced.
                    Dim ContactOutlook As RDOContactItem = TryCast(ElementOutlook, RDOContactItem)
                    If ContactOutlook Is Nothing Then Continue For
                    Dim int As Integer = SynchroniserContactOutlook(ContactOutlook)
                    If int <> -1 Then
                        MaListeDesIdAverifierDansValnenia.Add(int)
                    End If

                Next
            Next

            If blnFermer Then
                Exit Try
            End If

            RafraichirAvancement(tEtatAvancement.Outlook_SynchronisationTermine)
            ' A failed save ends the run with an error.
            Try
                ' A single Update writes every row added or changed during the matching pass. On
                ' failure the outer Catch reports the error and sets FinAvecErreur, and no export
                ' takes place.
                ContactTableAdapter1.Update(MesContacts.CONTACT)
            Catch ex As Exception
                Throw
            End Try

            'EXPORT DANS OUTLOOK
            If Me.InformationsOutlook.blnAjouterContactDansOutlook = True Then
                RafraichirAvancement(tEtatAvancement.Outlook_DemarrerSynchronisationValnenia)
                ' The export target folder is resolved once, from strDossierAjoutContact.
                Dim dosier As Outlook.MAPIFolder = ChercherDossierOutlook(Me.InformationsOutlook.strDossierAjoutContact)
                For Each LignContact As Dst_Contacts.CONTACTRow In MesContacts.CONTACT
                    If blnFermer Then
                        Exit Try
                    End If
                    RafraichirAvancement(tEtatAvancement.Avancement, 1)

                    ' For example, with rows 1, 2 and 3 and the matched list {1, 3}, only row 2 is
                    ' exported.
                    If MaListeDesIdAverifierDansValnenia.Contains(LignContact.IdContact) = False Then
                        ExporterContactVersOutlook(LignContact, dosier)
                    End If
                Next


            End If
            
            If blnFermer Then
                Exit Try
            End If
            StrDernierLogContacts.Append("FIN de la synchronisation : " & Now & vbNewLine)

            ' The flag is cleared and the session logged off here. The Finally block checks
            ' LoggedOn, so it does not log off a second time.
            bln_SynchronisationContactOutlook = False
            RafraichirAvancement(tEtatAvancement.Fin)
            DevExpress.XtraEditors.XtraMessageBox.Show("La synchronisation des contacts est terminée.", "Synchronisation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            maSessionRedemption.Logoff()
            Return True
        Catch ex As Exception
            ' The message is shown before the label switches to the red error state.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Synchronisation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RafraichirAvancement(tEtatAvancement.FinAvecErreur)
            Return False
        Finally
            bln_SynchronisationContactOutlook = False
            If maSessionRedemption IsNot Nothing AndAlso maSessionRedemption.LoggedOn Then maSessionRedemption.Logoff()
        End Try
       
    End Function

    ''' <summary>
    ''' Synchronise un contact Outlook
    ''' </summary>
    Private Function SynchroniserContactOutlook(ByVal _Contact As RDOContactItem) As Integer
        ' Returns the IdContact of the database row this Outlook contact was matched to or added
        ' as, or -1 when none, including on any exception. Without an IdContactValnenia property,
        ' the contact is added only when blnAjouterContactDansValnenia is set.
        Try
            Dim intRetour As Integer = -1
            ' Contacts carrying the IdContactValnenia property are matched against this base;
            ' contacts without it are handled as new and added only when that option is on.
            If _Contact.UserProperties.Item("IdContactValnenia") IsNot Nothing Then
                'il s'agit d'un contact qui existe dans Valnenia
                'premiere étape : vérifier si l'ID est correctement "codé"
                If IsNumeric(_Contact.UserProperties.Item("IdContactValnenia").Value) Then
                    'il s'agit d'une ancienne version non codée
                    Dim ID As Integer = CInt(_Contact.UserProperties.Item("IdContactValnenia").Value)
                    ' A numeric value is the older plain format. It is replaced by a text property
                    ' holding the EcrireIdValnenia form, so that every later step reads the same
                    ' format.
                    _Contact.UserProperties.Remove("IdContactValnenia")
                    _Contact.UserProperties.Add("IdContactValnenia", rdoUserPropertyType.olText)
                    _Contact.UserProperties.Item("IdContactValnenia").Value = (EcrireIdValnenia("", ID))
                End If
                ' A value that ContactExisteDansCetteBase rejects is treated like a contact
                ' without the property.
                If ContactExisteDansCetteBase(CStr(_Contact.UserProperties.Item("IdContactValnenia").Value)) = True Then

                    Dim valInd As Integer = 0
                    ' LireIdValnenia turns the stored value back into the IdContact used in the
                    ' filter.
                    Dim MesLigne As List(Of System.Data.DataRow) = MesContacts.CONTACT.Select("IdContact=" & LireIdValnenia(CStr(_Contact.UserProperties.Item("IdContactValnenia").Value))).ToList

                    ' The id is returned only when the update overload reports True. A row whose
                    ' update returned False is therefore absent from the caller's list and is
                    ' exported again when export is on.
                    If MesLigne.Count > 0 Then
                        If SynchroniserContactOutlook(_Contact, CType(MesLigne.First, Dst_Contacts.CONTACTRow), MesContacts.CONTACT_CATEGORIES) = True Then
                            intRetour = CType(MesLigne.First, Dst_Contacts.CONTACTRow).IdContact
                        End If
                    Else
                        'ce contact existe mais ne semble pas être fourni dans cette base
                        'on supprime donc ce contact
                        If _InformationsOutlook.blnSupprimerContactOutlook = True Then
                            _Contact.Delete()
                        End If
                    End If
                Else
                    'le contact existe mais ce n'est pas une categorie de cette base
                    If _InformationsOutlook.blnAjouterContactDansValnenia Then
                        intRetour = AjouterContactDansValnenia(_Contact)
                    End If
                End If
            Else
                'il s'agit d'un contact outlook n'existant pas dans valnenia
                'si une option est activé, on ajoute ce contact
                If _InformationsOutlook.blnAjouterContactDansValnenia Then
                    intRetour = AjouterContactDansValnenia(_Contact)
                End If

            End If
            Return intRetour

        Catch ex As Exception
            ' Any failure, including during deletion or addition, yields -1, so the caller records
            ' no id and carries on with the next item.
            Return -1
        End Try
    End Function
#End Region
#End Region
   
End Class
