' Stand-in for DevExpress.XtraEditors.Controls and DevExpress.XtraEditors.Mask (DevExpress WinForms, not served):
' editor buttons, checked-list items, event arguments and the enums the parts set.
Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
        Flat = 3
        UltraFlat = 5
        Office2003 = 7
    End Enum

    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        OK = 6
        Plus = 7
        Minus = 8
        Redo = 9
        Undo = 10
        Delete = 11
        Search = 12
        Clear = 13
        DropDown = 15
        Combo = 16
        Ellipsis = 17
        SpinUp = 18
        SpinDown = 19
        SpinLeft = 20
        SpinRight = 21
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum CheckStyles
        Standard = 0
        UserDefined = 2
        Style1 = 3
        Style2 = 4
        Style3 = 5
        Style16 = 18
    End Enum

    Public Enum StyleIndeterminate
        Checked = 1
        Unchecked = 2
        Grayed = 4
    End Enum

    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
        Zoom = 2
        Squeeze = 3
        StretchHorizontal = 4
        StretchVertical = 5
    End Enum

    ''' <summary>Image of an editor button.</summary>
    Partial Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property Location As ImageLocation = ImageLocation.MiddleCenter
        Public Property ImageIndex As Integer = -1
    End Class

    ''' <summary>A button shown in a ButtonEdit (and in the editors derived from it).</summary>
    Partial Public Class EditorButton
        Private m_Caption As String = ""
        Private m_Visible As Boolean = True
        Private m_Enabled As Boolean = True
        Friend Event Changed As EventHandler

        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String)
            Me.Kind = kind
            m_Caption = caption
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As DevExpress.Utils.KeyShortcut,
                       appearance As DevExpress.Utils.AppearanceObject, appearanceHovered As DevExpress.Utils.AppearanceObject,
                       appearancePressed As DevExpress.Utils.AppearanceObject, appearanceDisabled As DevExpress.Utils.AppearanceObject,
                       toolTip As String, tag As Object, superTip As DevExpress.Utils.SuperToolTip, toolTipAnchor As DevExpress.Utils.ToolTipAnchor)
            ' superTip, toolTipAnchor and the hovered, pressed and disabled appearances are
            ' accepted but ignored in this stub, while DevExpress keeps them on the button it
            ' builds.
            Me.Kind = kind : m_Caption = caption : Me.Width = width : m_Enabled = enabled : m_Visible = visible : Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.Shortcut = shortcut : Me.ToolTip = toolTip : Me.Tag = tag
            If appearance IsNot Nothing Then Me.Appearance.Assign(appearance)
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageLocation As ImageLocation, image As Image, shortcut As DevExpress.Utils.KeyShortcut,
                       appearance As DevExpress.Utils.AppearanceObject, toolTip As String, tag As Object,
                       superTip As DevExpress.Utils.SuperToolTip, enableImageTransparency As Boolean)
            ' superTip is accepted but ignored in this stub, while DevExpress sets the button's
            ' SuperTip from it.
            Me.Kind = kind : m_Caption = caption : Me.Width = width : m_Enabled = enabled : m_Visible = visible : Me.IsLeft = isLeft
            ImageOptions.Location = imageLocation : ImageOptions.Image = image
            Me.Shortcut = shortcut : Me.ToolTip = toolTip : Me.Tag = tag
            If appearance IsNot Nothing Then Me.Appearance.Assign(appearance)
        End Sub

        Public Property Kind As ButtonPredefines
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property ImageOptions As New EditorButtonImageOptions
        Public Property Shortcut As DevExpress.Utils.KeyShortcut
        Public Property ToolTip As String
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property Collection As EditorButtonCollection

        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
            End Get
        End Property

        ''' <summary>The text drawn on the button: its caption for a glyph button, a sign for the predefined kinds.</summary>
        Friend Function DisplayText() As String
            ' This stub shows the predefined kinds as plain text signs, while DevExpress paints
            ' them as glyphs of the current skin.
            Select Case Kind
                Case ButtonPredefines.Glyph : Return If(Image Is Nothing, m_Caption, "")
                Case ButtonPredefines.Ellipsis : Return "..."
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "v"
                Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "^"
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "X"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "<"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return ">"
                Case ButtonPredefines.Search : Return "?"
                Case Else : Return m_Caption
            End Select
        End Function
    End Class

    ''' <summary>The buttons of an editor; Changed tells the editor to lay them out again.</summary>
    Partial Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Collection = Me
            AddHandler item.Changed, AddressOf OnItemChanged
            OnItemChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            RemoveHandler Me(index).Changed, AddressOf OnItemChanged
            MyBase.RemoveItem(index)
            OnItemChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each b In Me
                RemoveHandler b.Changed, AddressOf OnItemChanged
            Next
            MyBase.ClearItems()
            OnItemChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            MyBase.SetItem(index, item)
            item.Collection = Me
            AddHandler item.Changed, AddressOf OnItemChanged
            OnItemChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub OnItemChanged(sender As Object, e As EventArgs)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    ''' <summary>An item of a CheckedListBoxControl: a value, the text shown and its check state.</summary>
    Partial Public Class CheckedListBoxItem
        Private m_CheckState As CheckState = CheckState.Unchecked
        Private m_Description As String
        Friend Owner As DevExpress.XtraEditors.CheckedListBoxControl

        Public Sub New()
        End Sub

        Public Sub New(value As Object)
            Me.Value = value
        End Sub

        Public Sub New(value As Object, description As String)
            Me.Value = value
            m_Description = description
        End Sub

        Public Sub New(value As Object, isChecked As Boolean)
            Me.Value = value
            m_CheckState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub

        Public Sub New(value As Object, state As CheckState)
            Me.Value = value
            m_CheckState = state
        End Sub

        Public Sub New(value As Object, description As String, state As CheckState)
            Me.Value = value
            m_Description = description
            m_CheckState = state
        End Sub

        Public Sub New(value As Object, description As String, state As CheckState, enabled As Boolean)
            Me.New(value, description, state)
            Me.Enabled = enabled
        End Sub

        Public Property Value As Object
        Public Property Tag As Object
        Public Property Enabled As Boolean = True

        Public Property Description As String
            Get
                Return m_Description
            End Get
            Set(value As String)
                m_Description = value
                If Owner IsNot Nothing Then Owner.RefreshItem(Me)
            End Set
        End Property

        ''' <summary>A change made from code shows the tick and raises the control's ItemCheck.</summary>
        Public Property CheckState As CheckState
            Get
                Return m_CheckState
            End Get
            Set(value As CheckState)
                If m_CheckState = value Then Exit Property
                m_CheckState = value
                If Owner IsNot Nothing Then Owner.ShowItemState(Me)
            End Set
        End Property

        Friend Sub SetStateSilently(value As CheckState)
            m_CheckState = value
        End Sub

        Public Overrides Function ToString() As String
            If Not String.IsNullOrEmpty(m_Description) Then Return m_Description
            Return If(Value Is Nothing, "", Value.ToString)
        End Function
    End Class

    Partial Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer, state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)

    ''' <summary>A HyperLinkEdit's link about to open; Handled stops the default opening.</summary>
    Partial Public Class OpenLinkEventArgs
        Inherits EventArgs
        Public Sub New(editValue As Object)
            Me.EditValue = editValue
        End Sub
        Public Property EditValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub OpenLinkEventHandler(sender As Object, e As OpenLinkEventArgs)

    ''' <summary>An item of a ComboBoxEdit's list.</summary>
    Partial Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(values As Object())
            For Each i In values
                Me.Items.Add(i)
            Next
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub AddRange(values As ICollection)
            For Each i In values
                Me.Items.Add(i)
            Next
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Empty in this stub: each change made between BeginUpdate and EndUpdate still raises
        ''' CollectionChanged at once, and EndUpdate raises it once more, while DevExpress holds
        ''' back change notifications until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Object)
            MyBase.SetItem(index, item)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None = 0
        DateTime = 1
        Numeric = 3
        RegEx = 4
        Regular = 5
        Simple = 6
        Custom = 7
    End Enum

    ''' <summary>Input mask of a text editor (kept; Numeric masks refuse letters).</summary>
    Partial Public Class MaskProperties
        Public Property MaskType As MaskType = MaskType.None
        Public Property EditMask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace
