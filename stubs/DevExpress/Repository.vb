' Stand-in for DevExpress.XtraEditors.Repository (DevExpress WinForms, not served): the settings of an editor,
' shared by a standalone editor (its Properties) and by the grid columns that edit cells with it (ColumnEdit).
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings common to every editor. PropertiesChanged lets the editor that owns them apply them.</summary>
    Partial Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private m_ReadOnly As Boolean
        Private m_BorderStyle As BorderStyles = BorderStyles.Default
        Friend Event PropertiesChanged As EventHandler
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf OnChanged
        End Sub

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property AutoHeight As Boolean = True
        Public Property AllowFocused As Boolean = True
        Public Property NullText As String = ""
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property EditFormat As New DevExpress.Utils.FormatInfo
        Public Property OwnerEdit As Control

        Public Property [ReadOnly] As Boolean
            Get
                Return m_ReadOnly
            End Get
            Set(value As Boolean)
                m_ReadOnly = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return m_BorderStyle
            End Get
            Set(value As BorderStyles)
                m_BorderStyle = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Sub OnChanged(sender As Object, e As EventArgs)
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseEditValueChanged(sender As Object)
            RaiseEvent EditValueChanged(sender, EventArgs.Empty)
        End Sub

        ''' <summary>Turns the text typed in a cell into the value stored (a number for a spin editor, a date...).</summary>
        Friend Overridable Function ParseEditValue(text As Object, targetType As Type) As Object
            If text Is Nothing OrElse TypeOf text Is DBNull Then Return DBNull.Value
            If targetType Is Nothing OrElse targetType Is GetType(Object) Then Return text
            If TypeOf text Is String AndAlso CStr(text) = "" AndAlso targetType IsNot GetType(String) Then Return DBNull.Value
            Dim t = If(Nullable.GetUnderlyingType(targetType), targetType)
            Return Convert.ChangeType(text, t)
        End Function

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Only the read-only flag and the appearance are copied here. The library's Assign also
        ''' copies the item's other settings, such as border style, null text and the display and
        ''' edit formats.
        ''' </summary>
        Public Overridable Sub Assign(item As RepositoryItem)
            If item Is Nothing Then Exit Sub
            m_ReadOnly = item.m_ReadOnly
            Appearance.Assign(item.Appearance)
        End Sub
    End Class

    Partial Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private m_PasswordChar As Char = ChrW(0)
        Private m_MaxLength As Integer
        Private m_TextEditStyle As TextEditStyles = TextEditStyles.Standard
        Private m_CharacterCasing As CharacterCasing = CharacterCasing.Normal

        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties

        Public Property PasswordChar As Char
            Get
                Return m_PasswordChar
            End Get
            Set(value As Char)
                m_PasswordChar = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return m_MaxLength
            End Get
            Set(value As Integer)
                m_MaxLength = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property TextEditStyle As TextEditStyles
            Get
                Return m_TextEditStyle
            End Get
            Set(value As TextEditStyles)
                m_TextEditStyle = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return m_CharacterCasing
            End Get
            Set(value As CharacterCasing)
                m_CharacterCasing = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>Settings of a text editor with buttons; ButtonClick/ButtonPressed are raised by the editor that shows them.</summary>
    Partial Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Buttons.CollectionChanged, AddressOf OnChanged
        End Sub

        Public ReadOnly Property Buttons As New EditorButtonCollection

        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Friend Sub RaiseButtonPressed(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
        End Sub
    End Class

    Partial Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            AddHandler Items.CollectionChanged, AddressOf OnChanged
        End Sub

        Public ReadOnly Property Items As New ComboBoxItemCollection
    End Class

    ''' <summary>Settings of a number editor: the text typed is stored as a number within MinValue..MaxValue.</summary>
    Partial Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property EditMask As String = ""

        Friend Overrides Function ParseEditValue(text As Object, targetType As Type) As Object
            If text Is Nothing OrElse TypeOf text Is DBNull OrElse (TypeOf text Is String AndAlso Trim(CStr(text)) = "") Then Return DBNull.Value
            Dim d As Decimal = Convert.ToDecimal(text)
            If MinValue <> 0D OrElse MaxValue <> 0D Then d = Math.Max(MinValue, Math.Min(MaxValue, d))
            If targetType Is Nothing OrElse targetType Is GetType(Object) OrElse targetType Is GetType(String) Then
                Return If(targetType Is GetType(String), d.ToString, CObj(d))
            End If
            Return Convert.ChangeType(d, If(Nullable.GetUnderlyingType(targetType), targetType))
        End Function
    End Class

    Partial Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Partial Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public Property MinValue As Date
        Public Property MaxValue As Date

        Friend Overrides Function ParseEditValue(text As Object, targetType As Type) As Object
            If text Is Nothing OrElse TypeOf text Is DBNull OrElse (TypeOf text Is String AndAlso Trim(CStr(text)) = "") Then Return DBNull.Value
            Dim d As Date = CDate(text)
            If targetType Is GetType(String) Then Return d.ToString
            Return d
        End Function
    End Class

    ''' <summary>Settings of a check box editor: the values stored for checked and unchecked.</summary>
    Partial Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private m_Caption As String = "Check"
        Public Property CheckStyle As CheckStyles = CheckStyles.Standard

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property NullStyle As StyleIndeterminate = StyleIndeterminate.Grayed
        Public Property GlyphAlignment As DevExpress.Utils.HorzAlignment = DevExpress.Utils.HorzAlignment.Default
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property PictureChecked As Image
        Public Property PictureUnchecked As Image

        Friend Overrides Function ParseEditValue(value As Object, targetType As Type) As Object
            Dim isChecked As Boolean = value IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso (Object.Equals(value, ValueChecked) OrElse (TypeOf value Is Boolean AndAlso CBool(value)))
            Dim v = If(isChecked, ValueChecked, ValueUnchecked)
            If targetType IsNot Nothing AndAlso targetType IsNot GetType(Object) AndAlso v IsNot Nothing Then
                Return Convert.ChangeType(v, If(Nullable.GetUnderlyingType(targetType), targetType))
            End If
            Return v
        End Function
    End Class

    Partial Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private m_SizeMode As PictureSizeMode = PictureSizeMode.Clip
        Public Property ShowMenu As Boolean = True
        Public Property ShowZoomSubMenu As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ZoomAccelerationFactor As Double = 1.0R

        Public Property SizeMode As PictureSizeMode
            Get
                Return m_SizeMode
            End Get
            Set(value As PictureSizeMode)
                m_SizeMode = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Partial Public Class RepositoryItemImageEdit
        Inherits RepositoryItemButtonEdit
        Public Property SizeMode As PictureSizeMode = PictureSizeMode.Clip
        Public Property ShowMenu As Boolean = True
        Public Property Images As Object
    End Class

    Partial Public Class RepositoryItemProgressBar
        Inherits RepositoryItem

        Private m_Minimum As Integer
        Private m_Maximum As Integer = 100
        Private m_Step As Integer = 10
        Public Property ShowTitle As Boolean

        Public Property Minimum As Integer
            Get
                Return m_Minimum
            End Get
            Set(value As Integer)
                m_Minimum = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return m_Maximum
            End Get
            Set(value As Integer)
                m_Maximum = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property [Step] As Integer
            Get
                Return m_Step
            End Get
            Set(value As Integer)
                m_Step = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Partial Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit

        Private m_Caption As String = ""
        Public Property Image As Image

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Partial Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property WordWrap As Boolean = True
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
    End Class

    ''' <summary>The editors registered in a grid (GridControl.RepositoryItems).</summary>
    Partial Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)
        Public Sub AddRange(items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils
    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        [Custom] = 3
    End Enum

    ''' <summary>How a value is formatted for display (FormatType and FormatString, .NET format strings).</summary>
    Partial Public Class FormatInfo
        Public Property FormatType As FormatType = FormatType.None
        Public Property FormatString As String = ""
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            ' This stub never checks FormatType, so a non-empty FormatString is applied even when
            ' FormatType is None. The library applies FormatString only when FormatType is set.
            If FormatString <> "" AndAlso TypeOf value Is IFormattable Then
                Return If(FormatString.Contains("{"), String.Format(FormatString, value), DirectCast(value, IFormattable).ToString(FormatString, Nothing))
            End If
            Return value.ToString
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Partial Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)
End Namespace
