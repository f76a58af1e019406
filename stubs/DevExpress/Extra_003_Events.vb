' Stand-in additions for DevExpress WinForms (not served), the events 003_Messages handles on controls of the core
' stand-in: the split container's splitter move, a popup menu's opening, a check button item's down state.

Namespace DevExpress.XtraEditors
    Partial Public Class SplitContainerControl
        ''' <summary>Raised when the splitter has moved (the split container's SplitterMoved).</summary>
        Public Custom Event SplitterPositionChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler SplitterMoved, New SplitterEventHandler(Sub(s, e) value(s, EventArgs.Empty))
            End AddHandler
            RemoveHandler(value As EventHandler)
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event
    End Class
End Namespace

Namespace DevExpress.XtraBars
    Partial Public Class PopupMenu
        ''' <summary>Raised when the menu opens.</summary>
        Public Event Popup As EventHandler

        Friend Sub RaisePopup()
            RaiseEvent Popup(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class BarButtonItem
        Public Event DownChanged As ItemClickEventHandler

        ''' <summary>A check button item: a click toggles Down and raises DownChanged.</summary>
        Friend Sub ToggleDown(link As BarItemLink)
            If ButtonStyle <> BarButtonStyle.Check AndAlso ButtonStyle <> BarButtonStyle.CheckDropDown Then Exit Sub
            Down = Not Down
            RaiseEvent DownChanged(Me, New ItemClickEventArgs(Me, link))
        End Sub
    End Class
End Namespace
