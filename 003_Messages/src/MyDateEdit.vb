''' <summary>
''' Extends the DevExpress date editor so that spinning also steps the date or time part under the
''' text selection by one unit. OnSpin finds that part through GetSelectionMode, changes EditValue,
''' and raises the DepuisSpin flag around the change so value-change handlers can tell a spin from
''' other edits. A handler can set Annule to make OnSpin put the earlier value back and show a
''' warning box.
''' </summary>
Public Class MyDateEdit
    Inherits DevExpress.XtraEditors.DateEdit
    'Permet d'annuler une modification de valeur dans le cas de la vérification

    Private m_AnnuleValueChanged As Boolean = False
    ''' <summary>
    ''' True only while OnSpin is applying its own step, then reset at its end.
    ''' </summary>
    Private m_bln_DepuisSpin As Boolean = False

    Private Enum tSelectionMode
        Jour
        Mois
        Annee
        Heure
        Minute
    End Enum

    ''' <summary>
    ''' Read by OnSpin right after it assigns the new value; nothing here sets it back to False, so
    ''' it stays in force until the caller clears it.
    ''' </summary>
    Public Property Annule() As Boolean
        Get
            Return m_AnnuleValueChanged
        End Get
        Set(ByVal Valeur As Boolean)
            m_AnnuleValueChanged = Valeur
        End Set
    End Property

    Public ReadOnly Property DepuisSpin() As Boolean
        Get
            Return m_bln_DepuisSpin
        End Get

    End Property

    Protected Overrides Sub OnSpin(ByVal e As DevExpress.XtraEditors.Controls.SpinEventArgs)
        MyBase.OnSpin(e)
        ' An empty or DBNull value has no date to step, so only the base spin runs.
        If Me.EditValue Is Nothing OrElse IsDBNull(Me.EditValue) Then
            Return
        End If
        m_bln_DepuisSpin = True

        Dim intDir As Integer = 0

        If e.IsSpinUp Then
            intDir = 1
        Else
            intDir = -1
        End If

        Dim oldStart As Integer = Me.SelectionStart
        Dim oldLength As Integer = Me.SelectionLength
        Dim ancienneValeur As Date
        ancienneValeur = CDate(Me.EditValue)
        Dim dteTemp As Date
        ' A fresh copy built from the ticks, which keeps the exact time of day when a unit is
        ' added.
        dteTemp = New DateTime(CDate(Me.EditValue).Ticks)

        Select Case GetSelectionMode()
            Case tSelectionMode.Jour
                Me.EditValue = dteTemp.AddDays(intDir)
            Case tSelectionMode.Mois
                Me.EditValue = dteTemp.AddMonths(intDir)
            Case tSelectionMode.Annee
                Me.EditValue = dteTemp.AddYears(intDir)
            Case tSelectionMode.Heure
                Me.EditValue = dteTemp.AddHours(intDir)
            Case tSelectionMode.Minute
                Me.EditValue = dteTemp.AddMinutes(intDir)
        End Select

        ' Handlers run by the EditValue assignment can set Annule; if so, the value captured
        ' before the step is restored.
        If m_AnnuleValueChanged Then
            Me.EditValue = ancienneValeur
            DevExpress.XtraEditors.XtraMessageBox.Show("La date de fin a lieu avant la date de début", "Modifier date", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
        End If
        ' Assigning EditValue reformats the text, so the old selection is put back and the next
        ' spin steps the same part.
        Me.SelectionStart = oldStart
        Me.SelectionLength = oldLength
        m_bln_DepuisSpin = False
    End Sub

    ''' <summary>
    ''' Maps the selection to a part by fixed offsets: day at 0, month at 3, year at 6 (length 4),
    ''' hour at 11, minute at 14. For example, start 6 with length 4 gives Annee. Start 3 with
    ''' length 1 matches no length test and falls back to Jour. Any exception also gives Jour.
    ''' </summary>
    Private Function GetSelectionMode() As tSelectionMode

        Try
            Select Case Me.SelectionStart
                Case 0
                    Dim l = Me.SelectionLength
                    Return tSelectionMode.Jour
                Case 3
                    If Me.SelectionLength = 2 Then
                        Return tSelectionMode.Mois
                    End If
                Case 6
                    If Me.SelectionLength = 4 Then
                        Return tSelectionMode.Annee
                    End If
                Case 11
                    If Me.SelectionLength = 2 Then
                        Return tSelectionMode.Heure
                    End If
                Case 14
                    If Me.SelectionLength = 2 Then
                        Return tSelectionMode.Minute
                    End If
            End Select
            Return tSelectionMode.Jour
        Catch ex As Exception
            Return tSelectionMode.Jour
        End Try

    End Function

End Class
