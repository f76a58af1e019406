' Stand-in for DevExpress.XtraEditors (DevExpress WinForms, not served): each editor derives from the nearest
' WinForms control. Values, their changed events, buttons and check states work; appearance only keeps its value
' (colours and fonts are applied to the control where it has them).
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    Public Enum LineLocation
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
        Left = 4
        Right = 5
    End Enum

    Public Enum LabelLineOrientation
        [Default] = 0
        Horizontal = 1
        Vertical = 2
    End Enum

    Public Enum ImageLocation
        [Default] = 0
        TopCenter = 1
        TopLeft = 2
        TopRight = 3
        MiddleCenter = 4
        MiddleLeft = 5
        MiddleRight = 6
        BottomCenter = 7
        BottomLeft = 8
        BottomRight = 9
    End Enum

    Public Enum ImageAlignToText
        None = 0
        LeftCenter = 2
        TopLeft = 7
        TopCenter = 8
        TopRight = 9
        BottomLeft = 10
        BottomCenter = 11
        BottomRight = 12
    End Enum

    Public Enum SplitFixedPanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum SplitPanelVisibility
        Both = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    ''' <summary>Applies the set values of an appearance to a control.</summary>
    Friend Module AppearanceHelper
        Friend Sub Apply(target As Control, appearance As AppearanceObject)
            If target Is Nothing OrElse appearance Is Nothing Then Exit Sub
            If appearance.FontSet IsNot Nothing Then target.Font = appearance.FontSet
            If appearance.ForeColor <> Color.Empty Then target.ForeColor = appearance.ForeColor
            If appearance.BackColor <> Color.Empty Then
                Try
                    target.BackColor = appearance.BackColor
                Catch ex As ArgumentException
                    ' A transparent colour on a control that does not support it: the colour is only kept.
                End Try
            End If
        End Sub
    End Module

    ''' <summary>Image settings of a button, label or caption.</summary>
    Partial Public Class ImageOptions
        Public Event Changed As EventHandler
        Private m_Image As Image
        Public Property Location As ImageLocation = ImageLocation.Default
        Public Property ImageIndex As Integer = -1
        Public Property ImageList As Object
        Public Property Image As Image
            Get
                Return m_Image
            End Get
            Set(value As Image)
                m_Image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Partial Public Class SimpleButtonImageOptions
        Inherits ImageOptions
    End Class

    ''' <summary>A form of the library: a Form keeping its look and feel.</summary>
    Partial Public Class XtraForm
        Inherits Form

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    ''' <summary>A user control of the library: a UserControl keeping its look and feel.</summary>
    Partial Public Class XtraUserControl
        Inherits UserControl

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    ''' <summary>A Button with the library's image options.</summary>
    Partial Public Class SimpleButton
        Inherits Button

        Public Sub New()
            AddHandler Appearance.Changed, Sub() AppearanceHelper.Apply(Me, Appearance)
            AddHandler ImageOptions.Changed, AddressOf OnImageChanged
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As New SimpleButtonImageOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property ButtonStyle As BorderStyles = BorderStyles.Default
        Public Property AllowFocus As Boolean = True
        Public Property StyleController As Object
        Public Property ToolTip As String = ""
        Public Property PaintStyle As Integer

        Public Shadows Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property

        Public Property ImageLocation As ImageLocation
            Get
                Return ImageOptions.Location
            End Get
            Set(value As ImageLocation)
                ImageOptions.Location = value
                OnImageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If MyBase.Image IsNot Nothing Then OnImageChanged(Me, e)
        End Sub

        ''' <summary>
        ''' The image comes only from ImageOptions.Image. ImageIndex and ImageList are kept but
        ''' never drawn, unlike DevExpress, which shows the indexed image of the ImageList.
        ''' </summary>
        Private Sub OnImageChanged(sender As Object, e As EventArgs)
            MyBase.Image = ImageOptions.Image
            If MyBase.Image IsNot Nothing Then
                ' Only MiddleCenter is honoured here: every other ImageLocation puts the image to
                ' the left of the text. DevExpress instead places the image at the top, bottom or
                ' right as the location asks.
                MyBase.ImageAlign = If(String.IsNullOrEmpty(Text) OrElse ImageOptions.Location = ImageLocation.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft)
                MyBase.TextImageRelation = If(String.IsNullOrEmpty(Text), TextImageRelation.Overlay, TextImageRelation.ImageBeforeText)
            End If
        End Sub
    End Class

    ''' <summary>A Label with the library's appearance, auto-size mode and line.</summary>
    Partial Public Class LabelControl
        Inherits Label

        Private m_AutoSizeMode As LabelAutoSizeMode = LabelAutoSizeMode.Default

        Public Sub New()
            MyBase.AutoSize = True
            AddHandler Appearance.Changed, Sub() AppearanceHelper.Apply(Me, Appearance)
            AddHandler ImageOptions.Changed, Sub() MyBase.Image = ImageOptions.Image
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property LineVisible As Boolean
        Public Property LineLocation As LineLocation = LineLocation.Default
        Public Property LineOrientation As LabelLineOrientation = LabelLineOrientation.Default
        Public Property AllowHtmlString As Boolean
        Public Property ImageAlignToText As ImageAlignToText = ImageAlignToText.None
        Public Property StyleController As Object
        Public Property ToolTip As String = ""

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return m_AutoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                m_AutoSizeMode = value
                ' Vertical turns auto-size off here, so the label keeps its set size. In
                ' DevExpress, Vertical keeps the width, wraps the text and grows the height to
                ' fit.
                MyBase.AutoSize = (value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal)
            End Set
        End Property

        Public Shadows Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property
    End Class

    ''' <summary>A GroupBox whose Text is the caption.</summary>
    Partial Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Private m_ShowCaption As Boolean = True
        Private m_Caption As String

        Public Sub New()
            AddHandler Appearance.Changed, Sub() AppearanceHelper.Apply(Me, Appearance)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property CaptionImageOptions As New ImageOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property CaptionImageLocation As GroupElementLocation = GroupElementLocation.Default
        Public Property BorderStyle As BorderStyles = BorderStyles.Default

        Public Property ShowCaption As Boolean
            Get
                Return m_ShowCaption
            End Get
            Set(value As Boolean)
                If value = m_ShowCaption Then Exit Property
                m_ShowCaption = value
                If value Then
                    MyBase.Text = m_Caption
                Else
                    m_Caption = MyBase.Text
                    MyBase.Text = ""
                End If
            End Set
        End Property

        Public Property CaptionImage As Image
            Get
                Return CaptionImageOptions.Image
            End Get
            Set(value As Image)
                CaptionImageOptions.Image = value
            End Set
        End Property

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so property changes between them apply at
        ''' once. In DevExpress, changes made between the two calls are held back until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A Panel; NoBorder draws no border, the other styles a single line.</summary>
    Partial Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private m_BorderStyle As BorderStyles = BorderStyles.Default

        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            AddHandler Appearance.Changed, Sub() AppearanceHelper.Apply(Me, Appearance)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return m_BorderStyle
            End Get
            Set(value As BorderStyles)
                m_BorderStyle = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Base of the editors: the value edited (EditValue) and its changed events.</summary>
    Public Interface IEditValue
        Property EditValue As Object
    End Interface

    ''' <summary>A TextBox. EditValue and Text follow each other; EditValueChanged is raised on each change.</summary>
    Partial Public Class TextEdit
        Inherits TextBox
        Implements IEditValue

        Protected m_Properties As RepositoryItem
        Private m_EditValue As Object
        Private m_Updating As Boolean
        Private m_BorderStyle As BorderStyles = BorderStyles.Default
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler

        Public Sub New()
            m_Properties = CreateRepositoryItem()
            m_Properties.OwnerEdit = Me
            AddHandler m_Properties.PropertiesChanged, AddressOf OnPropertiesChanged
        End Sub

        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(m_Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property StyleController As Object
        Public Property ToolTip As String = ""

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return m_BorderStyle
            End Get
            Set(value As BorderStyles)
                m_BorderStyle = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.Fixed3D)
            End Set
        End Property

        Public Property EditValue As Object Implements IEditValue.EditValue
            Get
                Return m_EditValue
            End Get
            Set(value As Object)
                If Object.Equals(value, m_EditValue) AndAlso MyBase.Text = FormatEditValue(value) Then Exit Property
                Dim e As New ChangingEventArgs(m_EditValue, value)
                RaiseEvent EditValueChanging(Me, e)
                If e.Cancel Then Exit Property
                m_EditValue = value
                m_Updating = True
                Try
                    MyBase.Text = FormatEditValue(value)
                Finally
                    m_Updating = False
                End Try
                OnEditValueChanged()
            End Set
        End Property


        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property

        Protected Overridable Function FormatEditValue(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If m_Properties Is Nothing Then Return value.ToString
            Return m_Properties.DisplayFormat.GetDisplayText(value)
        End Function

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If m_Updating Then Exit Sub
            ' Typing raises only EditValueChanged, never EditValueChanging, so a handler cannot
            ' cancel a user's edit here. It also leaves EditValue as the raw text, whatever type
            ' was set before. DevExpress raises EditValueChanging for user edits too.
            m_EditValue = MyBase.Text
            OnEditValueChanged()
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            If m_Properties IsNot Nothing Then m_Properties.RaiseEditValueChanged(Me)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim p = TryCast(m_Properties, RepositoryItemTextEdit)
            If p IsNot Nothing AndAlso p.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric AndAlso Not Char.IsControl(e.KeyChar) _
               AndAlso Not Char.IsDigit(e.KeyChar) AndAlso "-.,".IndexOf(e.KeyChar) < 0 Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overridable Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            Dim p = TryCast(m_Properties, RepositoryItemTextEdit)
            MyBase.ReadOnly = m_Properties.ReadOnly OrElse (p IsNot Nothing AndAlso p.TextEditStyle <> TextEditStyles.Standard)
            If p IsNot Nothing Then
                MyBase.PasswordChar = p.PasswordChar
                If p.MaxLength > 0 Then MyBase.MaxLength = p.MaxLength
                MyBase.CharacterCasing = p.CharacterCasing
            End If
            If m_Properties.BorderStyle = BorderStyles.NoBorder Then MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
            AppearanceHelper.Apply(Me, m_Properties.Appearance)
            Select Case m_Properties.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = HorizontalAlignment.Center
                Case HorzAlignment.Far : TextAlign = HorizontalAlignment.Right
                Case HorzAlignment.Near : TextAlign = HorizontalAlignment.Left
            End Select
        End Sub
    End Class

    Partial Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            MyBase.Multiline = True
            MyBase.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(m_Properties, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ''' <summary>A TextEdit with buttons (Properties.Buttons) docked inside it. A click raises ButtonPressed then ButtonClick.</summary>
    Partial Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly m_ButtonControls As New List(Of Button)
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(m_Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            MyBase.OnPropertiesChanged(sender, e)
            LayoutButtons()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            LayoutButtons()
        End Sub

        ''' <summary>Shows one small Button per visible EditorButton, at the right (or left) edge of the box.</summary>
        Private Sub LayoutButtons()
            ' Removing a button can resize the box, which lays the buttons out again: that inner call waits.
            If m_EnDisposition Then Exit Sub
            m_EnDisposition = True
            Try
                LayoutButtonsCore()
            Finally
                m_EnDisposition = False
            End Try
        End Sub

        Private m_EnDisposition As Boolean

        Private Sub LayoutButtonsCore()
            For Each b In m_ButtonControls
                Controls.Remove(b)
                b.Dispose()
            Next
            m_ButtonControls.Clear()
            Dim h = Math.Max(ClientSize.Height, 16)
            Dim right = ClientSize.Width
            Dim left = 0
            For Each eb In Properties.Buttons
                If Not eb.Visible Then Continue For
                Dim btn As New Button With {.Text = eb.DisplayText, .Image = eb.Image, .Enabled = eb.Enabled, .Tag = eb,
                                            .FlatStyle = FlatStyle.Standard, .Cursor = Cursors.Default, .TabStop = False}
                Dim w = If(eb.Width > 0, eb.Width, If(eb.Kind = ButtonPredefines.Glyph AndAlso eb.Image Is Nothing AndAlso Not String.IsNullOrEmpty(eb.Caption),
                                                       TextRenderer.MeasureText(eb.Caption, Font).Width + 10, h + 2))
                btn.Font = New Font(Font.FontFamily, Math.Max(6.0F, Font.Size - 1.0F))
                If eb.IsLeft Then
                    btn.SetBounds(left, 0, w, h)
                    left += w
                Else
                    right -= w
                    btn.SetBounds(right, 0, w, h)
                End If
                btn.Anchor = If(eb.IsLeft, AnchorStyles.Top Or AnchorStyles.Left, AnchorStyles.Top Or AnchorStyles.Right)
                AddHandler btn.Click, AddressOf OnEditorButtonClick
                m_ButtonControls.Add(btn)
                Controls.Add(btn)
            Next
        End Sub

        Private Sub OnEditorButtonClick(sender As Object, e As EventArgs)
            PerformClick(DirectCast(DirectCast(sender, Button).Tag, EditorButton))
        End Sub

        ''' <summary>Clicks an editor button from code, as the user does.</summary>
        Public Sub PerformClick(button As EditorButton)
            If button Is Nothing OrElse Not button.Enabled Then Exit Sub
            Dim args As New ButtonPressedEventArgs(button)
            OnButtonPressed(args)
            OnClickButton(args)
        End Sub

        Protected Overridable Sub OnButtonPressed(e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(Me, e)
            Properties.RaiseButtonPressed(Me, e)
        End Sub

        Protected Overridable Sub OnClickButton(e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
        End Sub
    End Class

    ''' <summary>A TextEdit showing a link: clicking it raises OpenLink, then opens EditValue unless Handled.</summary>
    Partial Public Class HyperLinkEdit
        Inherits ButtonEdit

        Public Event OpenLink As OpenLinkEventHandler

        Public Sub New()
            MyBase.ReadOnly = True
            MyBase.Cursor = Cursors.Hand
            MyBase.ForeColor = Color.Blue
            MyBase.Font = New Font(MyBase.Font, FontStyle.Underline)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemHyperLinkEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return DirectCast(m_Properties, RepositoryItemHyperLinkEdit)
            End Get
        End Property

        Protected Overrides Function FormatEditValue(value As Object) As String
            If Not String.IsNullOrEmpty(Properties.Caption) Then Return Properties.Caption
            Return MyBase.FormatEditValue(value)
        End Function

        Protected Overrides Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            MyBase.OnPropertiesChanged(sender, e)
            MyBase.ReadOnly = True
            If Not String.IsNullOrEmpty(Properties.Caption) AndAlso MyBase.Text <> Properties.Caption Then
                Dim v = EditValue
                MyBase.Text = Properties.Caption
                EditValue = v
            End If
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            ' The caption shown is not the link: EditValue keeps the link.
            If m_Properties IsNot Nothing AndAlso Not String.IsNullOrEmpty(Properties.Caption) Then Exit Sub
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ShowBrowser()
        End Sub

        ''' <summary>Opens the link: OpenLink first, then the system's handler for EditValue unless Handled.</summary>
        Public Sub ShowBrowser()
            If Not Enabled Then Exit Sub
            Dim args As New OpenLinkEventArgs(EditValue)
            RaiseEvent OpenLink(Me, args)
            If args.Handled OrElse args.EditValue Is Nothing OrElse CStr(args.EditValue.ToString) = "" Then Exit Sub
            Try
                Process.Start(args.EditValue.ToString)
            Catch ex As Exception
                ' No browser on this machine: the link is not opened.
            End Try
        End Sub
    End Class

    ''' <summary>A ComboBox. EditValue is the item chosen (or the text typed); an item not in the list may be set.</summary>
    Partial Public Class ComboBoxEdit
        Inherits ComboBox
        Implements IEditValue

        Private ReadOnly m_Properties As New RepositoryItemComboBox
        Private m_EditValue As Object
        Private m_Updating As Boolean
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            m_Properties.OwnerEdit = Me
            AddHandler m_Properties.PropertiesChanged, AddressOf OnPropertiesChanged
            AddHandler m_Properties.Items.CollectionChanged, AddressOf OnItemsChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return m_Properties
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Private Sub OnItemsChanged(sender As Object, e As EventArgs)
            m_Updating = True
            Try
                Dim keep = m_EditValue
                MyBase.Items.Clear()
                For Each i In m_Properties.Items
                    MyBase.Items.Add(i)
                Next
                ShowValue(keep)
            Finally
                m_Updating = False
            End Try
        End Sub

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            Dim style = If(m_Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            If DropDownStyle <> style Then
                Dim keep = m_EditValue
                m_Updating = True
                Try
                    DropDownStyle = style
                    ShowValue(keep)
                Finally
                    m_Updating = False
                End Try
            End If
            m_ReadOnly = m_Properties.ReadOnly
            AppearanceHelper.Apply(Me, m_Properties.Appearance)
        End Sub

        Private m_ReadOnly As Boolean

        Protected Overrides Sub OnDropDown(e As EventArgs)
            MyBase.OnDropDown(e)
            If m_ReadOnly Then BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If m_ReadOnly Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If m_ReadOnly AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.Delete) Then e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If m_ReadOnly AndAlso TypeOf e Is HandledMouseEventArgs Then DirectCast(e, HandledMouseEventArgs).Handled = True : Exit Sub
            MyBase.OnMouseWheel(e)
        End Sub

        Private Function IndexOfValue(value As Object) As Integer
            If value Is Nothing Then Return -1
            For i = 0 To MyBase.Items.Count - 1
                If Object.Equals(MyBase.Items(i), value) Then Return i
            Next
            For i = 0 To MyBase.Items.Count - 1
                If MyBase.Items(i) IsNot Nothing AndAlso MyBase.Items(i).ToString = value.ToString Then Return i
            Next
            Return -1
        End Function

        Private Sub ShowValue(value As Object)
            Dim idx = IndexOfValue(value)
            m_EditValue = value
            If idx >= 0 Then
                MyBase.SelectedIndex = idx
                m_EditValue = MyBase.Items(idx)
            Else
                MyBase.SelectedIndex = -1
                If DropDownStyle <> ComboBoxStyle.DropDownList Then MyBase.Text = If(value Is Nothing, "", value.ToString)
            End If
        End Sub

        Public Property EditValue As Object Implements IEditValue.EditValue
            Get
                Return m_EditValue
            End Get
            Set(value As Object)
                If Object.Equals(value, m_EditValue) Then Exit Property
                Dim e As New ChangingEventArgs(m_EditValue, value)
                RaiseEvent EditValueChanging(Me, e)
                If e.Cancel Then Exit Property
                m_Updating = True
                Try
                    ShowValue(value)
                    m_EditValue = value
                Finally
                    m_Updating = False
                End Try
                OnEditValueChanged()
            End Set
        End Property

        ''' <summary>The item chosen, or the value set that is not in the list.</summary>
        Public Shadows Property SelectedItem As Object
            Get
                If MyBase.SelectedIndex >= 0 Then Return MyBase.SelectedItem
                Return m_EditValue
            End Get
            Set(value As Object)
                EditValue = value
            End Set
        End Property

        Public Shadows Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < MyBase.Items.Count, MyBase.Items(value), Nothing)
                If value < 0 Then MyBase.SelectedIndex = -1
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If m_Updating OrElse MyBase.SelectedIndex < 0 Then Exit Sub
            ' A choice made by the user skips EditValueChanging and cannot be cancelled. Only the
            ' EditValue setter raises it, while DevExpress raises it for user changes as well.
            m_EditValue = MyBase.SelectedItem
            OnEditValueChanged()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If m_Updating OrElse DropDownStyle = ComboBoxStyle.DropDownList OrElse MyBase.SelectedIndex >= 0 Then Exit Sub
            m_EditValue = MyBase.Text
            OnEditValueChanged()
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            m_Properties.RaiseEditValueChanged(Me)
        End Sub
    End Class

    ''' <summary>A CheckBox. EditValue is the value of Properties.ValueChecked / ValueUnchecked; Properties.Caption is the text.</summary>
    Partial Public Class CheckEdit
        Inherits CheckBox
        Implements IEditValue

        Private ReadOnly m_Properties As New RepositoryItemCheckEdit
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            m_Properties.OwnerEdit = Me
            MyBase.Text = m_Properties.Caption
            AddHandler m_Properties.PropertiesChanged, AddressOf OnPropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            If MyBase.Text <> m_Properties.Caption Then MyBase.Text = m_Properties.Caption
            MyBase.AutoCheck = Not m_Properties.ReadOnly
            AppearanceHelper.Apply(Me, m_Properties.Appearance)
        End Sub

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                m_Properties.Caption = value
            End Set
        End Property

        Public Property EditValue As Object Implements IEditValue.EditValue
            Get
                Select Case CheckState
                    Case CheckState.Checked : Return m_Properties.ValueChecked
                    Case CheckState.Indeterminate : Return m_Properties.ValueGrayed
                    Case Else : Return m_Properties.ValueUnchecked
                End Select
            End Get
            Set(value As Object)
                ' ValueGrayed is never matched here, so no value puts the box into
                ' CheckState.Indeterminate. In DevExpress, a value equal to ValueGrayed gives the
                ' grayed state.
                If Object.Equals(value, m_Properties.ValueChecked) OrElse (TypeOf value Is Boolean AndAlso CBool(value) AndAlso TypeOf m_Properties.ValueChecked Is Boolean) Then
                    CheckState = CheckState.Checked
                Else
                    CheckState = CheckState.Unchecked
                End If
            End Set
        End Property

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            m_Properties.RaiseEditValueChanged(Me)
        End Sub
    End Class

    ''' <summary>A ProgressBar; Position is its value, Properties hold minimum, maximum and step.</summary>
    Partial Public Class ProgressBarControl
        Inherits ProgressBar
        Implements ISupportInitialize, IEditValue

        Private ReadOnly m_Properties As New RepositoryItemProgressBar
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            m_Properties.OwnerEdit = Me
            AddHandler m_Properties.PropertiesChanged, AddressOf OnPropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return m_Properties
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            If m_Properties.Maximum >= m_Properties.Minimum Then
                MyBase.Minimum = Math.Min(m_Properties.Minimum, MyBase.Maximum)
                MyBase.Maximum = m_Properties.Maximum
                MyBase.Minimum = m_Properties.Minimum
            End If
            MyBase.Step = m_Properties.Step
        End Sub

        Public Property Position As Integer
            Get
                Return MyBase.Value
            End Get
            Set(value As Integer)
                value = Math.Max(MyBase.Minimum, Math.Min(MyBase.Maximum, value))
                If value = MyBase.Value Then Exit Property
                MyBase.Value = value
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property EditValue As Object Implements IEditValue.EditValue
            Get
                Return Position
            End Get
            Set(value As Object)
                Position = If(value Is Nothing OrElse TypeOf value Is DBNull, 0, CInt(value))
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A PictureBox; EditValue is the image (or its bytes), Properties.SizeMode sets the layout.</summary>
    Partial Public Class PictureEdit
        Inherits PictureBox
        Implements ISupportInitialize, IEditValue

        Private ReadOnly m_Properties As New RepositoryItemPictureEdit
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            m_Properties.OwnerEdit = Me
            AddHandler m_Properties.PropertiesChanged, AddressOf OnPropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            Select Case m_Properties.SizeMode
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : SizeMode = PictureBoxSizeMode.Zoom
                Case Else : SizeMode = PictureBoxSizeMode.CenterImage
            End Select
            If m_Properties.BorderStyle = BorderStyles.NoBorder Then MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
            If m_Properties.Appearance.BackColor <> Color.Empty Then MyBase.BackColor = m_Properties.Appearance.BackColor
        End Sub

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                MyBase.Image = value
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' EditValue always reads back as the Image, even after a byte array was set. DevExpress
        ''' keeps the byte array as EditValue and only shows it as an image.
        ''' </summary>
        Public Property EditValue As Object Implements IEditValue.EditValue
            Get
                Return MyBase.Image
            End Get
            Set(value As Object)
                If TypeOf value Is Byte() Then
                    Using ms As New IO.MemoryStream(DirectCast(value, Byte()))
                        Image = New Bitmap(Drawing.Image.FromStream(ms))
                    End Using
                Else
                    Image = TryCast(value, Image)
                End If
            End Set
        End Property

        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A CheckedListBox holding CheckedListBoxItem objects. ItemCheck is raised after a tick made by the
    ''' user, with the item's CheckState already changed; a change of an item's CheckState made from code raises it
    ''' once the code's current message is handled, so that code setting several items in turn sees all of them set.</summary>
    Partial Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize

        Private ReadOnly m_Items As CheckedListBoxItemCollection
        Private m_Silent As Boolean
        Public Shadows Event ItemCheck As ItemCheckEventHandler

        Public Sub New()
            m_Items = New CheckedListBoxItemCollection(Me)
            MyBase.CheckOnClick = False
        End Sub

        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection
            Get
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property CheckStyle As CheckStyles = CheckStyles.Standard
        Private m_BorderStyle As BorderStyles = BorderStyles.Default

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return m_BorderStyle
            End Get
            Set(value As BorderStyles)
                m_BorderStyle = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Friend Sub ItemsReset()
            m_Silent = True
            Try
                MyBase.Items.Clear()
                For Each it In m_Items
                    MyBase.Items.Add(it, it.CheckState)
                Next
            Finally
                m_Silent = False
            End Try
        End Sub

        Friend Sub RefreshItem(item As CheckedListBoxItem)
            Dim i = m_Items.IndexOf(item)
            If i >= 0 AndAlso i < MyBase.Items.Count Then
                m_Silent = True
                Try
                    MyBase.Items(i) = item
                    MyBase.SetItemCheckState(i, item.CheckState)
                Finally
                    m_Silent = False
                End Try
            End If
        End Sub

        Friend Sub ShowItemState(item As CheckedListBoxItem)
            Dim i = m_Items.IndexOf(item)
            If i >= 0 AndAlso i < MyBase.Items.Count Then
                m_Silent = True
                Try
                    MyBase.SetItemCheckState(i, item.CheckState)
                Finally
                    m_Silent = False
                End Try
                Dim e As New DevExpress.XtraEditors.Controls.ItemCheckEventArgs(i, item.CheckState)
                If IsHandleCreated Then BeginInvoke(Sub() RaiseEvent ItemCheck(Me, e)) Else RaiseEvent ItemCheck(Me, e)
            End If
        End Sub

        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If m_Silent OrElse ice.Index < 0 OrElse ice.Index >= m_Items.Count Then Exit Sub
            Dim item = m_Items(ice.Index)
            If Not item.Enabled Then
                ice.NewValue = ice.CurrentValue
                Exit Sub
            End If
            item.SetStateSilently(ice.NewValue)
            RaiseEvent ItemCheck(Me, New DevExpress.XtraEditors.Controls.ItemCheckEventArgs(ice.Index, ice.NewValue))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class CheckedListBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of CheckedListBoxItem)

        Private ReadOnly m_Owner As CheckedListBoxControl

        Friend Sub New(owner As CheckedListBoxControl)
            m_Owner = owner
        End Sub

        Public Sub AddRange(items As CheckedListBoxItem())
            For Each it In items
                it.Owner = m_Owner
                Me.Items.Add(it)
            Next
            m_Owner.ItemsReset()
        End Sub

        Public Overloads Function Add(value As Object) As Integer
            Dim it = If(TryCast(value, CheckedListBoxItem), New CheckedListBoxItem(value))
            MyBase.Add(it)
            Return Count - 1
        End Function

        Public Overloads Function Add(value As Object, isChecked As Boolean) As Integer
            MyBase.Add(New CheckedListBoxItem(value, isChecked))
            Return Count - 1
        End Function

        Public Overloads Function Add(value As Object, description As String) As Integer
            MyBase.Add(New CheckedListBoxItem(value, description))
            Return Count - 1
        End Function

        Public Overloads Function Add(value As Object, description As String, state As CheckState, enabled As Boolean) As Integer
            MyBase.Add(New CheckedListBoxItem(value, description, state, enabled))
            Return Count - 1
        End Function

        ''' <summary>
        ''' BeginUpdate does nothing here, so each Add, Insert or Remove before EndUpdate still
        ''' rebuilds the whole list. In DevExpress, BeginUpdate holds back those refreshes until
        ''' EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            m_Owner.ItemsReset()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As CheckedListBoxItem)
            item.Owner = m_Owner
            MyBase.InsertItem(index, item)
            m_Owner.ItemsReset()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            m_Owner.ItemsReset()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each it In Me
                it.Owner = Nothing
            Next
            MyBase.ClearItems()
            m_Owner.ItemsReset()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As CheckedListBoxItem)
            item.Owner = m_Owner
            MyBase.SetItem(index, item)
            m_Owner.ItemsReset()
        End Sub
    End Class

    ''' <summary>An item of an ImageListBoxControl: a value and the index of its image.</summary>
    Partial Public Class ImageListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Sub New(value As Object, imageIndex As Integer)
            Me.Value = value
            Me.ImageIndex = imageIndex
        End Sub
        Public Sub New(value As Object, description As String, imageIndex As Integer)
            Me.Value = value
            Me.Description = description
            Me.ImageIndex = imageIndex
        End Sub
        Public Property Value As Object
        Public Property Description As String
        Public Property ImageIndex As Integer = -1
        Public Property Tag As Object
        Public Overrides Function ToString() As String
            If Not String.IsNullOrEmpty(Description) Then Return Description
            Return If(Value Is Nothing, "", Value.ToString)
        End Function
    End Class

    Partial Public Class ImageListBoxItemCollection
        Implements IEnumerable

        Private ReadOnly m_List As ListBox.ObjectCollection

        Friend Sub New(list As ListBox.ObjectCollection)
            m_List = list
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As ImageListBoxItem
            Get
                Return DirectCast(m_List(index), ImageListBoxItem)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Public Function Add(value As Object) As Integer
            Return m_List.Add(If(TryCast(value, ImageListBoxItem), New ImageListBoxItem(value)))
        End Function

        Public Function Add(value As Object, imageIndex As Integer) As Integer
            Return m_List.Add(New ImageListBoxItem(value, imageIndex))
        End Function

        Public Sub AddRange(items As ImageListBoxItem())
            For Each it In items
                m_List.Add(it)
            Next
        End Sub

        Public Sub Clear()
            m_List.Clear()
        End Sub

        Public Sub RemoveAt(index As Integer)
            m_List.RemoveAt(index)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_List.GetEnumerator
        End Function
    End Class

    ''' <summary>A ListBox whose items may carry an image (drawn from ImageList).</summary>
    Partial Public Class ImageListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Private ReadOnly m_Items As ImageListBoxItemCollection

        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
            ItemHeight = 20
            m_Items = New ImageListBoxItemCollection(MyBase.Items)
            AddHandler Appearance.Changed, Sub()
                                               AppearanceHelper.Apply(Me, Appearance)
                                               ItemHeight = Math.Max(20, Font.Height + 4)
                                           End Sub
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property ImageList As Object

        ''' <summary>The items, each an ImageListBoxItem (a value and the index of its image).</summary>
        Public Shadows ReadOnly Property Items As ImageListBoxItemCollection
            Get
                Return m_Items
            End Get
        End Property
        Private m_BorderStyle As BorderStyles = BorderStyles.Default

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return m_BorderStyle
            End Get
            Set(value As BorderStyles)
                m_BorderStyle = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Private Function ImageAt(index As Integer) As Image
            If index < 0 Then Return Nothing
            Dim col = TryCast(ImageList, DevExpress.Utils.ImageCollection)
            If col IsNot Nothing AndAlso index < col.Images.Count Then Return col.Images(index)
            Dim il = TryCast(ImageList, System.Windows.Forms.ImageList)
            If il IsNot Nothing AndAlso index < il.Images.Count Then Return il.Images(index)
            Return Nothing
        End Function

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < MyBase.Items.Count Then
                Dim it = MyBase.Items(e.Index)
                Dim x = e.Bounds.X + 2
                Dim img = ImageAt(If(TypeOf it Is ImageListBoxItem, DirectCast(it, ImageListBoxItem).ImageIndex, -1))
                If img IsNot Nothing Then
                    e.Graphics.DrawImage(img, x, e.Bounds.Y + (e.Bounds.Height - img.Height) \ 2, img.Width, img.Height)
                    x += img.Width + 4
                End If
                TextRenderer.DrawText(e.Graphics, GetItemText(it), e.Font, New Point(x, e.Bounds.Y + 2), e.ForeColor)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A SplitContainer: Horizontal puts the panels side by side; SplitterPosition is the splitter's distance.</summary>
    Partial Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize

        Private m_Horizontal As Boolean = True
        Private m_FixedPanel As SplitFixedPanel = SplitFixedPanel.Panel1
        Private m_PanelVisibility As SplitPanelVisibility = SplitPanelVisibility.Both

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property ShowCaption As Boolean

        Public Property Horizontal As Boolean
            Get
                Return m_Horizontal
            End Get
            Set(value As Boolean)
                m_Horizontal = value
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return m_FixedPanel
            End Get
            Set(value As SplitFixedPanel)
                m_FixedPanel = value
                MyBase.FixedPanel = CType(CInt(value), System.Windows.Forms.FixedPanel)
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                Try
                    SplitterDistance = value
                Catch ex As Exception
                    ' A position outside the current size: kept as it is until the control is laid out.
                End Try
            End Set
        End Property

        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return m_PanelVisibility
            End Get
            Set(value As SplitPanelVisibility)
                m_PanelVisibility = value
                Panel1Collapsed = (value = SplitPanelVisibility.Panel2)
                Panel2Collapsed = (value = SplitPanelVisibility.Panel1)
            End Set
        End Property

        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
