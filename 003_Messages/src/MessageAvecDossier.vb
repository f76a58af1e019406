Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata.Helpers

<Persistent("MESSAGE_AVEC_DOSSIER")> _
Public Class MessageAvecDossier
    Inherits XPLiteObject

    ''' <summary>
    ''' Id is the primary key; XPLiteObject adds no generated key column of its own.
    ''' </summary>
    <Key()> _
Public Id As Integer
    Public Objet, Dossier As String
    Public DateReception As Date
    Public MessageLu As Integer
    Public LoginA, Mail_De, LoginDe As String
    Public MessageInterne As Boolean
    Public Compte As String
    Public Classement As Integer

    ''' <summary>
    ''' Each instance is bound to the given XPO session, which loads and saves it.
    ''' </summary>
    Sub New(ByVal _Session As Session)
        MyBase.New(_Session)
    End Sub
End Class
