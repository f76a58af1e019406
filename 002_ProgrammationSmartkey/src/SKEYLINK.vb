' Reads and writes per-module user counts on a network Smartkey through the native skeylink.dll.
' Every exchange goes through the shared key structure: fields are set, smartlink is called with
' it by reference, and the status is read back from the same structure. LireCle_NET and
' EcrireCle_Net each open the key, access it in reading or writing mode, and close it in Finally,
' even after a failure. The 64-byte data block holds one byte per module at the module's
' int_PlaceTableau, storing the user count plus one.
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Public Class SKEYLINK

   ''' <summary>
   ''' Sequential layout with packing 1 keeps the fields in declaration order with no padding, so
   ''' the managed structure lines up byte for byte with the native one; the ByValArray sizes make
   ''' label, password, data and ext_data inline buffers of 16, 16, 64 and 352 bytes.
   ''' </summary>
   <StructLayout(LayoutKind.Sequential, pack:=1)>
   Structure KEY_NET
      ' Pour configuration

      Dim net_command As SK_NET_COMMANDS  ' net command to be issued
      Dim net_password As Integer         ' network password

      Dim lpt As Short                    ' lpt number
      Dim command As SK_COMMANDS          ' required command
      <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)>
      Public label() As Byte              ' key's label
      <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)>
      Public password() As Byte           ' key's password
      <MarshalAs(UnmanagedType.ByValArray, SizeConst:=64)>
      Public data() As Byte              ' key's data

      Dim fail_counter As Short         ' if > 0, counts no. of failed tries
      Dim status As SK_NET_ERRORS       ' latest status

      <MarshalAs(UnmanagedType.ByValArray, SizeConst:=352)>
      Public ext_data() As Byte   ' extended data (advanced API)
   End Structure

   ''' <summary>
   ''' One structure is reused for every call, so fields set in one step, such as the label and
   ''' password, carry over to the next call.
   ''' </summary>
   Private key As KEY_NET
   Private label(16) As Byte
   Private password(16) As Byte

   Private data(64) As Byte
   Private ext_data(352) As Byte

   ''' <summary>
   ''' Largest int_NbUser found over all modules, checked or not, during the last EcrireCle_Net; it
   ''' stays 0 until a write has run.
   ''' </summary>
   Friend ReadOnly Property Nb_User_Max As Integer
      Get
         Return m_Nb_User_Max
      End Get
   End Property
   Private m_Nb_User_Max As Integer

   ''' <summary>
   ''' The entry point is looked up by exactly this name, without ANSI or Unicode suffix variants;
   ''' ByRef lets the native side write status and data back into the caller's structure.
   ''' </summary>
   <DllImport("skeylink.dll",
              CharSet:=CharSet.Ansi,
              ExactSpelling:=True,
              SetLastError:=True)>
   Public Shared Function smartlink(ByRef key As KEY_NET) As Short
   End Function

   ''' <summary>
   ''' Binds to the same export, with the calling convention stated explicitly.
   ''' </summary>
   <DllImport("skeylink.dll",
              CallingConvention:=CallingConvention.StdCall)>
   Public Shared Function smartlink2(ByRef key As KEY_NET) As Short
   End Function

   ''' <summary>
   ''' Gives the structure's array fields non-null buffers before key is marshaled in any call.
   ''' </summary>
   Public Sub New()
      key.label = label
      key.password = password
      key.data = data
      key.ext_data = ext_data
   End Sub

   ''' <summary>
   ''' Fills NombreUser on each module control in the panel from the key's data and returns True
   ''' only when both the open and the read access report ST_OK; any other status or exception
   ''' returns False.
   ''' </summary>
   Public Function LireCle_NET(ByVal MonPanelModule As PanelControl) As Boolean
      Try
         'Ouverture du CDU
         key.label = StringToByteArray(16, "<LABEL>")
         key.password = StringToByteArray(16, "<PASSWORD>")
         key.net_command = SK_NET_COMMANDS.NET_KEY_OPEN
         key.command = SK_COMMANDS.READING_MODE

         ' The return value is not used; success is judged from key.status, which the native call
         ' fills in.
         smartlink(key)
         If key.status = SK_NET_ERRORS.ST_OK Then
            key.net_command = SK_NET_COMMANDS.NET_KEY_ACCESS
            key.command = SK_COMMANDS.READING_MODE

            smartlink(key)
            If key.status = SK_NET_ERRORS.ST_OK Then
               Dim strData As String
               Dim Byte_Array_Decimal() As String

               ' ChrW turns each byte into one character, so the split below yields one unpadded
               ' hex token per byte, e.g. byte 10 gives "A" and byte 1 gives "1".
               strData = ByteArrayToString(key.data)

               'Pour déboguer, on décompose en hexadecimal et on lit le résultat.
               Byte_Array_Decimal = Asc_en_Hexadecimal(strData).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

               'Affecter le Module Utilisateur : 
               For Each Ctrl As Control In MonPanelModule.Controls
                  If TypeOf Ctrl Is Type_Module.TypeModule Then
                     Dim MonModule As Type_Module.TypeModule = CType(Ctrl, Type_Module.TypeModule)
                     With MonModule.ModuleChoisi
                        ' int_PlaceTableau must fall inside the split array; otherwise the
                        ' exception is caught below and the method returns False.
                        Dim tableau_value As String = Byte_Array_Decimal(.int_PlaceTableau)
                        ' All-digit tokens are tested for zero, while tokens containing A to F
                        ' take the second branch; e.g. byte 0x0B gives "B", BaseX yields 11, and
                        ' NombreUser becomes 10, undoing the plus-one offset written by
                        ' EcrireCle_Net. A zero byte gives "0" and sets NombreUser to 0.
                        If (IsNumeric(tableau_value) AndAlso CInt(tableau_value) <> 0) OrElse
                           (Not IsNumeric(tableau_value) AndAlso strData <> "") Then
                           Dim nombreUser As Integer = BaseX(tableau_value, 16, 10)
                           MonModule.NombreUser = nombreUser - 1
                        Else
                           MonModule.NombreUser = 0
                        End If
                     End With
                  End If
               Next

               ' Returning inside Try still runs Finally, so the key is closed before the caller
               ' sees the result.
               Return True
            End If
         End If

         SignifierSiError()
         Return False
      Catch ex As Exception
         MessageErreur(ex.Message, "SKEYLINK", "LireCle_NET", MessageBoxIcon.Error)
         Return False
      Finally
         'On ferme le CDU
         key.net_command = SK_NET_COMMANDS.NET_KEY_CLOSE
         smartlink(key)
      End Try

   End Function

#Region "Fonctions de conversion"

   ''' <summary>
   ''' Gives the hex code of each character followed by a space, without zero padding; e.g.
   ''' character code 10 yields "A ".
   ''' </summary>
   Private Function Asc_en_Hexadecimal(ByVal MonString As String) As String
      Dim Hexa As String
      Asc_en_Hexadecimal = ""
      For y As Integer = 0 To MonString.Length - 1
         Hexa = Microsoft.VisualBasic.Hex(Asc(MonString(y)))
         Asc_en_Hexadecimal += Hexa & " "
      Next y
   End Function

   ' Retourne la valeur décimale d'un chaine hexadécimale.
   ' Assure l'affectation de la valeur dans l''intervalle des entiers longs.
   ' En entrée : une chaine hexadécimale, de longueur quelconque inférieure à 14 (taille des entiers longs ~ FFFFFFFFFFFFFF)
   ' En sortie : Valeur décimale correspondante.
   Public Function hexadecimal_en_decimal(ByVal chaine_hexa As String) As String
      Dim iBoucle As Integer
      Dim valeur_hexa_en_decimal As Long
      Dim caractere As String
      Dim val_decimale_du_caractere As String


      ' Initialisation du résultat 
      valeur_hexa_en_decimal = 0         ' Valeur nulle 
      For iBoucle = Len(chaine_hexa) To 1 Step -1
         caractere = Mid(chaine_hexa, iBoucle, 1)

         val_decimale_du_caractere = InStr("0123456789ABCDEF", UCase(caractere)) - 1
         If Convert.ToInt64(val_decimale_du_caractere) >= 0 Then
            ' Formule de Horner permet de convertir de l'hexadécimal au décimal
            Dim val_decimale_de_la_puissance As Long
            val_decimale_de_la_puissance = Convert.ToInt64((Convert.ToInt64(val_decimale_du_caractere)) * 16 ^ (Len(chaine_hexa) - iBoucle))
            valeur_hexa_en_decimal = valeur_hexa_en_decimal + val_decimale_de_la_puissance
         Else
            'Ce n'est pas un caracatère hexa valide, on le transforme par 0
            valeur_hexa_en_decimal = 0
            iBoucle = 0
         End If
      Next iBoucle

      hexadecimal_en_decimal = valeur_hexa_en_decimal.ToString
   End Function

   ''' <summary>
   ''' Returns exactly Longueur bytes, one per character, with the rest left at 0; a longer string
   ''' throws IndexOutOfRangeException and a character code above 255 makes Convert.ToByte throw
   ''' OverflowException.
   ''' </summary>
   Private Function StringToByteArray(ByVal Longueur As Integer, ByVal monString As String) As Byte()
      Dim arrayByte(Longueur - 1) As Byte
      Dim index As Integer

      For index = 0 To monString.Length - 1
         arrayByte(index) = Convert.ToByte(monString(index))
      Next index

      Return arrayByte
   End Function

   ''' <summary>
   ''' Maps each byte to the character with the same code, keeping zero bytes, so the string length
   ''' equals the array length.
   ''' </summary>
   Private Function ByteArrayToString(ByVal monByte() As Byte) As String
      Dim MonRetour As String = ""
      For index = 0 To monByte.GetLength(0) - 1
         MonRetour += ChrW(monByte(index))
      Next

      Return MonRetour
   End Function

   ''' <summary>
   ''' Dispatches on the status left by the last smartlink call; a message box appears only when
   ''' strErreur is non-empty after the Select.
   ''' </summary>
   Private Sub SignifierSiError()
      Dim strErreur As String = String.Empty
      Select Case key.status
         Case SK_NET_ERRORS.ST_ACCESS_ERROR
         Case SK_NET_ERRORS.ST_CLOSE_ERROR
         Case SK_NET_ERRORS.ST_DRIVER_NOT_INST
         Case SK_NET_ERRORS.ST_EXEC_ERROR
         Case SK_NET_ERRORS.ST_HW_FAILURE
         Case SK_NET_ERRORS.ST_INIT_ERROR
         Case SK_NET_ERRORS.ST_LABEL_FAILED
         Case SK_NET_ERRORS.ST_NET_ANP_INIT_ERROR
         Case SK_NET_ERRORS.ST_NET_CONF_ERROR
         Case SK_NET_ERRORS.ST_NET_ERROR
         Case SK_NET_ERRORS.ST_NET_KEY_NOT_MAP
         Case SK_NET_ERRORS.ST_NET_LOCAL_INIT_ERROR
         Case SK_NET_ERRORS.ST_NET_NOVELL_INIT_ERROR
         Case SK_NET_ERRORS.ST_NET_PASS_INVALID
         Case SK_NET_ERRORS.ST_NET_PWD_ERR
         Case SK_NET_ERRORS.ST_NET_TCPIP_INIT_ERROR
         Case SK_NET_ERRORS.ST_NONE_KEY
         Case SK_NET_ERRORS.ST_OK
         Case SK_NET_ERRORS.ST_PATH_ERR
         Case SK_NET_ERRORS.ST_PW_DATA_FAILED
         Case SK_NET_ERRORS.ST_SYNT_ERR
         Case SK_NET_ERRORS.ST_TOO_MANY_OPEN_KEY
         Case SK_NET_ERRORS.ST_TSR_NOT_INST
         Case SK_NET_ERRORS.ST_USER_ERROR
      End Select

      If strErreur <> String.Empty Then
         XtraMessageBox.Show(strErreur, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
   End Sub

   ''' <summary>
   ''' Converts through a Double: source digits are looked up in 0-9A-Z, uppercase only, and
   ''' weighted by powers of FromBase, or parsed directly when FromBase is 10; the value is then
   ''' rebuilt by repeated division by ToBase, or returned as a plain number when ToBase is 0. E.g.
   ''' "1A" from 16 to 10 gives 1×16 + 10 = 26, then remainders 6 and 2 give "26". A zero value
   ''' yields an empty string.
   ''' </summary>
   Public Function BaseX(ByVal Number As String,
                         ByVal FromBase As Integer,
                         ByVal ToBase As Integer) As String
      Dim nln As Double
      Dim tp As Integer
      Dim i As Integer
      Dim cv As Integer
      Dim Result As String = ""

      If FromBase <> 10 Then
         tp = Len(Number) - 1
         For i = 1 To Len(Number)
            cv = InStr("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(Number, i, 1)) - 1
            nln = nln + (cv * FromBase ^ tp)
            tp = tp - 1
         Next
      Else
         nln = CDbl(Number)
      End If

      If ToBase <> 0 Then
         tp = 0
         While nln > 0
            cv = nln Mod ToBase
            Result = Mid("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ", cv + 1, 1) & Result
            ' Subtracting the remainder before dividing keeps nln a whole number, so the loop ends
            ' once it reaches 0.
            nln = (nln - cv) / ToBase
         End While
      Else
         Result = nln.ToString()
      End If

      BaseX = Result
   End Function

#End Region

#Region "Ecriture de la clé"

   ''' <summary>
   ''' Builds the 64-byte data block from the module controls in the panel and writes it to the key,
   ''' returning True only when the open and the write access both report ST_OK; it also recomputes
   ''' Nb_User_Max.
   ''' </summary>
   Public Function EcrireCle_Net(ByVal MonPanelModule As PanelControl) As Boolean
      Try
         Dim tableau(63) As String
         Dim ChaineAEcrire As String

         ' Every position starts as "00"; positions 0 and 1 are then set to fixed bytes, and each
         ' module fills three positions below.
         For i = 0 To tableau.GetLength(0) - 1
            tableau(i) = "00"
         Next i

         'Adresse des données par défaut pour l'EEPROM54
         tableau(0) = "4D"
         tableau(1) = "41"

         'Inscription du nombre d'utilisateur :
         m_Nb_User_Max = 0
         For Each Ctrl As Control In MonPanelModule.Controls
            If TypeOf Ctrl Is Type_Module.TypeModule Then
               Dim MonModule As Type_Module.TypeModule = CType(Ctrl, Type_Module.TypeModule)
               With MonModule.ModuleChoisi
                  'Enregistrer le Nombre d'utilisateur
                  If Not MonModule.Checked OrElse .int_NbUser = 0 Then
                     tableau(.int_PlaceTableau) = "01" 'Le mode du module : Ligne Telephonique
                     tableau(.int_PlaceTableau + 1) = "FF" 'Mode X 
                     tableau(.int_PlaceTableau + 2) = "FF" 'Mode Y
                  Else
                     ' E.g. int_NbUser 9 gives Hex(10) = "A", padded to "0A".
                     tableau(.int_PlaceTableau) = Hex(.int_NbUser + 1).PadLeft(2, "0") 'Value + 1 Car comme la Valeur 0 correspond au code FF, on décale la valeur.
                     tableau(.int_PlaceTableau + 1) = "FF"
                     tableau(.int_PlaceTableau + 2) = "FF"
                  End If

                  ' This test sits outside the Checked test, so unchecked modules also count
                  ' toward the maximum.
                  If m_Nb_User_Max < .int_NbUser Then
                     m_Nb_User_Max = .int_NbUser
                  End If
               End With
            End If
         Next Ctrl

         ChaineAEcrire = ""
         For i = 0 To tableau.GetLength(0) - 1
            ' Turns each hex pair into one character: "00" becomes the character "0" rather than a
            ' zero byte, and any other pair goes through BaseX to its decimal code, e.g. "FF"
            ' gives "255" and then Chr(255).
            Select Case tableau(i)
               Case "X"
                  ChaineAEcrire = ChaineAEcrire + tableau(i)
               Case "00"
                  ChaineAEcrire = ChaineAEcrire & "0"
               Case Else
                  ChaineAEcrire += Chr(BaseX(tableau(i), 16, 10)).ToString
            End Select
         Next i


         'Ouverture du CDU
         key.label = StringToByteArray(16, "<LABEL>")
         key.password = StringToByteArray(16, "<PASSWORD>")
         key.net_command = SK_NET_COMMANDS.NET_KEY_OPEN
         smartlink(key)

         If key.status = SK_NET_ERRORS.ST_OK Then
            ' The 64-character string becomes exactly the 64 bytes the ByValArray field requires,
            ' and it is written only after the open succeeded.
            key.data = StringToByteArray(64, ChaineAEcrire)
            key.net_command = SK_NET_COMMANDS.NET_KEY_ACCESS
            key.command = SK_COMMANDS.WRITING_MODE
            smartlink(key)

            If key.status = SK_NET_ERRORS.ST_OK Then
               Return True
            End If
         End If

         ' Reached when either smartlink step left a status other than ST_OK.
         SignifierSiError()
         Return False

      Catch ex As Exception
         MessageErreur(ex.Message, "SKEYLINK", "EcrireCle_Net", MessageBoxIcon.Error)
         Return False
      Finally
         'On ferme le CDU
         key.net_command = SK_NET_COMMANDS.NET_KEY_CLOSE
         smartlink(key)
      End Try
   End Function

#End Region

End Class
