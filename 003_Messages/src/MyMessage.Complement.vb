''' <summary>
''' The members of the message classes that the list and the tree call: the key that tells two
''' messages apart, the flag values, the addresses of a message, the folder of a message of the
''' base, and the writing of the read state and the flag back to the IMAP or Exchange mailbox.
''' </summary>
Partial Public Class MyMessage

    ''' <summary>The values of the Flag column.</summary>
    Public Enum tFlag As Integer
        Inactif = 0
        Actif = 1
    End Enum

    ''' <summary>The values of the Flag column (as the Exchange messages name them).</summary>
    Public Enum tTypeFlag As Integer
        SansFlag = 0
        AvecFlag = 1
    End Enum

    ''' <summary>The key of the message (its row).</summary>
    Public ReadOnly Property Cle As Long
        Get
            Return Id
        End Get
    End Property

    ''' <summary>The folder of the message in the base (its IdClassement).</summary>
    Public Property IdDossier As Integer
        Get
            Return IdClassement
        End Get
        Set(value As Integer)
            IdClassement = value
        End Set
    End Property

    ''' <summary>The addresses of the message: its sender and its recipients.</summary>
    Public ReadOnly Property AdressesMail As List(Of String)
        Get
            Dim Adresses As New List(Of String)
            For Each Liste As String In New String() {Expediteur_Mail, Destinataire, DestinataireCc, DestinataireCci}
                For Each Partie As String In If(Liste, "").Split(";"c, ","c)
                    Dim m = System.Text.RegularExpressions.Regex.Match(Partie, "[^<>\s""]+@[^<>\s""]+")
                    If m.Success Then Adresses.Add(m.Value)
                Next
            Next
            Return Adresses
        End Get
    End Property

End Class

Partial Public Class MyMessage_Imap

    ''' <summary>The folder of the message in the base (its IdClassement column).</summary>
    <DevExpress.Xpo.Persistent("IdClassement")> Private _IdBase_Dossier As Integer

    Public ReadOnly Property IdBase_Dossier As Integer
        Get
            Return _IdBase_Dossier
        End Get
    End Property

    Public ReadOnly Property Cle As Long
        Get
            Return Id
        End Get
    End Property

    Public Function GetMessageID() As String
        Return MessageID
    End Function

    ''' <summary>Writes the read state on the IMAP server (the message's \Seen flag); run on a thread.</summary>
    Public Sub EnregistrerLuNonLu(ByVal _Message As Object)
        Try
            If m_Imap Is Nothing OrElse String.IsNullOrEmpty(Uidl) Then Exit Sub
            SyncLock m_Imap
                If m_Imap.SelectedMailbox <> Classement Then m_Imap.SelectMailbox(Classement)
                m_Imap.SetFlag(CInt(Uidl), True, "Seen", If(EstLu, 1, 0))
            End SyncLock
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "MyMessage_Imap", "EnregistrerLuNonLu", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Writes the flag on the IMAP server (the message's \Flagged flag); run on a thread.</summary>
    Public Sub EnregistrerFlag(ByVal _Message As Object)
        Try
            If m_Imap Is Nothing OrElse String.IsNullOrEmpty(Uidl) Then Exit Sub
            SyncLock m_Imap
                If m_Imap.SelectedMailbox <> Classement Then m_Imap.SelectMailbox(Classement)
                m_Imap.SetFlag(CInt(Uidl), True, "Flagged", If(Flag, 1, 0))
            End SyncLock
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "MyMessage_Imap", "EnregistrerFlag", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Deletes the message: for good, or by moving it to the deleted items folder.</summary>
    Public Overloads Sub Delete(ByVal _Definitivement As Boolean, ByVal _DossierSupprimes As DevExpress.XtraTreeList.Nodes.TreeListNode)
        If _Definitivement OrElse _DossierSupprimes Is Nothing Then
            Supprimer(m_Imap, False)
        Else
            Deplacer(m_Imap, _DossierSupprimes.Tag.ToString, False)
        End If
    End Sub

End Class

Partial Public Class MyMessage_Exchange

    Public ReadOnly Property Cle As Long
        Get
            Return Id
        End Get
    End Property

    ''' <summary>Writes the read state in the Exchange mailbox; run on a thread.</summary>
    Public Sub EnregistrerLuNonLu(ByVal _Message As Object)
        Try
            If ExchangeService Is Nothing OrElse String.IsNullOrEmpty(Uidl) Then Exit Sub
            Dim Mail = Microsoft.Exchange.WebServices.Data.EmailMessage.Bind(ExchangeService, New Microsoft.Exchange.WebServices.Data.ItemId(Uidl))
            Mail.IsRead = EstLu
            Mail.Update(Microsoft.Exchange.WebServices.Data.ConflictResolutionMode.AlwaysOverwrite)
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "MyMessage_Exchange", "EnregistrerLuNonLu", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The flag of an Exchange message is kept in the base only (the mailbox is not written).</summary>
    Public Sub EnregistrerFlag(ByVal _Message As Object)
        If m_UnitOfWork IsNot Nothing Then m_UnitOfWork.CommitChanges()
    End Sub

    Public Overloads Sub Delete(ByVal _Definitivement As Boolean, ByVal _DossierSupprimes As DevExpress.XtraTreeList.Nodes.TreeListNode)
        If _Definitivement OrElse _DossierSupprimes Is Nothing Then
            Supprimer(ExchangeService, False)
        Else
            Deplacer(ExchangeService, Microsoft.Exchange.WebServices.Data.Folder.Bind(ExchangeService, _DossierSupprimes.Tag.ToString), False)
        End If
    End Sub

End Class

''' <summary>
''' The ERP's session as this module sees it: the folders (affaires) the user works on, which the
''' host fills; messages may be dropped in the bin only from those.
''' </summary>
Friend Module SessionValnenia
    Friend Class DossierSession
        Public Property Numero As Integer
        Public Property Libelle As String = ""
    End Class

    Friend ReadOnly Mes_dossiers As New List(Of DossierSession)
End Module
