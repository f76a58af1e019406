' Stand-in for DevExpress.XtraEditors (DevExpress WinForms, not served), members for 003_Messages' calendar
' answers: a date typed in a DateEdit becomes its value when the field is left, as in the real editor, through
' EditValueChanging (a change refused there leaves the old date); a text that is no date is undone.
Namespace DevExpress.XtraEditors

    Partial Public Class DateEdit

        Private m_Saisie As Boolean

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            ' Typing changes the text only (the base would make the text the value at each key).
            m_Saisie = Text <> FormatEditValue(EditValue)
        End Sub

        Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
            If m_Saisie Then
                m_Saisie = False
                Dim d As Date
                If Date.TryParse(Text, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d) Then EditValue = d
                If Text <> FormatEditValue(EditValue) Then Text = FormatEditValue(EditValue)
            End If
            MyBase.OnValidating(e)
        End Sub
    End Class

End Namespace
