Namespace Global.Type_Module

   ''' <summary>
   ''' One module of a NET key: a box to tick it and its number of users. ModuleChoisi gives the
   ''' module's place in the key's 64 data bytes (2 header bytes, then 3 bytes a module, in the order
   ''' of the module bits) and the same number of users as NombreUser.
   ''' </summary>
   Public Class TypeModule
      Inherits UserControl

      Public Structure InfosModule
         Dim int_PlaceTableau As Integer
         Dim int_NbUser As Integer
      End Structure

      Public Event CheckedChanged As EventHandler

      Private WithEvents chk_Module As New CheckBox With {.Dock = DockStyle.Fill}
      Private WithEvents num_NbUser As New NumericUpDown With {.Dock = DockStyle.Right, .Width = 60, .Maximum = 254}
      Private m_TypeApplication As ECIApp.Declarations.TypeModule

      Public Sub New()
         Controls.Add(chk_Module)
         Controls.Add(num_NbUser)
      End Sub

      Public Property Checked As Boolean
         Get
            Return chk_Module.Checked
         End Get
         Set(value As Boolean)
            chk_Module.Checked = value
         End Set
      End Property

      ''' <summary>
      ''' Setting a number of users, here or in the box, ticks the module when it is above 0 and
      ''' clears it otherwise.
      ''' </summary>
      Public Property NombreUser As Integer
         Get
            Return CInt(num_NbUser.Value)
         End Get
         Set(value As Integer)
            num_NbUser.Value = value
            chk_Module.Checked = value > 0
         End Set
      End Property

      Public Property TypeApplication As ECIApp.Declarations.TypeModule
         Get
            Return m_TypeApplication
         End Get
         Set(value As ECIApp.Declarations.TypeModule)
            m_TypeApplication = value
            chk_Module.Text = value.ToString().Substring(1)
         End Set
      End Property

      Public ReadOnly Property ModuleChoisi As InfosModule
         Get
            Return New InfosModule With {
               .int_PlaceTableau = 2 + 3 * CInt(Math.Log(CInt(m_TypeApplication), 2)),
               .int_NbUser = NombreUser}
         End Get
      End Property

      Private Sub num_NbUser_ValueChanged(sender As Object, e As EventArgs) Handles num_NbUser.ValueChanged
         chk_Module.Checked = num_NbUser.Value > 0
      End Sub

      ''' <summary>
      ''' A number typed in the box counts once the box is left, Enter or not.
      ''' </summary>
      Private Sub num_NbUser_Leave(sender As Object, e As EventArgs) Handles num_NbUser.Leave
         Dim nombre As Decimal
         If Decimal.TryParse(num_NbUser.Text, nombre) Then
            num_NbUser.Value = Math.Max(num_NbUser.Minimum, Math.Min(num_NbUser.Maximum, nombre))
         End If
      End Sub

      Private Sub chk_Module_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Module.CheckedChanged
         RaiseEvent CheckedChanged(Me, e)
      End Sub

   End Class

End Namespace
