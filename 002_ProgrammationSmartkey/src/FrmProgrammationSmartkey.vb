''' <summary>
''' Start of the program: a window showing the Smartkey control, which reads the key on load.
''' </summary>
Public Class FrmProgrammationSmartkey
   Inherits Form

   Private ReadOnly m_Smartkey As New Smartkey With {.Dock = DockStyle.Fill}

   Public Sub New()
      Text = "Programmation Smartkey"
      ClientSize = New Size(510, 570)
      Controls.Add(m_Smartkey)
   End Sub

   Protected Overrides Sub OnLoad(e As EventArgs)
      MyBase.OnLoad(e)
      m_Smartkey.Charger()
   End Sub

End Class
