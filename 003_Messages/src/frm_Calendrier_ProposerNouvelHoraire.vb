' Dialog that lets the user propose a new start and end time for an existing iCalendar event. The
' constructor copies the event's start and end, cut to the minute, into two date editors. It also
' fills lbl_Infos with a French sentence describing the event's schedule, either from its first
' recurrence rule or from its single start and end. Two flags tie the editors together: the
' loading flag mutes both change handlers until construction finishes, and the modification flag
' stops one handler from reacting to the other's programmatic change. Moving the start shifts the
' end by the same amount, and an end earlier than the start is refused. The caller reads the two
' ReadOnly properties after the dialog closes with OK.
Imports DDay.iCal
Imports DevExpress.XtraEditors

Public Class frm_Calendrier_ProposerNouvelHoraire
    ''' <summary>
    ''' Caption passed to Fonctions.MessageErreur when the constructor or the description builder
    ''' catches an exception.
    ''' </summary>
    Private Const MSG_TITLE As String = "Proposer une nouvelle heure"
    ''' <summary>
    ''' Event passed to the constructor; it is read only to fill the label and the editors and is
    ''' never modified here.
    ''' </summary>
    Private m_EvenementOrigine As [Event]
    ''' <summary>
    ''' Set while a change handler runs, so the end editor's handler ignores the change the start
    ''' handler makes to it, and a nested change cannot trigger further changes.
    ''' </summary>
    Private m_bln_ModificationEnCours As Boolean = False
    ''' <summary>
    ''' Stays True until the constructor has filled both editors, so that filling them does not
    ''' shift or validate anything; if the constructor fails before that point it stays True and
    ''' both handlers do nothing for the dialog's lifetime.
    ''' </summary>
    Private m_bln_ChargementEnCours As Boolean = True
    ''' <summary>
    ''' Returns the start editor's current value, including any change the user made after loading;
    ''' it is meaningful once the dialog has returned OK.
    ''' </summary>
    ReadOnly Property Nouvelle_Heure_Debut As System.DateTime
        Get
            Return Me.DateHeure_Debut.DateTime
        End Get
    End Property
    ''' <summary>
    ''' Returns the end editor's current value, which the handlers keep from falling before the
    ''' start when edited directly.
    ''' </summary>
    ReadOnly Property Nouvelle_Heure_Fin As System.DateTime
        Get
            Return Me.DateHeure_Fin.DateTime
        End Get
    End Property
    ''' <summary>
    ''' Construction order matters: the label and editors are filled while the loading flag is True,
    ''' and the flag is cleared only as the last step of the Try block.
    ''' </summary>
    Public Sub New(EvenementOrigine As [Event])
        Me.InitializeComponent()
        Try
            m_EvenementOrigine = EvenementOrigine
            Me.Text = "Proposer une nouvelle heure : " & m_EvenementOrigine.Summary
            ' Builds the schedule text before the editors are filled; this does not depend on the
            ' editors, so the order between the two steps is free.
            Me.AfficherInformationsCalendrier(Me.m_EvenementOrigine)


            ' Charger les données
            Me.DateHeure_Debut.DateTime = New Date(Me.m_EvenementOrigine.Start.Date.Year, Me.m_EvenementOrigine.Start.Date.Month, Me.m_EvenementOrigine.Start.Date.Day, Me.m_EvenementOrigine.Start.Hour, Me.m_EvenementOrigine.Start.Minute, 0)
            Me.DateHeure_Fin.DateTime = New Date(Me.m_EvenementOrigine.End.Date.Year, Me.m_EvenementOrigine.End.Date.Month, Me.m_EvenementOrigine.End.Date.Day, Me.m_EvenementOrigine.End.Hour, Me.m_EvenementOrigine.End.Minute, 0)
            Me.m_bln_ChargementEnCours = False
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "NEW", MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub AfficherInformationsCalendrier(_Evenement As [Event])
        Try
            ' Only the first recurrence rule is described; any further rules on the event are
            ' ignored.
            If _Evenement.RecurrenceRules.Count > 0 Then
                Dim regle = CType(_Evenement.RecurrenceRules.First, RecurrencePattern)

                ' Every recurring description starts with this phrase, and each frequency branch
                ' appends to it; a frequency not handled below adds nothing before the start date.
                Dim texteDescription As String = "A lieu"
                'Répétition quotidienne
                Select Case regle.Frequency
                    Case FrequencyType.Daily
                        ' An interval of 1 reads as every day; an interval of 3 gives "A lieu tous
                        ' les 3 jours ".
                        If regle.Interval = 1 Then
                            texteDescription &= " tous les jours "
                        Else
                            texteDescription &= " tous les " & regle.Interval & " jours "
                        End If
                    Case FrequencyType.Monthly 'Mensuelle
                        'Description partielle 1
                        If regle.ByMonthDay.Count > 0 Then
                            ' Counter marks the first item, which gets the " le " prefix; every
                            ' later item is only preceded by a comma.
                            Dim i_Compteur = 0
                            For Each monthday In regle.ByMonthDay
                                If i_Compteur = 0 Then
                                    texteDescription &= " le " & monthday
                                Else
                                    texteDescription &= "," & monthday
                                End If
                                i_Compteur += 1
                            Next
                        ElseIf regle.ByDay.Count > 0 Then 'Description partielle 2
                            Dim i_Compteur = 0
                            ' Only the weekday of each ByDay entry is used; any ordinal such as
                            ' "second Monday" is not rendered.
                            For Each monthday As WeekDay In regle.ByDay
                                Select Case monthday.DayOfWeek
                                    Case DayOfWeek.Monday
                                        If i_Compteur = 0 Then
                                            texteDescription &= " le lundi"
                                        Else
                                            texteDescription &= ",lundi"
                                        End If
                                    Case DayOfWeek.Tuesday
                                        If i_Compteur = 0 Then
                                            texteDescription &= " le mardi"
                                        Else
                                            texteDescription &= ",mardi"
                                        End If
                                    Case DayOfWeek.Wednesday
                                        If i_Compteur = 0 Then
                                            texteDescription &= " le mercredi"
                                        Else
                                            texteDescription &= ",mercredi"
                                        End If
                                    Case DayOfWeek.Thursday
                                        If i_Compteur = 0 Then
                                            texteDescription &= " le jeudi"
                                        Else
                                            texteDescription &= ",jeudi"
                                        End If
                                    Case DayOfWeek.Friday
                                        If i_Compteur = 0 Then
                                            texteDescription &= " le vendredi"
                                        Else
                                            texteDescription &= ",vendredi"
                                        End If
                                    Case DayOfWeek.Saturday
                                        If i_Compteur = 0 Then
                                            texteDescription &= " le samedi"
                                        Else
                                            texteDescription &= ",samedi"
                                        End If
                                    Case DayOfWeek.Sunday
                                        If i_Compteur = 0 Then
                                            texteDescription &= " le dimanche"
                                        Else
                                            texteDescription &= ",dimanche"
                                        End If
                                End Select

                                i_Compteur += 1
                            Next
                        End If
                        ' The interval is always appended for monthly rules, so ByDay Monday with
                        ' Interval 2 reads " le lundi tous les 2 mois ".
                        texteDescription &= " tous les " & regle.Interval & " mois "

                    Case FrequencyType.Weekly
                        ' Interval 1 gives " chaque " followed directly by the weekdays, for
                        ' example "A lieu chaque lundi,mercredi"; Interval 2 gives " toutes les 2
                        ' semaines le lundi".
                        Select Case regle.Interval
                            Case 1
                                texteDescription &= " chaque "
                            Case Else
                                texteDescription &= " toutes les " & regle.Interval & " semaines le "
                        End Select

                        'Déterminer la partie liée au jour
                        Dim i_Compteur = 0
                        ' With no ByDay entries the weekly sentence ends on " chaque " or " le "
                        ' with no weekday after it.
                        If regle.ByDay.Count > 0 Then
                            For Each monthday As WeekDay In regle.ByDay
                                Select Case monthday.DayOfWeek
                                    Case DayOfWeek.Monday
                                        If i_Compteur = 0 Then
                                            texteDescription &= "lundi"
                                        Else
                                            texteDescription &= ",lundi"
                                        End If
                                    Case DayOfWeek.Tuesday
                                        If i_Compteur = 0 Then
                                            texteDescription &= "mardi"
                                        Else
                                            texteDescription &= ",mardi"
                                        End If
                                    Case DayOfWeek.Wednesday
                                        If i_Compteur = 0 Then
                                            texteDescription &= "mercredi"
                                        Else
                                            texteDescription &= ",mercredi"
                                        End If
                                    Case DayOfWeek.Thursday
                                        If i_Compteur = 0 Then
                                            texteDescription &= "jeudi"
                                        Else
                                            texteDescription &= ",jeudi"
                                        End If
                                    Case DayOfWeek.Friday
                                        If i_Compteur = 0 Then
                                            texteDescription &= "vendredi"
                                        Else
                                            texteDescription &= ",vendredi"
                                        End If
                                    Case DayOfWeek.Saturday
                                        If i_Compteur = 0 Then
                                            texteDescription &= "samedi"
                                        Else
                                            texteDescription &= ",samedi"
                                        End If
                                    Case DayOfWeek.Sunday
                                        If i_Compteur = 0 Then
                                            texteDescription &= "dimanche"
                                        Else
                                            texteDescription &= ",dimanche"
                                        End If
                                End Select

                                i_Compteur += 1
                            Next
                        End If
                    Case FrequencyType.Yearly
                        ' Yearly text is built as interval, then days, then months, so Interval 1
                        ' with ByMonthDay 14 and ByMonth 7 reads " chaque année le 14 juillet".
                        Select Case regle.Interval
                            Case 1
                                texteDescription &= " chaque année "
                            Case Else
                                texteDescription &= " tous les " & regle.Interval & " ans "
                        End Select

                        If regle.ByMonthDay.Count > 0 Then
                            Dim i_Compteur = 0
                            For Each monthday In regle.ByMonthDay
                                If i_Compteur = 0 Then
                                    texteDescription &= "le " & monthday
                                Else
                                    texteDescription &= "," & monthday
                                End If
                                i_Compteur += 1
                            Next
                        End If
                        If regle.ByMonth.Count > 0 Then
                            Dim i_Compteur = 0
                            For Each month As Integer In regle.ByMonth
                                ' A month value outside 1 to 12 adds no text but still advances
                                ' the counter, so the next valid month is written with a leading
                                ' comma.
                                Select Case month
                                    Case 1
                                        If i_Compteur = 0 Then
                                            texteDescription &= " janvier"
                                        Else
                                            texteDescription &= ",janvier"
                                        End If
                                    Case 2
                                        If i_Compteur = 0 Then
                                            texteDescription &= " février"
                                        Else
                                            texteDescription &= ",février"
                                        End If
                                    Case 3
                                        If i_Compteur = 0 Then
                                            texteDescription &= " mars"
                                        Else
                                            texteDescription &= ",mars"
                                        End If
                                    Case 4
                                        If i_Compteur = 0 Then
                                            texteDescription &= " avril"
                                        Else
                                            texteDescription &= ",avril"
                                        End If
                                    Case 5
                                        If i_Compteur = 0 Then
                                            texteDescription &= " mai"
                                        Else
                                            texteDescription &= ",mai"
                                        End If
                                    Case 6
                                        If i_Compteur = 0 Then
                                            texteDescription &= " juin"
                                        Else
                                            texteDescription &= ",juin"
                                        End If
                                    Case 7
                                        If i_Compteur = 0 Then
                                            texteDescription &= " juillet"
                                        Else
                                            texteDescription &= ",juillet"
                                        End If
                                    Case 8
                                        If i_Compteur = 0 Then
                                            texteDescription &= " août"
                                        Else
                                            texteDescription &= ",août"
                                        End If
                                    Case 9
                                        If i_Compteur = 0 Then
                                            texteDescription &= " septembre"
                                        Else
                                            texteDescription &= ",septembre"
                                        End If
                                    Case 10
                                        If i_Compteur = 0 Then
                                            texteDescription &= " octobre"
                                        Else
                                            texteDescription &= ",octobre"
                                        End If
                                    Case 11
                                        If i_Compteur = 0 Then
                                            texteDescription &= " novembre"
                                        Else
                                            texteDescription &= ",novembre"
                                        End If
                                    Case 12
                                        If i_Compteur = 0 Then
                                            texteDescription &= " décembre"
                                        Else
                                            texteDescription &= ",décembre"
                                        End If
                                End Select
                                i_Compteur += 1
                            Next
                        End If
                End Select

                ' Short date format follows the current culture, as do the later ToShortDateString
                ' and ToLongDateString calls.
                texteDescription &= " à compter du " & _Evenement.Start.Date.ToShortDateString
                ' An Until whose date equals the default Date value counts as unset; in that case
                ' only a positive Count can supply an end date.
                If regle.Until.Date <> Nothing Then
                    texteDescription &= " jusqu'au " & regle.Until.Date.ToShortDateString
                ElseIf regle.Count > 0 Then
                    ' The end is computed from Count and Interval, not from the rule's actual
                    ' occurrences; a frequency other than the four below leaves this at the
                    ' default Date value.
                    Dim dateFin As Date = Nothing
                    Select Case regle.Frequency
                        Case FrequencyType.Daily
                            ' The end is estimated as Count - 1 steps of Interval units from the
                            ' start. For example, Weekly with Count 3 and Interval 1 from 01/03
                            ' adds 2 × 7 = 14 days and shows 15/03.
                            dateFin = _Evenement.Start.Date.AddDays((regle.Count - 1) * regle.Interval)
                        Case FrequencyType.Weekly
                            ' Weekly steps are Interval × 7 days; Count 3 with Interval 2 adds 2 ×
                            ' 2 × 7 = 28 days.
                            dateFin = _Evenement.Start.Date.AddDays((regle.Count - 1) * regle.Interval * 7)
                        Case FrequencyType.Monthly
                            ' AddMonths clamps to the last day of the target month, so a start on
                            ' the 31st moved by one month can land on the 30th.
                            dateFin = _Evenement.Start.Date.AddMonths((regle.Count - 1) * regle.Interval)
                        Case FrequencyType.Yearly   'Annuelle
                            ' AddYears likewise moves a 29 February start to 28 February in a
                            ' non-leap target year.
                            dateFin = _Evenement.Start.Date.AddYears((regle.Count - 1) * regle.Interval)
                    End Select
                    texteDescription &= " jusqu'au " & dateFin.ToShortDateString
                End If

                'Gestion de l'heure
                texteDescription &= " de " & _Evenement.Start.ToString("HH:mm") & " à " & _Evenement.End.ToString("HH:mm")

                'Assigner le texte
                lbl_Infos.Text = texteDescription

            Else
                'S'il s'agit d'un jour entier
                If _Evenement.IsAllDay = True Then
                    ' Exit Sub skips the time range entirely, since an all-day event is shown as a
                    ' date only.
                    lbl_Infos.Text = _Evenement.Start.Date.ToLongDateString & " (journée entière)"
                    Exit Sub
                End If

                'Vérifier qu'il s'agit d'un jour entier autrement
                Dim prop As CalendarProperty = Fonctions.RecuperePropriete(_Evenement, "X-MICROSOFT-CDO-ALLDAYEVENT")

                If prop IsNot Nothing Then
                    ' Exact, case-sensitive comparison: only the value "TRUE" marks the event as
                    ' all-day; any other value falls through to the timed display.
                    If prop.Value.Equals("TRUE") Then
                        lbl_Infos.Text = _Evenement.Start.Date.ToLongDateString & " (journée entière)"
                        Exit Sub
                    End If
                End If

                'Ne faire qu'afficher le début et la fin si c'est le même jour

                Dim memeJour As Boolean = True

                ' Compares calendar dates only, so 09:00 to 23:30 on one day counts as the same
                ' day while 22:00 to 01:00 the next day does not.
                If _Evenement.Start.Date.CompareTo(_Evenement.End.Date) = 0 Then
                    memeJour = True
                Else
                    memeJour = False
                End If

                If memeJour Then
                    ' Same day: one long date followed by the two times.
                    lbl_Infos.Text = _Evenement.Start.Date.ToLongDateString & " de " & _Evenement.Start.ToString("HH:mm") & " à " & _Evenement.End.ToString("HH:mm")
                Else
                    ' Different days: each time is preceded by its own long date.
                    lbl_Infos.Text = _Evenement.Start.Date.ToLongDateString & " " & _Evenement.Start.ToString("HH:mm") & " à " & _Evenement.End.Date.ToLongDateString & " " & _Evenement.End.ToString("HH:mm")
                End If

            End If
        Catch ex As Exception
            ' Errors while building the text are reported and the label keeps whatever text it
            ' had.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AfficherInformationsCalendrier", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_Valider_Click(sender As Object, e As EventArgs) Handles btn_Valider.Click
        ' DialogResult OK tells the caller to read Nouvelle_Heure_Debut and Nouvelle_Heure_Fin; no
        ' check is made here because the end handler has already refused an end before the start.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(sender As Object, e As EventArgs) Handles btn_Annuler.Click
        ' Cancel lets the caller discard the editors' values.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs before the start editor commits its new value, using the old and new values from the
    ''' event args to keep the event's duration constant.
    ''' </summary>
    Private Sub DateHeure_Debut_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles DateHeure_Debut.EditValueChanging
        Try
            If Me.m_bln_ChargementEnCours = True Then Exit Sub

            ' Flag is raised before touching the end editor, so the end editor's own handler exits
            ' at once and does not run its end-before-start check on this shift.
            If Me.m_bln_ModificationEnCours = True Then Exit Sub
            Me.m_bln_ModificationEnCours = True

            Dim heure_debut_newvalue As Date = e.NewValue
            Dim heure_debut_oldvalue As Date = e.OldValue

            ' Signed delta: moving the start from 09:00 to 10:30 gives +1:30, and moving it back
            ' earlier gives a negative span.
            Dim difference As TimeSpan = heure_debut_newvalue - heure_debut_oldvalue

            ' Adding the delta keeps the duration; an end of 11:00 becomes 12:30 in the example
            ' above.
            Me.DateHeure_Fin.DateTime = Me.DateHeure_Fin.DateTime.Add(difference)


            Me.m_bln_ModificationEnCours = False
        Catch ex As Exception
            ' Any failure, such as a conversion or an out-of-range date, still clears the flag so
            ' later edits are not blocked; the error is not shown to the user.
            Me.m_bln_ModificationEnCours = False
        End Try
    End Sub

    ''' <summary>
    ''' Validates a direct edit of the end against the start editor's current value before the new
    ''' end is committed.
    ''' </summary>
    Private Sub DateHeure_Fin_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles DateHeure_Fin.EditValueChanging
        Try
            If Me.m_bln_ChargementEnCours = True Then Exit Sub

            ' Exits when the change comes from the start handler's shift, which is already
            ' consistent with the start.
            If Me.m_bln_ModificationEnCours = True Then Exit Sub


            ' Annule is cleared at the start of every check, so it reflects only the outcome of
            ' the latest edit.
            Me.DateHeure_Fin.Annule = False
            Me.m_bln_ModificationEnCours = True


            Dim newValueDateTime = CType(e.NewValue, Date)


            ' Strict comparison: an end equal to the start is accepted, while an end one minute
            ' before it is refused.
            If newValueDateTime < Me.DateHeure_Debut.DateTime Then
                ' The warning box is skipped when the editor's DepuisSpin is True, but the change
                ' is cancelled either way.
                If Me.DateHeure_Fin.DepuisSpin = False Then XtraMessageBox.Show("La date de fin a lieu avant la date de début", "Modifier date", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                ' Cancelling the event keeps the editor on its previous value, and Annule records
                ' that the edit was refused.
                e.Cancel = True
                Me.DateHeure_Fin.Annule = True
            End If
            Me.m_bln_ModificationEnCours = False
        Catch ex As Exception
            ' Clears the flag on failure so the start handler's later shifts are not ignored by
            ' mistake.
            Me.m_bln_ModificationEnCours = False
        End Try
    End Sub

End Class
