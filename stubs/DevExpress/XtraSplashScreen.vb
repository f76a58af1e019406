' Stand-in for DevExpress.XtraSplashScreen and DevExpress.XtraWaitForm (DevExpress WinForms, not served):
' SplashScreenManager shows the part's own WaitForm (a form derived from WaitForm) without blocking, on the caller's thread.
Namespace DevExpress.XtraSplashScreen

    ''' <summary>
    ''' Shows a borderless, topmost form that is centred over a visible parent by default, and
    ''' passes the caption, description and commands to it only when the form derives from WaitForm.
    ''' </summary>
    Public Enum SplashFormStartPosition
        [Default] = 0
        CenterScreen = 1
        Manual = 2
    End Enum

    ''' <summary>Base of a wait form: SetCaption/SetDescription change its texts, ProcessCommand takes the commands sent to it.</summary>
    Partial Public Class WaitForm
        Inherits DevExpress.XtraEditors.XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            TopMost = True
        End Sub

        Public Property Caption As String = ""
        Public Property Description As String = ""

        Public Overridable Sub SetCaption(caption As String)
            Me.Caption = caption
        End Sub

        Public Overridable Sub SetDescription(description As String)
            Me.Description = description
        End Sub

        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    ''' <summary>Shows and closes a form of the given type (usually a WaitForm) over its parent form.</summary>
    Partial Public Class SplashScreenManager
        Inherits Component

        Private ReadOnly m_ParentForm As Form
        Private ReadOnly m_FormType As Type
        Private m_Form As Form

        Public Sub New()
        End Sub

        ''' <summary>
        ''' useFadeIn and useFadeOut are ignored here; DevExpress fades the form in and out when
        ''' they are True.
        ''' </summary>
        Public Sub New(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            m_ParentForm = parentForm
            m_FormType = splashFormType
        End Sub

        ''' <summary>
        ''' throwExceptionIfAlreadyOpened is ignored here: a second ShowWaitForm is always skipped
        ''' silently, while DevExpress can throw while a form is open.
        ''' </summary>
        Public Sub New(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean)
            Me.New(parentForm, splashFormType, useFadeIn, useFadeOut)
        End Sub

        Public Property ClosingDelay As Integer
        Public Property SplashFormStartPosition As SplashFormStartPosition = SplashFormStartPosition.Default
        Public Property SplashFormLocation As Point

        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return m_Form IsNot Nothing AndAlso Not m_Form.IsDisposed AndAlso m_Form.Visible
            End Get
        End Property

        ''' <summary>Shows the wait form (nothing happens if it is already shown).</summary>
        Public Sub ShowWaitForm()
            If IsSplashFormVisible Then Exit Sub
            ' DevExpress runs the form on a thread of its own. Here, while the caller is busy, the
            ' form repaints only through this Refresh and the SetWaitForm calls.
            Dim f = If(m_FormType Is Nothing, New WaitForm, DirectCast(Activator.CreateInstance(m_FormType), Form))
            Select Case SplashFormStartPosition
                Case SplashFormStartPosition.Manual
                    f.StartPosition = FormStartPosition.Manual
                    f.Location = SplashFormLocation
                Case SplashFormStartPosition.CenterScreen
                    f.StartPosition = FormStartPosition.CenterScreen
                Case Else
                    If m_ParentForm IsNot Nothing AndAlso m_ParentForm.Visible Then
                        f.StartPosition = FormStartPosition.Manual
                        f.Location = New Point(m_ParentForm.Left + (m_ParentForm.Width - f.Width) \ 2, m_ParentForm.Top + (m_ParentForm.Height - f.Height) \ 2)
                    Else
                        f.StartPosition = FormStartPosition.CenterScreen
                    End If
            End Select
            m_Form = f
            f.Show()
            f.Refresh()
        End Sub

        ''' <summary>Closes the wait form (nothing happens if none is shown).</summary>
        Public Sub CloseWaitForm()
            If m_Form Is Nothing Then Exit Sub
            Dim f = m_Form
            m_Form = Nothing
            ' On the form's own thread, whichever thread closes it (a folder load closes it from its thread).
            If Not f.IsDisposed Then f.BeginInvoke(New MethodInvoker(AddressOf f.Dispose))
        End Sub

        Public Sub SetWaitFormCaption(caption As String)
            Dim w = TryCast(m_Form, WaitForm)
            If w Is Nothing Then Exit Sub
            w.SetCaption(caption)
            w.Refresh()
        End Sub

        Public Sub SetWaitFormDescription(description As String)
            Dim w = TryCast(m_Form, WaitForm)
            If w Is Nothing Then Exit Sub
            w.SetDescription(description)
            w.Refresh()
        End Sub

        Public Sub SendCommand(cmd As [Enum], arg As Object)
            Dim w = TryCast(m_Form, WaitForm)
            If w IsNot Nothing Then w.ProcessCommand(cmd, arg)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraWaitForm
    ''' <summary>The animated panel of a wait form: a caption above a description.</summary>
    Partial Public Class ProgressPanel
        Inherits UserControl

        Private ReadOnly m_Caption As New Label With {.AutoSize = False, .Dock = DockStyle.Top, .Height = 22, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold), .Text = "Please Wait"}
        Private ReadOnly m_Description As New Label With {.AutoSize = False, .Dock = DockStyle.Fill, .Text = "Loading ..."}

        Public Sub New()
            Controls.Add(m_Description)
            Controls.Add(m_Caption)
            Padding = New Padding(40, 8, 8, 8)
        End Sub

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDescription As New DevExpress.Utils.AppearanceObject
        Public Property ShowCaption As Boolean = True
        Public Property AutoHeight As Boolean

        Public Property Caption As String
            Get
                Return m_Caption.Text
            End Get
            Set(value As String)
                m_Caption.Text = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return m_Description.Text
            End Get
            Set(value As String)
                m_Description.Text = value
            End Set
        End Property
    End Class
End Namespace
