''' <summary>
''' Main window that registers the bonus skins, hides its tab headers, and uses the bubble bar as
''' its only page switch, mapping the clicked button's name to the contacts or calendar page.
''' </summary>
Public Class FrmPrincipal
    Public SkinenCours As String = ""
    Public Sub New()
        InitializeComponent()
        DevExpress.UserSkins.BonusSkins.Register()
        If SkinenCours <> "" Then
            DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(SkinenCours)
        End If
        ' With headers hidden, the user cannot click tabs, so page changes come from code such as
        ' the bubble bar handler.
        XtraTabControlMain.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        lblInfosActionContacts.Visible = False
        ProgressBarControl_GmailContacts.Visible = False
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub BubbleBarGmail_ButtonClick(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ClickEventArgs) Handles BubbleBarGmail.ButtonClick
        ' Casting throws InvalidCastException if the sender is not a BubbleButton.
        Dim BTN As DevComponents.DotNetBar.BubbleButton = CType(sender, DevComponents.DotNetBar.BubbleButton)
        Dim t As String = BTN.Name
        ' Buttons whose name matches neither case leave the selected page unchanged.
        Select Case t
            Case BubbleButton_Contacts.Name
                XtraTabControlMain.SelectedTabPage = XtraTabPageContact
            Case BubbleButton_Calendrier.Name
                XtraTabControlMain.SelectedTabPage = XtraTabPageCalendrier
        End Select

    End Sub
End Class
