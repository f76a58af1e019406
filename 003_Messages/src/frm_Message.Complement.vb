''' <summary>
''' The message window's header and signature (the user's EnteteMail and SignatureMail, edited in
''' frm_Signatures, inserted when InsererEnteteMail / InsererSignatureMail are set), the attachments
''' of a transferred message and of an internal message, the sent copy of a message that went to
''' users only, and the state of the message answered or transferred.
''' </summary>
Partial Class frm_Message

    ''' <summary>The text of an HTML fragment (a header or a signature).</summary>
    Private Shared Function TexteHtml(_Html As String) As String
        If String.IsNullOrWhiteSpace(_Html) Then Return ""
        Using r As New DevExpress.XtraRichEdit.RichEditControl
            r.HtmlText = _Html
            Return r.Text.Trim
        End Using
    End Function

    ''' <summary>
    ''' The body of a message being written with the user's header above it and the signature
    ''' below the place where one writes (before the quoted message of a reply or a transfer).
    ''' </summary>
    Private Function AvecEnteteEtSignature(_Corps As String) As String
        If Connnexion_SQL.Utilisateur Is Nothing Then Return _Corps
        Dim Entete As String = If(Connnexion_SQL.Utilisateur.InsererEnteteMail, TexteHtml(Connnexion_SQL.Utilisateur.EnteteMail), "")
        Dim Signature As String = If(Connnexion_SQL.Utilisateur.InsererSignatureMail, TexteHtml(Connnexion_SQL.Utilisateur.SignatureMail), "")
        Return If(Entete = "", "", Entete & vbLf) & If(Signature = "", _Corps, vbLf & vbLf & Signature & _Corps)
    End Function

    ''' <summary>
    ''' A message that went to users only (internal messages) keeps its sent copy too, as
    ''' MesMessages.Envoyer keeps one for the messages sent by SMTP (POP accounts).
    ''' </summary>
    Private Sub EnregistrerCopieInterne(_Message As MyMessage, _Envoi As MesMessages)
        If _Envoi Is Nothing OrElse Connnexion_SQL.Utilisateur Is Nothing Then Exit Sub
        If Connnexion_SQL.Utilisateur.TypeMail <> cls_Utilisateur.TtypeMail.Pop OrElse Not Connnexion_SQL.Utilisateur.EnregistrerCopieEnvoi Then Exit Sub
        _Envoi.AjouterElementEnvoye(_Message)
    End Sub

    ''' <summary>The attachments of the transferred message, written to a folder of their own to go with it.</summary>
    Private Sub ReprendrePiecesJointes(_Origine As MyMessage)
        Dim Dossier As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        For Each PJ As PiecesJointe In _Origine.Recuperer_PJ
            IO.Directory.CreateDirectory(Dossier)
            Dim Fichier As String = PJ.Enregistrer(Dossier)
            If Not String.IsNullOrEmpty(Fichier) Then m_PJ.Add(Fichier)
        Next
    End Sub

    ''' <summary>The attachments of an internal message, stored with the recipient's row (compressed, as the sent copy's).</summary>
    Private Sub EnregistrerPiecesJointes(_IdMessage As Long, _Message As MyMessage)
        Using Table As New dst_Messages.FICHIERDataTable, Adaptateur As New dst_MessagesTableAdapters.FICHIERTableAdapter
            Adaptateur.Connection = Connnexion_SQL.Messages_Connection
            For Each PJ As PiecesJointe In _Message.Recuperer_PJ
                Dim Ligne As dst_Messages.FICHIERRow = Table.NewFICHIERRow
                Ligne.IdMessage = _IdMessage
                Ligne.Libelle = PJ.Nom
                Ligne.Extension = PJ.Extension
                Ligne.Data = CompressionTool.CompressBytes(Defaut.ConvertirFichierEnByte(PJ.CheminComplet))
                Ligne.IsCompressed = True
                Ligne.TypePJ = True
                Ligne.RelatedID = PJ.RelatedID
                Table.AddFICHIERRow(Ligne)
            Next
            Adaptateur.Update(Table)
        End Using
    End Sub

    ''' <summary>The message answered or transferred keeps that state and its date (the preview shows them).</summary>
    Private Sub MarquerOrigine()
        If m_Origine Is Nothing OrElse m_Origine.Mode <> MyMessage.tMode.Base Then Exit Sub
        If m_Mode <> tModeOuverture.Repondre AndAlso m_Mode <> tModeOuverture.Transferer Then Exit Sub
        m_Origine.MessageLu = If(m_Mode = tModeOuverture.Repondre, MyMessage.tEtatMessage.MessageRepondu, MyMessage.tEtatMessage.MessageTransfere)
        m_Origine.DateReponse = Now
        m_Origine.Enregistrer()
    End Sub

End Class
