' Stand-in for DevExpress.XtraTab (DevExpress WinForms, not served): XtraTabControl is a TabControl, XtraTabPage a TabPage.
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    ''' <summary>Appearances of the parts of a tab control or page (kept; PageClient's back colour is applied to the page).</summary>
    Partial Public Class PageAppearance
        ''' <summary>
        ''' Maps the DevExpress tab API onto the WinForms TabControl and TabPage. Headers are hidden
        ''' by shrinking them to one pixel in flat-button mode, and index changes are raised again
        ''' as SelectedPageChanged.
        ''' </summary>
        Public ReadOnly Property PageClient As New AppearanceObject
        Public ReadOnly Property Header As New AppearanceObject
    End Class

    Partial Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(page As XtraTabPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    ''' <summary>A TabControl. ShowTabHeader = False hides the tab headers; SelectedTabPage is the page shown.</summary>
    Partial Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private m_ShowTabHeader As DefaultBoolean = DefaultBoolean.Default
        Public Event SelectedPageChanged As TabPageChangedEventHandler

        ''' <summary>
        ''' Appearance, LookAndFeel and BorderStyle are only stored here and never drawn; DevExpress
        ''' paints with them.
        ''' </summary>
        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearancePage As New PageAppearance
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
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

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(SelectedTabPage))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A TabPage.</summary>
    Partial Public Class XtraTabPage
        Inherits TabPage

        Public Sub New()
            AddHandler Appearance.PageClient.Changed, AddressOf OnPageClientChanged
        End Sub

        Public ReadOnly Property Appearance As New PageAppearance
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.ImageOptions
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
    End Class
End Namespace
