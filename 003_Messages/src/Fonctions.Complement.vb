Partial Module Fonctions

    ''' <summary>True when the text is one e-mail address (name@domain.tld).</summary>
    Friend Function IsValidEmail(ByVal _Adresse As String) As Boolean
        If String.IsNullOrWhiteSpace(_Adresse) Then Return False
        Return System.Text.RegularExpressions.Regex.IsMatch(_Adresse.Trim, "^[^@\s;,<>""]+@[^@\s;,<>""]+\.[^@\s;,<>""]+$")
    End Function

End Module

Namespace CallbackMethods
    ''' <summary>The checks the Exchange connection asks for.</summary>
    Public Class CallbackMethods
        ''' <summary>Autodiscover may follow a redirection only to an HTTPS address.</summary>
        Public Shared Function RedirectionUrlValidationCallback(ByVal redirectionUrl As String) As Boolean
            Dim Adresse As Uri = Nothing
            Return Uri.TryCreate(redirectionUrl, UriKind.Absolute, Adresse) AndAlso Adresse.Scheme = Uri.UriSchemeHttps
        End Function
    End Class
End Namespace

''' <summary>
''' The URI provider of the signatures editor: the images of the HTML are written into it (data
''' URIs), so that the header and the signature stored in the base carry their images.
''' </summary>
Public Class CustomUriProvider4
    Implements DevExpress.Office.Services.IUriProvider

    Public Function CreateCssUri(ByVal rootUri As String, ByVal styleText As String, ByVal relativeUri As String) As String Implements DevExpress.Office.Services.IUriProvider.CreateCssUri
        Return String.Empty
    End Function

    Public Function CreateImageUri(ByVal rootUri As String, ByVal image As DevExpress.Office.Utils.OfficeImage, ByVal relativeUri As String) As String Implements DevExpress.Office.Services.IUriProvider.CreateImageUri
        Return "data:image/png;base64," & Convert.ToBase64String(image.GetImageBytes(DevExpress.Office.Utils.OfficeImageFormat.Png))
    End Function
End Class

Partial Public Class dst_Contact
    ''' <summary>The kinds of the address and phone fields of a contact.</summary>
    Public Enum ENU_TypeContact As Integer
        ENU_Standard = 0
        ENU_Service = 1
    End Enum
End Class

Partial Public Class frm_ListeDistribution
    ''' <summary>The kinds of the members of a distribution list (the Type column).</summary>
    Friend Enum enu_TypeContactListe As Integer
        Utilisateur = 0
        Contact = 1
        Liste = 2
    End Enum
End Class

Partial Public Class MyMessage_Exchange
    ''' <summary>Moves the message to the Exchange folder of that id.</summary>
    Public Function Deplacer(ByVal _Dossier As String) As Boolean
        Return Deplacer(ExchangeService, Microsoft.Exchange.WebServices.Data.Folder.Bind(ExchangeService, _Dossier))
    End Function
End Class

Namespace Liste_Message
    Partial Public Class Liste_Message
        ''' <summary>Opens each selected message in its window.</summary>
        Public Sub Ouvrir()
            Select Case _Selection_Mode
                Case tModeSelection.Imap, tModeSelection.Mixe
                    For Each _Message As MyMessage_Imap In _Selection_Messages_Imap.ToList
                        Ouvrir(New MyMessage(_Message))
                    Next
                Case tModeSelection.Exchange
                    For Each _Message As MyMessage_Exchange In _Selection_Messages_Exchange.ToList
                        Ouvrir(New MyMessage(_Message))
                    Next
                Case Else
                    For Each _Message As MyMessage In _Selection_Messages.ToList
                        Ouvrir(_Message)
                    Next
            End Select
        End Sub
    End Class
End Namespace
