' Shows a dialog that tells the user which updates are available and asks whether to download
' them. The constructor gets the list of available update results. It picks a message from their
' count and types and fills the designer's text templates with String.Format. It then shows or
' hides the history link according to the global g_TypeLogiciel. OK returns DialogResult.OK, while
' Cancel and closing the window return Abort, so the caller only needs to test for OK.
Imports BraveVia.Declaration
Imports BraveVia.Fonctions

Public Class frm_RechercheMaJ

  ' Déclaration des variables

  Private m_Verification As tVerification

  ' Déclaration des propriétés

  Friend ReadOnly Property Verification() As tVerification
    Get
      ' Each read calls VerifierPeutTelecharger afresh instead of returning the m_Verification
      ' field.
      Return VerifierPeutTelecharger()
    End Get
  End Property

  Friend Sub New(ByVal lst_MAJ_Dispo As List(Of tResultatUpdate))
    InitializeComponent()

    Dim bMultidoc As Boolean = False
    Dim bMultiDocAide As Boolean = False
    Dim bBatiC As Boolean = False

    ' With an empty list only the Cancel button stays visible, relabelled to close the dialog, so
    ' the caller can only receive Abort.
    If lst_MAJ_Dispo.Count = 0 Then
      lbl_TEXTE.Text = "Aucune mise à jour disponible pour " & g_str_Name_Appli & "."
      btn_OK.Visible = False
      btn_Annuler.Text = "Fermer"

    ElseIf lst_MAJ_Dispo.Count = 1 Then

      ' Only the single entry's type is checked here, and bMultidoc is set only on this path,
      ' which later decides whether the MultiDoc history link is shown.
      Select Case lst_MAJ_Dispo.Item(0).Type_Appli
        Case tLogiciel.MultiDoc
          bMultidoc = True
        Case tLogiciel.BatiC
          bBatiC = True
        Case tLogiciel.AideMultidoc
          bMultiDocAide = True
      End Select

      If bMultiDocAide Then
        ' The label's designer text is used as a format template: the first argument is the update
        ' version and the second is the wording for the product name.
        lbl_TEXTE.Text = String.Format(lbl_TEXTE.Text, lst_MAJ_Dispo(0).Version_Appli_Update.ToString, "l'aide Multidoc")
      ElseIf bBatiC Then
        lbl_TEXTE.Text = "Une nouvelle version de la bibliothèque Bati-C est disponible." & vbCrLf & "Souhaitez-vous la télécharger ?" & vbCrLf
      Else
        lbl_TEXTE.Text = String.Format(lbl_TEXTE.Text, lst_MAJ_Dispo(0).Version_Appli_Update.ToString, g_str_Name_Appli)
      End If


    Else
      ' The flag survives only if every entry has the BatiC type. The first entry of another type
      ' clears it and stops the loop, so types BatiC, MultiDoc, BatiC end with False and get the
      ' generic message.
      For Each item As tResultatUpdate In lst_MAJ_Dispo
        If item.Type_Appli = tLogiciel.BatiC Then
          bBatiC = True
        Else
          bBatiC = False
          Exit For
        End If
      Next

      If bBatiC Then
        lbl_TEXTE.Text = "De nouvelles versions de la bibliothèque Bati-C sont disponibles." & vbCrLf & "Souhaitez-vous les télécharger ?" & vbCrLf
      Else
        lbl_TEXTE.Text = "De nouvelles versions de nos logiciels sont disponibles." & vbCrLf & "Souhaitez-vous les télécharger ?" & vbCrLf
      End If
    End If

    ' The window title is also a designer template, filled with the application name.
    Me.Text = String.Format(Me.Text, g_str_Name_Appli)

    ' The link depends on the running application's type rather than on the update list, except
    ' for MultiDoc, which needs exactly one MultiDoc update entry.
    Select Case g_TypeLogiciel
      Case tLogiciel.AideMultidoc
        hle_PlusInformations.Visible = False
      Case tLogiciel.BatiC
        hle_PlusInformations.Visible = False
      Case tLogiciel.MultiDoc
        If bMultidoc = True Then
          hle_PlusInformations.EditValue = My.Settings.SiteEditeur & "/2015/doc_logiciel/APropos/MultiDoc12/Historique.xml"
          hle_PlusInformations.Text = My.Settings.SiteEditeur & "/2015/doc_logiciel/APropos/MultiDoc12/Historique.xml"
        Else
          hle_PlusInformations.Visible = False
        End If
      Case tLogiciel.ValneNia, tLogiciel.Maintenance
        hle_PlusInformations.EditValue = My.Settings.SiteEditeur & "/2015/doc_logiciel/APropos/ValneNia5/Historique.xml"
        hle_PlusInformations.Text = My.Settings.SiteEditeur & "/2015/doc_logiciel/APropos/ValneNia5/Historique.xml"
      Case tLogiciel.BimEstim
        hle_PlusInformations.EditValue = My.Settings.SiteEditeur & "/2015/doc_logiciel/APropos/BimEstim2/Historique.xml"
        hle_PlusInformations.Text = My.Settings.SiteEditeur & "/2015/doc_logiciel/APropos/BimEstim2/Historique.xml"
      Case Else
        hle_PlusInformations.Visible = False

    End Select

  End Sub

  Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click

    Try

     DialogResult = DialogResult.OK

    Catch ex As Exception
      MessageErreur(ex.Message, "", "", MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub btn_Annuler_Click(sender As Object, e As EventArgs) Handles btn_Annuler.Click
    DialogResult = DialogResult.Abort
  End Sub

  Private Function TraiterCaracteresSpeciauxURL(maChaine As String) As String
    Try
      ' The % sign is escaped first so that the % signs added by later replacements are not
      ' escaped again. For example, "a b" becomes "a%20b", while a literal "%20" becomes "%2520".
      ' Double quotes are removed rather than encoded.
      maChaine = maChaine.Replace("%", "%25")
      maChaine = maChaine.Replace(Chr(9), "%09")
      maChaine = maChaine.Replace(" ", "%20")
      maChaine = maChaine.Replace(Chr(34), "")
      maChaine = maChaine.Replace("#", "%23")
      maChaine = maChaine.Replace("&", "%26")
      maChaine = maChaine.Replace("(", "%28")
      maChaine = maChaine.Replace(")", "%29")
      maChaine = maChaine.Replace("+", "%2B")
      maChaine = maChaine.Replace(",", "%2C")
      maChaine = maChaine.Replace(".", "%2E")
      maChaine = maChaine.Replace("/", "%2F")
      maChaine = maChaine.Replace(":", "%3A")
      maChaine = maChaine.Replace(";", "%3B")
      maChaine = maChaine.Replace("<", "%3C")
      maChaine = maChaine.Replace("=", "%3D")
      maChaine = maChaine.Replace(">", "%3E")
      maChaine = maChaine.Replace("?", "%3F")
      maChaine = maChaine.Replace("@", "%40")
      maChaine = maChaine.Replace("[", "%5B")
      maChaine = maChaine.Replace("]", "%5D")
      maChaine = maChaine.Replace("^", "%5E")
      maChaine = maChaine.Replace("'", "%27")
      maChaine = maChaine.Replace("{", "%7B")
      maChaine = maChaine.Replace("}", "%7D")
      maChaine = maChaine.Replace("~", "%7E")

      Return maChaine
    Catch ex As Exception
      Return maChaine
    End Try
  End Function

  Private Sub frm_RechercheMaJ_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    ' Dans le cas où on coupe le processus avec le X.
    If DialogResult <> Windows.Forms.DialogResult.OK Then
      ' Closing through the title bar would otherwise report Cancel, so forcing Abort makes it
      ' match the Cancel button.
      DialogResult = DialogResult.Abort
    End If
  End Sub

End Class
