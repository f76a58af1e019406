' Fills a printable layout for one mail message, or a meeting notice when the message holds a
' calendar event, at the moment printing starts. The constructor stores the message, and the
' caller must also set Connexion_SQL before printing: the login label, the contact and business
' lookups and the inline-image HTML all read that connection. Afficher_ImpressionMessage runs on
' the report's BeforePrint. It uses a local flag to choose between the meeting rows and the mail
' header rows, then fills the contact, business, importance, flag and body rows shared by both
' modes. It calls Afficher_Periodicite for the recurrence rows and ChargerMessageAvecImage for
' bodies whose content is loaded. Each step catches its own exceptions and reports them through
' MessageErreur, so they do not leave the handler.
Imports System.Drawing.Printing
Public Class Report_Message
    ''' <summary>
    ''' Used as the title of the error box in all three catch blocks of this class.
    ''' </summary>
    Private Const MSG_TITLE As String = "Impression Message"

    ''' <summary>
    ''' Set only by the constructor and read by every handler without a check for Nothing; a report
    ''' built with Nothing fails when the handlers first read it.
    ''' </summary>
    Private m_MyMessage As MyMessage
    ''' <summary>
    ''' Assigned only in the related-content, non-RTF branch of ChargerMessageAvecImage, and it
    ''' stays referenced after its HTML has been read.
    ''' </summary>
    Private _CustomUriService As CustomUriStreamProvider
    ''' <summary>
    ''' Gives the current user and the database connection used by the login label, both lookups and
    ''' the inline-image provider; it stays Nothing until the property below is set.
    ''' </summary>
    Private m_Connexion_SQL As Defaut.tConnexion
    ''' <summary>
    ''' Write-only, so the report can be given the connection but cannot hand it back; it must be
    ''' set before printing.
    ''' </summary>
    Public WriteOnly Property Connexion_SQL() As Defaut.tConnexion
        Set(ByVal value As Defaut.tConnexion)
            m_Connexion_SQL = value
        End Set
    End Property
    ''' <summary>
    ''' InitializeComponent runs first so that the designer rows and cells exist before any handler
    ''' touches them.
    ''' </summary>
    Public Sub New(ByVal _Message As MyMessage)
        InitializeComponent()
        m_MyMessage = _Message
    End Sub

    ''' <summary>
    ''' Shows the first name, a space, then the last name of the connected user; with no Try here,
    ''' an unset connection makes the exception leave this handler.
    ''' </summary>
    Private Sub Afficher_ImpressionUtilisateur(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Label_Login.BeforePrint
        Me.Label_Login.Text = m_Connexion_SQL.Utilisateur.Prenom & " " & m_Connexion_SQL.Utilisateur.Nom
    End Sub
    ''' <summary>
    ''' Runs once before the report body is laid out. Every row that is hidden here stays hidden for
    ''' this print, because nothing shown here makes a row visible again.
    ''' </summary>
    Private Sub Afficher_ImpressionMessage(ByVal sender As Object, ByVal e As PrintEventArgs) Handles MyBase.BeforePrint
        Try
            ' Stays True unless a calendar event is found; while True the mail header block runs,
            ' and when False those mail rows were hidden instead.
            Dim LePdfEstVide As Boolean = True
            'Si le message comporte un calendrier
            If Not m_MyMessage.Calendrier Is Nothing Then
                'Si ce calendrier comporte au moins un rendez-vous
                If m_MyMessage.Calendrier.Events.Count > 0 Then
                    ' Only the first event of the calendar is printed and any others are ignored;
                    ' the Count check above keeps First from failing on an empty list.
                    Dim Event_Reunion As DDay.iCal.Event = (CType(m_MyMessage.Calendrier.Events.First, DDay.iCal.Event))
                    'Si c'est un rendez-vous
                    If Not Event_Reunion Is Nothing Then
                        ' The label cells of the meeting-specific rows take the width of the
                        ' start-date label, so the meeting rows line up as one column.
                        Me.Cell_Objet.WidthF = Me.Cell_Debut.WidthF
                        Me.Cell_Emplacement.WidthF = Me.Cell_Debut.WidthF
                        Me.Cell_Indicateur.WidthF = Me.Cell_Debut.WidthF
                        Me.Cell_Importance.WidthF = Me.Cell_Debut.WidthF

                        LePdfEstVide = False

                        ' In meeting mode the attachment, sender, recipient, copy and sent rows do
                        ' not apply, so they are hidden before the meeting rows are shown.
                        Me.Ligne_PJ.Visible = False                     'PJ
                        Me.Ligne_De.Visible = False                     'De
                        Me.Ligne_A.Visible = False                      'A
                        Me.Ligne_Cc.Visible = False                     'Cc 
                        Me.Ligne_Envoye.Visible = False                 'Envoi

                        '------ Objet
                        Me.Ligne_Objet.Visible = True
                        ' A missing summary prints the placeholder "(aucun)" instead of an empty
                        ' cell.
                        If Not Event_Reunion.Summary Is Nothing Then
                            Me.Cell_Objet_Valeur.Text = Event_Reunion.Summary
                        Else
                            Me.Cell_Objet_Valeur.Text = "(aucun)"
                        End If

                        '------ Emplacement
                        Me.Ligne_Emplacement.Visible = True
                        ' A missing location prints "(néant)", the same placeholder this class
                        ' uses for a missing recurrence.
                        If Not Event_Reunion.Location Is Nothing Then
                            Me.Cell_Emplacement_Valeur.Text = Event_Reunion.Location
                        Else
                            Me.Cell_Emplacement_Valeur.Text = "(néant)"
                        End If

                        '------ Début
                        Me.Ligne_Debut.Visible = True
                        ' The long date form follows the current culture, and the time is always
                        ' 24-hour "HH:mm" after the literal " à "; the end row below uses the same
                        ' format.
                        Me.Cell_Debut_Valeur.Text = Event_Reunion.Start.Date.ToLongDateString & " à " & Event_Reunion.Start.ToString("HH:mm")

                        '------ Fin
                        Me.Ligne_Fin.Visible = True
                        Me.Cell_Fin_Valeur.Text = Event_Reunion.End.Date.ToLongDateString & " à " & Event_Reunion.End.ToString("HH:mm")

                        '------ Disponibilite
                        Dim _Propriete As DDay.iCal.CalendarProperty = RecuperePropriete(Event_Reunion, "X-MICROSOFT-CDO-BUSYSTATUS")
                        ' RecuperePropriete looks up the custom busy-status property. Without it
                        ' the row keeps its designer visibility; a value other than the four
                        ' handled codes makes the row visible while its cell keeps the designer
                        ' text.
                        If Not _Propriete Is Nothing Then
                            Me.Ligne_Disponibilite.Visible = True
                            Select Case _Propriete.Value
                                Case "FREE"
                                    Me.Cell_Disponibilite_Valeur.Text = "Libre"
                                Case "TENTATIVE"
                                    Me.Cell_Disponibilite_Valeur.Text = "Provisoire"
                                Case "OOF"
                                    Me.Cell_Disponibilite_Valeur.Text = "Absent(e) du bureau"
                                Case "BUSY"
                                    Me.Cell_Disponibilite_Valeur.Text = "Occupé(e)"
                            End Select
                        End If

                        '------ Périodicite
                        Me.Afficher_Periodicite(Event_Reunion)
                        '------ Organisateur
                        If Not Event_Reunion.Organizer Is Nothing Then
                            ' The row appears only when an organizer exists, and it shows the
                            ' CommonName, which may itself be empty.
                            Me.Ligne_Organisateur.Visible = True
                            Me.Cell_Organisateur_Valeur.Text = Event_Reunion.Organizer.CommonName
                        End If
                        '----- Message (passage à la ligne également)
                        If Not Event_Reunion.Description Is Nothing Then
                            ' The body section near the end of the handler also runs in meeting
                            ' mode and writes Xr_Message again whenever its branch matches the
                            ' message's text type.
                            Me.Xr_Message.Text = Event_Reunion.Description
                        End If
                    End If
                End If
            End If

            ' Mail mode: the header rows are filled from the message fields, which must not be
            ' Nothing because Trim and Contains are called on them directly.
            If LePdfEstVide Then
                '------ Expediteur
                If m_MyMessage.Expediteur.Trim <> "" OrElse m_MyMessage.Expediteur_Mail.Trim <> "" Then
                    ' Avoids printing the address twice when the name already contains it. An
                    ' empty address also counts as contained, so the name is shown alone; name "A"
                    ' with address "b" prints "A <b>".
                    If m_MyMessage.Expediteur.Contains(m_MyMessage.Expediteur_Mail) Then
                        Me.Cell_Expediteur_Valeur.Text = m_MyMessage.Expediteur
                    Else
                        Me.Cell_Expediteur_Valeur.Text = m_MyMessage.Expediteur & " <" & m_MyMessage.Expediteur_Mail & ">"
                    End If
                Else
                    Me.Ligne_De.Visible = False
                End If

                '------ Envoi
                Me.Cell_Envoi_Valeur.Text = m_MyMessage.DateReception.ToLongDateString & " à " & m_MyMessage.DateReception.ToShortTimeString

                '------ Destinataire
                If m_MyMessage.Destinataire.Trim <> "" Then
                    ' A single element means there is no separator, and the raw string is shown.
                    ' Otherwise the parts are rejoined with "; " without trimming, so "x; y"
                    ' becomes "x;  y" with two spaces.
                    Dim LstDest As List(Of String) = m_MyMessage.Destinataire.Split(";"c).ToList
                    If LstDest.Count = 1 Then
                        Me.Cell_A_Valeur.Text = m_MyMessage.Destinataire
                    Else
                        Me.Cell_A_Valeur.Text = String.Join("; ", LstDest.ToArray)
                    End If
                Else
                    Me.Ligne_A.Visible = False
                End If

                '------ CC
                If m_MyMessage.DestinataireCc.Trim <> "" Then
                    ' Same splitting and rejoining rule as the recipient row, applied to the copy
                    ' list.
                    Dim LstDestCc As List(Of String) = m_MyMessage.DestinataireCc.Split(";"c).ToList
                    If LstDestCc.Count = 1 Then
                        Me.Cell_DestinataireCc_Valeur.Text = m_MyMessage.DestinataireCc
                    Else
                        Me.Cell_DestinataireCc_Valeur.Text = String.Join("; ", LstDestCc.ToArray)
                    End If
                Else
                    Me.Ligne_Cc.Visible = False
                End If

                '------ Objet
                Me.Cell_Objet_Valeur.Text = m_MyMessage.Objet

                '------ Pièces jointes (PJ)
                Dim LesPJ As List(Of PiecesJointe) = Nothing
                ' The attachment row needs both the PossedePJ flag and a non-empty list;
                ' Recuperer_PJ is called even when the flag is False.
                Dim AvecPJ As Boolean = m_MyMessage.PossedePJ
                '--- Chargement de la liste de PJ
                LesPJ = m_MyMessage.Recuperer_PJ
                If AvecPJ Then
                    If LesPJ.Count > 0 Then
                        ' Each attachment's NomComplet is joined with "; ", so two files named a
                        ' and b print as "a; b".
                        Me.Cell_PJ_Valeur.Text = String.Join("; ", LesPJ.ConvertAll(Of String)(Function(_Ligne As PiecesJointe) _Ligne.NomComplet).ToArray)
                    Else
                        Me.Ligne_PJ.Visible = False
                    End If
                Else
                    Me.Ligne_PJ.Visible = False
                End If
            End If

            '------ Contact
            Dim Id_Contact As Integer = -1
            ' -1 means no contact is linked, and the row is hidden without querying the database.
            Id_Contact = m_MyMessage.IdContact
            If Id_Contact <> -1 Then
                Dim tmp_dta As New dst_Contact.CONTACTDataTable
                ' The adapter runs on the report's own connection. The Using block disposes the
                ' adapter, and the data table is disposed separately after the block.
                Using dta As New dst_ContactTableAdapters.CONTACTTableAdapter
                    dta.Connection = Me.m_Connexion_SQL.Connection
                    dta.FillByIdContact(tmp_dta, Id_Contact)
                    ' Only the first returned row is used; an id with no matching row hides the
                    ' contact row.
                    If tmp_dta.Rows.Count > 0 Then
                        Dim lgn As dst_Contact.CONTACTRow = CType(tmp_dta.Rows(0), dst_Contact.CONTACTRow)
                        Dim tmp_Str As String = ""
                        ' Affiche_Comme wins when it is present. Otherwise the text is "Nom
                        ' Prenom": Nom "X" with no Prenom gives "X " with a trailing space, and
                        ' both missing give an empty cell.
                        If Not lgn.IsAffiche_CommeNull Then
                            tmp_Str = lgn.Affiche_Comme
                        Else
                            If Not lgn.IsNomNull Then
                                tmp_Str = lgn.Nom & " "
                            End If
                            If Not lgn.IsPrenomNull Then
                                tmp_Str &= lgn.Prenom
                            End If
                        End If
                        Me.Cell_Contact_Valeur.Text = tmp_Str
                        ' Ligne_ApresContacts becomes visible as soon as either a contact or a
                        ' business row is actually found.
                        Me.Ligne_ApresContacts.Visible = True
                    Else
                        Me.Ligne_Contact.Visible = False
                    End If
                End Using
                tmp_dta.Dispose()
            Else
                Me.Ligne_Contact.Visible = False
            End If

            '------ Affaire
            Dim Id_Affaire As Integer = -1
            Id_Affaire = m_MyMessage.IdAffaire
            ' The business lookup follows the same pattern as the contact lookup: -1 or no
            ' matching row hides the row.
            If Id_Affaire <> -1 Then
                Dim tmp_dta As New dst_Affaire.AFFAIREDataTable
                Using dta As New dst_AffaireTableAdapters.AFFAIRETableAdapter
                    dta.Connection = Me.m_Connexion_SQL.Connection
                    dta.FillByIdAffaire(tmp_dta, Id_Affaire)
                    If tmp_dta.Rows.Count > 0 Then
                        Dim lgn As dst_Affaire.AFFAIRERow = CType(tmp_dta.Rows(0), dst_Affaire.AFFAIRERow)
                        ' Printed as code, " - ", then name, for example "C1 - Nom".
                        Me.Cell_Affaire_Valeur.Text = lgn.CodeAffaire & " - " & lgn.NomAffaire
                        Me.Ligne_ApresContacts.Visible = True
                    Else
                        Me.Ligne_Affaire.Visible = False
                    End If
                End Using
                tmp_dta.Dispose()
            Else
                Me.Ligne_Affaire.Visible = False
            End If
            '------ Importance
            Dim _Importance As Integer = 1
            ' Compared with the Outlook importance values: only high and low print a label, while
            ' normal and any other value hide the row.
            _Importance = m_MyMessage.Importance
            Select Case _Importance
                Case Outlook.OlImportance.olImportanceHigh
                    Me.Cell_Importance_Valeur.Text = "Haute"
                Case Outlook.OlImportance.olImportanceNormal
                    Me.Ligne_Importance.Visible = False
                Case Outlook.OlImportance.olImportanceLow
                    Me.Cell_Importance_Valeur.Text = "Faible"
                Case Else
                    Me.Ligne_Importance.Visible = False
            End Select

            '------ Indicateur
            If Not m_MyMessage.Flag Then
                ' The flag row is printed only for a flagged message, and then always reads "Oui".
                Me.Ligne_Indicateur.Visible = False
            Else
                Me.Cell_Indicateur_Valeur.Text = "Oui"
            End If

            '------ Message
            If m_MyMessage.ContenuCharge Then
                ' Content marked as loaded goes through ChargerMessageAvecImage, which can rebuild
                ' HTML with embedded images. Otherwise the body is assigned according to its text
                ' type, and a type outside the three cases leaves Xr_Message unchanged.
                Call ChargerMessageAvecImage()
            Else
                Select Case m_MyMessage.TypeTexte
                    Case MyMessage.tTypeTexte.Html
                        Me.Xr_Message.Html = m_MyMessage.Message
                    Case MyMessage.tTypeTexte.Texte
                        Me.Xr_Message.Text = m_MyMessage.Message
                    Case MyMessage.tTypeTexte.RTF
                        Me.Xr_Message.Rtf = m_MyMessage.Message
                End Select
            End If
        Catch ex As Exception
            ' Any failure above stops the rest of the filling. Rows already set keep their values
            ' and the others keep their designer state.
            Call MessageErreur(ex.Message, MSG_TITLE, "Afficher_ImpressionMessage", System.Windows.Forms.MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Chooses how the loaded body reaches Xr_Message. RTF is always assigned as is, and only
    ''' non-RTF bodies with related content go through the inline-image provider.
    ''' </summary>
    Private Sub ChargerMessageAvecImage()
        Try
            If m_MyMessage.RelatedContent Then
                Select Case m_MyMessage.TypeTexte
                    Case MyMessage.tTypeTexte.RTF
                        Me.Xr_Message.Rtf = m_MyMessage.Message
                    Case Else
                        ' The provider receives the message and the connection. Its Fichier is
                        ' opened only after CreerHTMLAvecImageIncluse has run, so those two calls
                        ' must stay in this order.
                        _CustomUriService = New CustomUriStreamProvider(m_MyMessage, m_Connexion_SQL)
                        Call _CustomUriService.CreerHTMLAvecImageIncluse()
                        ' The file is decoded with the Windows-1252 code page, so a file saved in
                        ' another encoding would show wrong accented characters in the printed
                        ' body.
                        Using _StreamReader As New System.IO.StreamReader(_CustomUriService.Fichier, System.Text.Encoding.GetEncoding(1252))
                            Me.Xr_Message.Html = _StreamReader.ReadToEnd
                            _StreamReader.Close()
                            _StreamReader.Dispose()
                        End Using
                End Select
            Else
                ' Without related content the three text types are assigned directly, and any
                ' other type leaves the body unchanged.
                Select Case m_MyMessage.TypeTexte
                    Case MyMessage.tTypeTexte.Html
                        '--- Message HTML
                        Me.Xr_Message.Html = m_MyMessage.Message
                    Case MyMessage.tTypeTexte.RTF
                        '--- Message RTF
                        Me.Xr_Message.Rtf = m_MyMessage.Message
                    Case MyMessage.tTypeTexte.Texte
                        '--- Message texte (soit externe soit RTF converti)
                        Me.Xr_Message.Text = m_MyMessage.Message
                End Select
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "ChargerMessageAvecImage", System.Windows.Forms.MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Builds two rows: a frequency label, and a French sentence made of the rule's interval, days,
    ''' months, start, end and times.
    ''' </summary>
    Private Sub Afficher_Periodicite(ByVal _Evenement As DDay.iCal.Event)
        Try
            ' Only the first recurrence rule is described; an event with none shows "(néant)" in
            ' the else branch below.
            If _Evenement.RecurrenceRules.Count > 0 Then
                Me.Ligne_Periodicite.Visible = True
                Me.Ligne_CriterePeriodicite.Visible = True

                Dim Periodicite As DDay.iCal.RecurrencePattern = CType(_Evenement.RecurrenceRules.First, DDay.iCal.RecurrencePattern)
                ' Here LePdfEstVide is the criteria sentence being built, a String unrelated to
                ' the caller's Boolean of the same name.
                Dim LePdfEstVide As String = ""
                ' A frequency other than the four handled ones leaves the frequency cell unchanged
                ' and the sentence with only the start, end and time parts.
                Select Case Periodicite.Frequency
                    Case DDay.iCal.FrequencyType.Daily
                        Me.Cell_Periodicite_Valeur.Text = "Journalière"
                        ' An interval of 1 prints "tous les jours ", and an interval of 3 prints
                        ' "tous les 3 jours ".
                        If Periodicite.Interval = 1 Then
                            LePdfEstVide &= "tous les jours "
                        Else
                            LePdfEstVide &= "tous les " & Periodicite.Interval & " jours "
                        End If
                    Case DDay.iCal.FrequencyType.Monthly
                        Me.Cell_Periodicite_Valeur.Text = "Mensuelle"
                        '--- Traitement du jour du mois
                        If Periodicite.ByMonthDay.Count > 0 Then
                            ' Month days take priority over week days. ByMonthDay {1, 15} gives
                            ' "le 1,15", with commas and no spaces after the first item.
                            Dim idx As Integer = 0
                            For Each x As Integer In Periodicite.ByMonthDay
                                If idx = 0 Then
                                    LePdfEstVide &= "le " & x
                                Else
                                    LePdfEstVide &= "," & x
                                End If
                                idx += 1
                            Next
                        ElseIf Periodicite.ByDay.Count > 0 Then
                            Dim idx As Integer = 0
                            ' Only the day of week of each entry is read, so an entry tied to a
                            ' position in the month prints just as the plain day name.
                            For Each x As DDay.iCal.WeekDay In Periodicite.ByDay
                                Select Case x.DayOfWeek
                                    Case DayOfWeek.Monday
                                        If idx = 0 Then
                                            LePdfEstVide &= "le lundi"
                                        Else
                                            LePdfEstVide &= ",lundi"
                                        End If
                                    Case DayOfWeek.Tuesday
                                        If idx = 0 Then
                                            LePdfEstVide &= "le mardi"
                                        Else
                                            LePdfEstVide &= ",mardi"
                                        End If
                                    Case DayOfWeek.Wednesday
                                        If idx = 0 Then
                                            LePdfEstVide &= "le mercredi"
                                        Else
                                            LePdfEstVide &= ",mercredi"
                                        End If
                                    Case DayOfWeek.Thursday
                                        If idx = 0 Then
                                            LePdfEstVide &= "le jeudi"
                                        Else
                                            LePdfEstVide &= ",jeudi"
                                        End If
                                    Case DayOfWeek.Friday
                                        If idx = 0 Then
                                            LePdfEstVide &= "le vendredi"
                                        Else
                                            LePdfEstVide &= ",vendredi"
                                        End If
                                    Case DayOfWeek.Saturday
                                        If idx = 0 Then
                                            LePdfEstVide &= "le samedi"
                                        Else
                                            LePdfEstVide &= ",samedi"
                                        End If
                                    Case DayOfWeek.Sunday
                                        If idx = 0 Then
                                            LePdfEstVide &= "le dimanche"
                                        Else
                                            LePdfEstVide &= ",dimanche"
                                        End If
                                End Select
                                idx += 1
                            Next
                        End If
                        ' Added even when no days were listed, and even for an interval of 1:
                        ' ByDay {Monday} with interval 1 gives "le lundi tous les 1 mois ".
                        LePdfEstVide &= " tous les " & Periodicite.Interval & " mois "

                    Case DDay.iCal.FrequencyType.Weekly
                        Me.Cell_Periodicite_Valeur.Text = "Hebdomadaire"
                        '--- Traitement du jour (dans la semaine)
                        Select Case Periodicite.Interval
                            Case 1
                                LePdfEstVide &= "chaque "
                            Case Else
                                LePdfEstVide &= "toutes les " & Periodicite.Interval & " semaines le "
                        End Select
                        Dim idx As Integer = 0
                        If Periodicite.ByDay.Count > 0 Then
                            For Each x As DDay.iCal.WeekDay In Periodicite.ByDay
                                Select Case x.DayOfWeek
                                    Case DayOfWeek.Monday
                                        If idx = 0 Then
                                            LePdfEstVide &= "lundi"
                                        Else
                                            LePdfEstVide &= ",lundi"
                                        End If
                                    Case DayOfWeek.Tuesday
                                        If idx = 0 Then
                                            LePdfEstVide &= "mardi"
                                        Else
                                            LePdfEstVide &= ",mardi"
                                        End If
                                    Case DayOfWeek.Wednesday
                                        If idx = 0 Then
                                            LePdfEstVide &= "mercredi"
                                        Else
                                            LePdfEstVide &= ",mercredi"
                                        End If
                                    Case DayOfWeek.Thursday
                                        If idx = 0 Then
                                            LePdfEstVide &= "jeudi"
                                        Else
                                            LePdfEstVide &= ",jeudi"
                                        End If
                                    Case DayOfWeek.Friday
                                        If idx = 0 Then
                                            LePdfEstVide &= "vendredi"
                                        Else
                                            LePdfEstVide &= ",vendredi"
                                        End If
                                    Case DayOfWeek.Saturday
                                        If idx = 0 Then
                                            LePdfEstVide &= "samedi"
                                        Else
                                            LePdfEstVide &= ",samedi"
                                        End If
                                    Case DayOfWeek.Sunday
                                        If idx = 0 Then
                                            LePdfEstVide &= "dimanche"
                                        Else
                                            LePdfEstVide &= ",dimanche"
                                        End If
                                End Select
                                idx += 1
                            Next
                        End If
                    ' The interval prefix comes first, then the days and months. ByMonthDay {25}
                    ' with ByMonth {12} and interval 1 gives "chaque année le 25 décembre".
                    Case DDay.iCal.FrequencyType.Yearly
                        Me.Cell_Periodicite_Valeur.Text = "Annuelle"
                        Select Case Periodicite.Interval
                            Case 1
                                LePdfEstVide &= "chaque année "
                            Case Else
                                LePdfEstVide &= "tous les " & Periodicite.Interval & " ans "
                        End Select
                        '--- Traitement du jour du mois
                        If Periodicite.ByMonthDay.Count > 0 Then
                            Dim idx As Integer = 0
                            For Each x As Integer In Periodicite.ByMonthDay
                                If idx = 0 Then
                                    LePdfEstVide &= "le " & x
                                Else
                                    LePdfEstVide &= "," & x
                                End If
                                idx += 1
                            Next
                        End If
                        '--- Traitement du mois
                        If Periodicite.ByMonth.Count > 0 Then
                            Dim idx As Integer = 0
                            For Each x As Integer In Periodicite.ByMonth
                                ' The first month name starts with a space and later ones with a
                                ' comma. A value outside 1 to 12 adds nothing but still advances
                                ' idx, so a following month gets a comma.
                                Select Case x
                                    Case 1
                                        If idx = 0 Then
                                            LePdfEstVide &= " janvier"
                                        Else
                                            LePdfEstVide &= ",janvier"
                                        End If
                                    Case 2
                                        If idx = 0 Then
                                            LePdfEstVide &= " février"
                                        Else
                                            LePdfEstVide &= ",février"
                                        End If
                                    Case 3
                                        If idx = 0 Then
                                            LePdfEstVide &= " mars"
                                        Else
                                            LePdfEstVide &= ",mars"
                                        End If
                                    Case 4
                                        If idx = 0 Then
                                            LePdfEstVide &= " avril"
                                        Else
                                            LePdfEstVide &= ",avril"
                                        End If
                                    Case 5
                                        If idx = 0 Then
                                            LePdfEstVide &= " mai"
                                        Else
                                            LePdfEstVide &= ",mai"
                                        End If
                                    Case 6
                                        If idx = 0 Then
                                            LePdfEstVide &= " juin"
                                        Else
                                            LePdfEstVide &= ",juin"
                                        End If
                                    Case 7
                                        If idx = 0 Then
                                            LePdfEstVide &= " juillet"
                                        Else
                                            LePdfEstVide &= ",juillet"
                                        End If
                                    Case 8
                                        If idx = 0 Then
                                            LePdfEstVide &= " août"
                                        Else
                                            LePdfEstVide &= ",août"
                                        End If
                                    Case 9
                                        If idx = 0 Then
                                            LePdfEstVide &= " septembre"
                                        Else
                                            LePdfEstVide &= ",septembre"
                                        End If
                                    Case 10
                                        If idx = 0 Then
                                            LePdfEstVide &= " octobre"
                                        Else
                                            LePdfEstVide &= ",octobre"
                                        End If
                                    Case 11
                                        If idx = 0 Then
                                            LePdfEstVide &= " novembre"
                                        Else
                                            LePdfEstVide &= ",novembre"
                                        End If
                                    Case 12
                                        If idx = 0 Then
                                            LePdfEstVide &= " décembre"
                                        Else
                                            LePdfEstVide &= ",décembre"
                                        End If
                                End Select
                                idx += 1
                            Next
                        End If
                End Select
                ' The start date uses the short date form of the current culture and is appended
                ' whatever the frequency.
                LePdfEstVide &= " à compter du " & _Evenement.Start.Date.ToShortDateString
                ' An Until later than the default Date takes priority. Otherwise a positive Count
                ' gives an estimated end, and with neither the sentence has no end.
                If Periodicite.Until.Date > New Date Then
                    LePdfEstVide &= " jusqu'au " & Periodicite.Until.Date.ToShortDateString
                ElseIf Periodicite.Count > 0 Then
                    ' The end is estimated as start plus (Count - 1) intervals. For example, weekly
                    ' with Count 4 and interval 1 gives start plus 21 days. For other
                    ' frequencies the default Date is printed.
                    Dim _Max As New Date
                    Select Case Periodicite.Frequency
                        Case DDay.iCal.FrequencyType.Daily
                            _Max = _Evenement.Start.Date.AddDays((Periodicite.Count - 1) * Periodicite.Interval)
                        Case DDay.iCal.FrequencyType.Weekly
                            _Max = _Evenement.Start.Date.AddDays((Periodicite.Count - 1) * Periodicite.Interval * 7)
                        Case DDay.iCal.FrequencyType.Monthly
                            _Max = _Evenement.Start.Date.AddMonths((Periodicite.Count - 1) * Periodicite.Interval)
                        Case DDay.iCal.FrequencyType.Yearly
                            _Max = _Evenement.Start.Date.AddYears((Periodicite.Count - 1) * Periodicite.Interval)
                    End Select
                    LePdfEstVide &= " jusqu'au " & _Max.ToShortDateString
                End If
                ' Times are added only for events that are not all-day and whose custom all-day
                ' property is missing or exactly "FALSE"; the comparison is case-sensitive, so
                ' "false" adds no times.
                If Not _Evenement.IsAllDay Then
                    Dim _Prop As DDay.iCal.CalendarProperty = RecuperePropriete(_Evenement, "X-MICROSOFT-CDO-ALLDAYEVENT")
                    If _Prop Is Nothing OrElse _Prop.Value.Equals("FALSE") Then
                        LePdfEstVide &= " de " & _Evenement.Start.ToString("HH:mm") & " à " & _Evenement.End.ToString("HH:mm")
                    End If
                End If
                ' For example, a weekly rule every Monday with no end, at ten until eleven, reads
                ' "chaque lundi à compter du <date> de 10:00 à 11:00".
                Me.Cell_CriterePeriodicite_Valeur.Text = LePdfEstVide

            Else
                ' Without a recurrence rule, the frequency row stays visible with "(néant)" and
                ' the criteria row is hidden.
                Me.Ligne_Periodicite.Visible = True
                Me.Cell_Periodicite_Valeur.Text = "(néant)"
                Me.Ligne_CriterePeriodicite.Visible = False
            End If
        Catch ex As Exception
            ' An error here is reported on its own, and the caller goes on to the organizer and
            ' body rows.
            MessageErreur(ex.Message, MSG_TITLE, "Afficher_Periodicite", System.Windows.Forms.MessageBoxIcon.Hand)
        End Try
    End Sub
End Class
