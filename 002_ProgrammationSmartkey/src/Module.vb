' Shows an error dialog through the DevExpress message box, with a fixed French introduction
' before the message and a caption built as window [title].
Imports DevExpress.XtraEditors
Module [Module]

   Public Sub MessageErreur(ByVal str_Message As String,
                            ByVal str_Fenetre As String,
                            ByVal str_Titre As String,
                   Optional Type_Icone As MessageBoxIcon = MessageBoxIcon.Error)
      XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " + vbCrLf + vbCrLf + str_Message, str_Fenetre + " [" + str_Titre + "]", MessageBoxButtons.OK, Type_Icone)
   End Sub

End Module
