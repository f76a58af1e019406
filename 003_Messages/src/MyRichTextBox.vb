' Intercepts Ctrl+V, Ctrl+X and Ctrl+C in this rich text box and raises events instead, so paste,
' cut and copy are left to the event handlers rather than done by the base control.
Imports Khendys.Controls

Public Class MyRichTextBox
    Inherits Khendys.Controls.ExRichTextBox

    Public Event Coller()
    Public Event Copier(ByVal _Couper As Boolean)
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Masking KeyData with Keys.Control tests only the Control flag, so Ctrl+Shift+V also
        ' matches.
        If (e.KeyData And Keys.Control) = Keys.Control AndAlso e.KeyCode = Keys.V Then
            e.SuppressKeyPress = True ' <- note e is the method argument  
            e.Handled = True
            RaiseEvent Coller()
        ElseIf (e.KeyData And Keys.Control) = Keys.Control AndAlso e.KeyCode = Keys.X Then
            e.SuppressKeyPress = True ' <- note e is the method argument  
            e.Handled = True
            RaiseEvent Copier(True)
        ElseIf (e.KeyData And Keys.Control) = Keys.Control AndAlso e.KeyCode = Keys.C Then
            e.SuppressKeyPress = True ' <- note e is the method argument  
            e.Handled = True
            RaiseEvent Copier(False)
        Else
            ' Every other key keeps the base control's handling.
            MyBase.OnKeyDown(e)
        End If


    End Sub

End Class
