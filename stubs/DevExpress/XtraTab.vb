' Stand-in for DevExpress.XtraTab (DevExpress WinForms, not served): XtraTabControl is a TabControl, XtraTabPage a TabPage.
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    ''' <summary>Appearances of the parts of a tab control or page (kept; PageClient's back colour is applied to the page).</summary>
    Partial Public Class PageAppearance
        Public ReadOnly Property PageClient As New AppearanceObject
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property HeaderDisabled As New AppearanceObject
        Public ReadOnly Property HeaderHotTracked As New AppearanceObject
    End Class

    Public Enum TabHeaderLocation
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum

    Partial Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    ''' <summary>A TabControl. ShowTabHeader = False hides the tab headers; SelectedTabPage is the page shown.</summary>
    Partial Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private m_ShowTabHeader As DefaultBoolean = DefaultBoolean.Default
        Private m_Previous As XtraTabPage
        Public Event SelectedPageChanged As TabPageChangedEventHandler

        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearancePage As New PageAppearance
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property HeaderLocation As TabHeaderLocation = TabHeaderLocation.Top
        Public Property PaintStyleName As String = ""
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles = DevExpress.XtraEditors.Controls.BorderStyles.Default

        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return m_ShowTabHeader
            End Get
            Set(value As DefaultBoolean)
                m_ShowTabHeader = value
                If value = DefaultBoolean.False Then
                    SizeMode = TabSizeMode.Fixed
                    ItemSize = New Size(0, 1)
                    MyBase.Appearance = TabAppearance.FlatButtons
                Else
                    SizeMode = TabSizeMode.Normal
                    MyBase.Appearance = TabAppearance.Normal
                End If
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim current = SelectedTabPage
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(m_Previous, current))
            m_Previous = current
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Previous = SelectedTabPage
        End Sub
    End Class

    ''' <summary>A TabPage. PageVisible = False takes the page out of its tab control until it is shown again.</summary>
    Partial Public Class XtraTabPage
        Inherits TabPage

        Private m_PageVisible As Boolean = True
        Private m_HiddenFrom As TabControl
        Private m_HiddenIndex As Integer

        Public Sub New()
            AddHandler Appearance.PageClient.Changed, AddressOf OnPageClientChanged
        End Sub

        Public ReadOnly Property Appearance As New PageAppearance
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.ImageOptions
        Public Property PageEnabled As Boolean = True
        Public Property Tooltip As String
        Public Property ShowCloseButton As DefaultBoolean = DefaultBoolean.Default

        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property

        Private Sub OnPageClientChanged(sender As Object, e As EventArgs)
            If Appearance.PageClient.BackColor <> Color.Empty Then
                Try
                    BackColor = Appearance.PageClient.BackColor
                Catch ex As ArgumentException
                End Try
            End If
        End Sub

        Public Property PageVisible As Boolean
            Get
                Return m_PageVisible
            End Get
            Set(value As Boolean)
                If value = m_PageVisible Then Exit Property
                m_PageVisible = value
                If Not value Then
                    m_HiddenFrom = TryCast(Parent, TabControl)
                    If m_HiddenFrom IsNot Nothing Then
                        m_HiddenIndex = m_HiddenFrom.TabPages.IndexOf(Me)
                        m_HiddenFrom.TabPages.Remove(Me)
                    End If
                ElseIf m_HiddenFrom IsNot Nothing Then
                    m_HiddenFrom.TabPages.Insert(Math.Min(m_HiddenIndex, m_HiddenFrom.TabPages.Count), Me)
                    m_HiddenFrom = Nothing
                End If
            End Set
        End Property
    End Class
End Namespace
