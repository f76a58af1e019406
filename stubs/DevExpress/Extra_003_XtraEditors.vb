' Stand-in for DevExpress.XtraEditors (DevExpress WinForms, not served), the editors 003_Messages adds to the core
' stand-in: date edit (spin with the arrow keys), image combo box (items with a value and a description), grid
' look-up (a combo box over the rows of its data source), radio group, check button, marquee progress bar, the
' filter control (a text box holding the filter string), and the context-menu event of text editors.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls

    Partial Public Class BeforeShowMenuEventArgs
        Inherits EventArgs
        Public Sub New(menu As ContextMenuStrip, location As Point)
            Me.Menu = menu
            Me.Location = location
        End Sub
        Public ReadOnly Property Menu As ContextMenuStrip
        Public ReadOnly Property Location As Point
    End Class
    Public Delegate Sub BeforeShowMenuEventHandler(sender As Object, e As BeforeShowMenuEventArgs)

    Partial Public Class SpinEventArgs
        Inherits EventArgs
        Public Sub New(isSpinUp As Boolean)
            Me.IsSpinUp = isSpinUp
        End Sub
        Public ReadOnly Property IsSpinUp As Boolean
        Public Property Handled As Boolean
    End Class

    ''' <summary>An item of an image combo box: its description is shown, its value is the edit value.</summary>
    Partial Public Class ImageComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description
            Me.Value = value
            Me.ImageIndex = imageIndex
        End Sub
        Public Sub New(description As String, value As Object)
            Me.New(description, value, -1)
        End Sub
        Public Sub New(description As String, imageIndex As Integer)
            Me.New(description, description, imageIndex)
        End Sub
        Public Property Description As String = ""
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Partial Public Class RadioGroupItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
    End Class

    Partial Public Class RadioGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadioGroupItem)
        Public Event Changed As EventHandler
        Public Sub AddRange(items As RadioGroupItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        ''' <summary>
        ''' Only insertion and clearing raise Changed in this stub; removing or replacing an item
        ''' raises nothing, so a RadioGroup keeps its old buttons, whereas the DevExpress radio
        ''' group updates on any change to its items.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As RadioGroupItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Partial Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Property GlyphAlignment As DevExpress.Utils.HorzAlignment
    End Class

    Partial Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Public Property DataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property NullText As String = ""
    End Class

    Partial Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemLookUpEdit
        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView
    End Class

    Partial Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
    End Class

    Partial Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property BorderStyle As BorderStyles
        Public Property Columns As Integer
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum FilterControlMenuType
        Group = 0
        Column = 2
    End Enum

    Partial Public Class TextEdit
        ''' <summary>Raised before the text box shows its context menu.</summary>
        Public Event BeforeShowMenu As BeforeShowMenuEventHandler

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If e.Button = MouseButtons.Right Then
                Dim menu = If(ContextMenuStrip, New ContextMenuStrip())
                ' When the control has no ContextMenuStrip, handlers get a fresh menu that this
                ' stub never shows. In DevExpress the event's menu is a DXPopupMenu, which the
                ' editor displays after the handlers return.
                RaiseEvent BeforeShowMenu(Me, New BeforeShowMenuEventArgs(menu, e.Location))
            End If
            MyBase.OnMouseUp(e)
        End Sub
    End Class

    ''' <summary>A date editor: EditValue and DateTime are the date; the up and down keys spin the date.</summary>
    Partial Public Class DateEdit
        Inherits ButtonEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(m_Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Public Property DateTime As Date
            Get
                If EditValue Is Nothing OrElse EditValue Is DBNull.Value Then Return Date.MinValue
                Return CDate(EditValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Protected Overridable Sub OnSpin(e As SpinEventArgs)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
                OnSpin(New SpinEventArgs(e.KeyCode = Keys.Up))
                e.Handled = True
                Exit Sub
            End If
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ''' <summary>A combo box of image combo box items; the edit value is the selected item's value.</summary>
    Partial Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit
        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub
        Public Shadows Property EditValue As Object
            Get
                Dim it = TryCast(SelectedItem, ImageComboBoxItem)
                Return If(it Is Nothing, Nothing, it.Value)
            End Get
            Set(value As Object)
                For Each o In Items
                    Dim it = TryCast(o, ImageComboBoxItem)
                    If it IsNot Nothing AndAlso Object.Equals(it.Value, value) OrElse (it IsNot Nothing AndAlso value IsNot Nothing AndAlso it.Value IsNot Nothing AndAlso it.Value.ToString = value.ToString) Then
                        SelectedItem = it
                        Exit Property
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property
    End Class

    ''' <summary>A look-up over the rows of its data source: shows DisplayMember, its edit value is ValueMember.</summary>
    Partial Public Class GridLookUpEdit
        Inherits ComboBox
        Private ReadOnly m_Properties As New RepositoryItemGridLookUpEdit
        Public Event EditValueChanged As EventHandler
        ''' <summary>
        ''' ButtonClick and ButtonPressed are declared but never raised in this stub, while
        ''' DevExpress raises them when a button of the look-up editor is clicked or pressed.
        ''' </summary>
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public ReadOnly Property Properties As RepositoryItemGridLookUpEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Property StyleController As Object

        Private Sub Bind()
            If Properties.DataSource Is Nothing Then Exit Sub
            If DataSource IsNot Properties.DataSource Then
                DisplayMember = Properties.DisplayMember
                ValueMember = Properties.ValueMember
                DataSource = Properties.DataSource
            End If
        End Sub

        Public Property EditValue As Object
            Get
                Bind()
                Return SelectedValue
            End Get
            Set(value As Object)
                Bind()
                If value Is Nothing OrElse value Is DBNull.Value Then
                    SelectedIndex = -1
                Else
                    SelectedValue = value
                End If
            End Set
        End Property

        Protected Overrides Sub OnDropDown(e As EventArgs)
            Bind()
            MyBase.OnDropDown(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Radio buttons of its items; EditValue is the checked item's value.</summary>
    Partial Public Class RadioGroup
        Inherits Panel
        Private ReadOnly m_Properties As New RepositoryItemRadioGroup
        Private ReadOnly m_Buttons As New List(Of RadioButton)
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            AddHandler m_Properties.Items.Changed, Sub() BuildButtons()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return m_Properties
            End Get
        End Property

        Private Sub BuildButtons()
            Controls.Clear()
            m_Buttons.Clear()
            Dim y = 2
            ' The buttons are stacked in a single column, 22 pixels apart, whatever
            ' Properties.Columns holds, while DevExpress arranges the items into that many
            ' columns.
            For Each it In m_Properties.Items
                Dim rb As New RadioButton With {.Text = it.Description, .Left = 4, .Top = y, .AutoSize = True, .Enabled = it.Enabled}
                AddHandler rb.CheckedChanged, Sub(s, e)
                                                  If DirectCast(s, RadioButton).Checked Then
                                                      RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                                                  End If
                                              End Sub
                m_Buttons.Add(rb)
                Controls.Add(rb)
                y += 22
            Next
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return m_Buttons.FindIndex(Function(b) b.Checked)
            End Get
            Set(value As Integer)
                For i = 0 To m_Buttons.Count - 1
                    m_Buttons(i).Checked = (i = value)
                Next
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Dim i = SelectedIndex
                Return If(i < 0, Nothing, m_Properties.Items(i).Value)
            End Get
            Set(value As Object)
                For i = 0 To m_Properties.Items.Count - 1
                    If Object.Equals(m_Properties.Items(i).Value, value) Then
                        SelectedIndex = i
                        Exit Property
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property
    End Class

    ''' <summary>A button that stays down when clicked (Checked).</summary>
    Partial Public Class CheckButton
        Inherits CheckBox
        Public Sub New()
            Appearance = System.Windows.Forms.Appearance.Button
        End Sub
        Public Property ButtonStyle As BorderStyles
        Public Property GroupIndex As Integer
    End Class

    ''' <summary>A progress bar that scrolls continuously.</summary>
    Partial Public Class MarqueeProgressBarControl
        Inherits ProgressBar
        Public Sub New()
            Style = ProgressBarStyle.Marquee
        End Sub
        Public Property EditValue As Object
        Public ReadOnly Property Properties As New RepositoryItemProgressBar
    End Class

    Public Enum FilterChangedAction
        AddNode = 1
        FieldNameChange = 3
        ValueChanged = 5
        FilterStringChanged = 6
    End Enum

    Partial Public Class FilterChangedEventArgs
        Inherits EventArgs
        Public Sub New(action As FilterChangedAction, currentNode As DevExpress.XtraEditors.Filtering.Node)
            Me.Action = action
            Me.CurrentNode = currentNode
        End Sub
        Public ReadOnly Property Action As FilterChangedAction
        Public ReadOnly Property CurrentNode As DevExpress.XtraEditors.Filtering.Node
    End Class
    Public Delegate Sub FilterChangedEventHandler(sender As Object, e As FilterChangedEventArgs)

    Partial Public Class FilterColumn
        Public Sub New()
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return FieldName
            End Get
        End Property
        ''' <summary>
        ''' Caption, columnEditor and clauseClass are dropped in this stub, while DevExpress keeps
        ''' them as the column's ColumnCaption, ColumnEditor and ClauseClass.
        ''' </summary>
        Public Sub New(caption As String, fieldName As String, columnType As Type, columnEditor As RepositoryItem, clauseClass As Object)
            Me.FieldName = fieldName
            Me.ColumnType = columnType
        End Sub
        Public Property FieldName As String = ""
        Public Property ColumnType As Type
    End Class

    Partial Public Class UnboundFilterColumn
        Inherits FilterColumn
        Public Sub New(caption As String, fieldName As String, columnType As Type, columnEditor As RepositoryItem, clauseClass As Object)
            MyBase.New(caption, fieldName, columnType, columnEditor, clauseClass)
        End Sub
    End Class

    ''' <summary>The filter editor: a text box holding the filter string (criteria syntax).</summary>
    Partial Public Class FilterControl
        Inherits TextBox
        Public Event FilterChanged As FilterChangedEventHandler
        Public Event PopupMenuShowing As DevExpress.XtraEditors.Filtering.PopupMenuShowingEventHandler
        Public ReadOnly Property FilterColumns As New List(Of FilterColumn)
        Public Property MaxOperandsCount As Integer = -1

        Public Sub New()
            Multiline = True
        End Sub

        Public Property FilterString As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            ' Each text change raises FilterChanged with FilterStringChanged and no node, and
            ' PopupMenuShowing is never raised. The DevExpress filter control edits a tree of
            ' nodes and reports node actions such as AddNode along with the node involved.
            RaiseEvent FilterChanged(Me, New FilterChangedEventArgs(FilterChangedAction.FilterStringChanged, Nothing))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Filtering
    ''' <summary>A node of a filter's tree.</summary>
    Partial Public Class Node
        Public ReadOnly Property Elements As New List(Of NodeElement)
    End Class

    Partial Public Class NodeElement
        Public Property Text As String = ""
    End Class

    ''' <summary>A condition of a filter: its field, its operation.</summary>
    Partial Public Class ClauseNode
        Inherits Node
        Public Property [Property] As FilterColumn
        Public Property Operation As DevExpress.Data.Filtering.Helpers.ClauseType
    End Class

    Partial Public Class PopupMenuShowingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property MenuType As FilterControlMenuType
        Public ReadOnly Property Menu As Object
        Public Property CurrentNode As Object
    End Class
    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)
End Namespace

Namespace DevExpress.XtraLayout
    Partial Public Class SimpleLabelItem
        Inherits BaseLayoutItem
    End Class
End Namespace

Namespace DevExpress.Data.Filtering
    Public Enum FilterColumnClauseClass
        Generic = 0
        [String] = 1
        DateTime = 2
    End Enum
End Namespace

Namespace DevExpress.Data.Filtering.Helpers
    Public Enum ClauseType
        [Equals] = 0
        Greater = 2
        GreaterOrEqual = 3
        Less = 4
        LessOrEqual = 5
        Between = 6
        NotBetween = 7
        Contains = 8
        DoesNotContain = 9
        EndsWith = 11
        [Like] = 12
        IsNull = 14
    End Enum
End Namespace

Namespace DevExpress.Utils.Menu
    ''' <summary>A menu item holding items.</summary>
    Partial Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public ReadOnly Property Items As New List(Of DXMenuItem)
    End Class
End Namespace

Namespace DevExpress.XtraSplashScreen
    Partial Public Class SplashScreenManager
        ''' <summary>A manager of a user control's wait form (its form is found when the form shows).</summary>
        Public Sub New(parentControl As UserControl, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean, parentType As Type)
            ' Only the form type is kept; the parent control, the fade-in and fade-out flags and
            ' the parent type are ignored here, while DevExpress uses them for the wait form's
            ' owner and its fade effects.
            m_FormType = splashFormType
        End Sub
    End Class
End Namespace
