''' <summary>
''' The wait form of the folder tree: a caption, a description and a progress bar that the tree
''' shows, moves and sets through SendCommand.
''' </summary>
Public Class frm_Wait
    Inherits DevExpress.XtraSplashScreen.WaitForm

    ''' <summary>
    ''' Command codes that ProcessCommand casts its cmd argument to; the number passed as arg is the
    ''' bar's target value for SetValue or the step for AugmenterBar.
    ''' </summary>
    Public Enum WaitFormCommand As Integer
        SetValue = 0
        AfficherBar = 1
        AugmenterBar = 2
    End Enum

    Private ReadOnly lbl_Titre As New Label With {.Dock = DockStyle.Top, .Height = 24, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold), .Text = "Veuillez patienter..."}
    Private ReadOnly lbl_Description As New Label With {.Dock = DockStyle.Top, .Height = 20, .Text = "Chargement"}
    ''' <summary>
    ''' Stays hidden until an AfficherBar command arrives.
    ''' </summary>
    Private ReadOnly pb_Avancement As New ProgressBar With {.Dock = DockStyle.Bottom, .Height = 16, .Visible = False}

    Public Sub New()
        Me.ClientSize = New Size(300, 70)
        Me.Padding = New Padding(8)
        ' Docking lays out the last-added control first, so the title, added last, sits above the
        ' description at the top.
        Me.Controls.Add(pb_Avancement)
        Me.Controls.Add(lbl_Description)
        Me.Controls.Add(lbl_Titre)
    End Sub

    Public Overrides Sub SetCaption(caption As String)
        MyBase.SetCaption(caption)
        lbl_Titre.Text = caption
    End Sub

    Public Overrides Sub SetDescription(description As String)
        MyBase.SetDescription(description)
        lbl_Description.Text = description
    End Sub

    Public Overrides Sub ProcessCommand(cmd As [Enum], arg As Object)
        MyBase.ProcessCommand(cmd, arg)
        Select Case CType(cmd, WaitFormCommand)
            Case WaitFormCommand.AfficherBar
                ' Each showing starts the bar empty.
                pb_Avancement.Value = 0
                pb_Avancement.Visible = True
            Case WaitFormCommand.SetValue
                ' Clamped because an out-of-range Value throws: with the default 0–100 range, 150
                ' gives 100 and -5 gives 0.
                pb_Avancement.Value = Math.Max(pb_Avancement.Minimum, Math.Min(pb_Avancement.Maximum, CInt(arg)))
            Case WaitFormCommand.AugmenterBar
                ' Only the top is capped: at 95, a step of 10 gives 100.
                pb_Avancement.Value = Math.Min(pb_Avancement.Maximum, pb_Avancement.Value + CInt(arg))
        End Select
    End Sub
End Class
