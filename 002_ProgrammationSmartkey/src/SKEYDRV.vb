''' <summary>
''' Driver of the local (PR) key, and detection of either model, through skeylink.dll: the same
''' entry point and structure as SKEYLINK, one access a call. The key checks its label to be read
''' and its label and password to be written or initialised again.
''' </summary>
Public Class SKEYDRV

   ''' <summary>
   ''' What ChercherTypeCle found: the model, its name, the serial number, and the label the key was
   ''' initialised with.
   ''' </summary>
   Public Structure ValeurCle
      Dim MonTypeCle As SK_MODELS
      Dim str_TypeCle As String
      Dim str_NumSerie As String
      Dim bln_Init As Boolean
      Dim str_LabelInit As String
   End Structure

   ' The labels a PR key is initialised with (the choices of the label box); a NET key has the fixed
   ' label and password that SKEYLINK opens it with.
   Private Shared ReadOnly LABELS_PR As String() = {"ECIBAT1", "ECIBAT2"}
   Private Const LABEL_NET As String = "<LABEL>"
   Private Const PASSWORD_NET As String = "<PASSWORD>"

   Private key As SKEYLINK.KEY_NET
   Private m_TypeCle As SK_MODELS = SK_MODELS.SKEY_NONE
   Private m_Label As String = ""

   Friend ReadOnly Property Nb_User_Max As Integer
      Get
         Return m_Nb_User_Max
      End Get
   End Property
   Private m_Nb_User_Max As Integer

   Public Sub New()
      key.label = New Byte(15) {}
      key.password = New Byte(15) {}
      key.data = New Byte(63) {}
      key.ext_data = New Byte(351) {}
   End Sub

   ''' <summary>
   ''' Model, serial number, then the label: the key is initialised when it answers to one of its
   ''' model's labels.
   ''' </summary>
   Public Function ChercherTypeCle() As ValeurCle
      Dim MaCle As ValeurCle = Nothing
      MaCle.str_TypeCle = ""
      MaCle.str_NumSerie = ""
      MaCle.str_LabelInit = ""
      m_TypeCle = SK_MODELS.SKEY_NONE
      m_Label = ""
      If Not Commande(SK_COMMANDS.MODEL_READING_MODE) Then Return MaCle

      m_TypeCle = CType(key.data(0), SK_MODELS)
      MaCle.MonTypeCle = m_TypeCle
      MaCle.str_TypeCle = If(m_TypeCle = SK_MODELS.SKEY_NET, "Smartkey NET", "Smartkey PR")
      If Commande(SK_COMMANDS.SERIAL_READING_MODE) Then
         MaCle.str_NumSerie = BitConverter.ToUInt32(key.data, 0).ToString("X8")
      End If
      For Each str_Label As String In If(m_TypeCle = SK_MODELS.SKEY_NET, {LABEL_NET}, LABELS_PR)
         If Commande(SK_COMMANDS.LOCATING_MODE, str_Label) Then
            m_Label = str_Label
            MaCle.bln_Init = True
            MaCle.str_LabelInit = str_Label
            Exit For
         End If
      Next
      Return MaCle
   End Function

   ''' <summary>
   ''' The module sum held by the key, or -1 when it cannot be read.
   ''' </summary>
   Public Function LireCle_PR() As Integer
      m_Nb_User_Max = 0
      If Not Commande(SK_COMMANDS.READING_MODE, m_Label) Then Return -1
      Dim int_Somme As Integer = BitConverter.ToInt32(key.data, 0)
      ' A local key serves the one computer it is plugged in.
      If int_Somme > 0 Then m_Nb_User_Max = 1
      Return int_Somme
   End Function

   Public Function EcrireCle_PR(ByVal str_Password As String, ByVal int_Somme As Integer) As Boolean
      key.data = New Byte(63) {}
      BitConverter.GetBytes(int_Somme).CopyTo(key.data, 0)
      Return Commande(SK_COMMANDS.WRITING_MODE, m_Label, str_Password)
   End Function

   ''' <summary>
   ''' Gives the key its label and password; a NET key takes the ones SKEYLINK opens it with.
   ''' </summary>
   Public Function Initialiser(ByVal str_Label As String, ByVal str_Password As String) As Boolean
      If m_TypeCle = SK_MODELS.SKEY_NET Then
         str_Label = LABEL_NET
         str_Password = PASSWORD_NET
      End If
      Return Commande(SK_COMMANDS.PROGRAMMING_MODE, str_Label, str_Password)
   End Function

   ''' <summary>
   ''' Brings the key back to blank: no label, no password, no data.
   ''' </summary>
   Public Function MettreAZero() As Boolean
      Return Commande(SK_COMMANDS.RESET_MODE)
   End Function

   Private Function Commande(ByVal command As SK_COMMANDS,
                             Optional ByVal str_Label As String = "",
                             Optional ByVal str_Password As String = "") As Boolean
      key.net_command = SK_NET_COMMANDS.NET_KEY_ACCESS
      key.command = command
      key.label = VersOctets(str_Label)
      key.password = VersOctets(str_Password)
      SKEYLINK.smartlink(key)
      Return key.status = SK_NET_ERRORS.ST_OK
   End Function

   Private Shared Function VersOctets(ByVal MonString As String) As Byte()
      Dim arrayByte(15) As Byte
      For index As Integer = 0 To Math.Min(MonString.Length, 16) - 1
         arrayByte(index) = Convert.ToByte(MonString(index))
      Next
      Return arrayByte
   End Function

End Class
