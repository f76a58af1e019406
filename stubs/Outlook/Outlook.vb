' Stand-in for Microsoft.Office.Interop.Outlook (Outlook is a host program, with no COM here): the
' mail profile is a local folder whose sub-folders are the contact folders. The folder is named by
' the environment variable OUTLOOK_STORE, else by the appSettings key "OutlookStore", else it is
' <LocalApplicationData>/OutlookStore. The default contacts folder is "Dossiers personnels\Contacts".
' Items are read and written through the Redemption stand-in (stubs/Redemption).
Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderContacts = 10
    End Enum

    Public Class Application
        Public Function GetNamespace(ByVal type As String) As [NameSpace]
            Return New [NameSpace]
        End Function
    End Class

    Public Class [NameSpace]
        Public Shared ReadOnly Property Racine As String
            Get
                Dim r As String = Environment.GetEnvironmentVariable("OUTLOOK_STORE")
                If String.IsNullOrEmpty(r) Then r = System.Configuration.ConfigurationManager.AppSettings("OutlookStore")
                If String.IsNullOrEmpty(r) Then r = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "OutlookStore")
                Directory.CreateDirectory(Path.Combine(r, "Dossiers personnels", "Contacts"))
                Return r
            End Get
        End Property

        ''' <summary>
        ''' Always False in this stub, whereas Outlook reports whether it is working offline.
        ''' </summary>
        Public ReadOnly Property Offline As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Does nothing and ignores every argument here, whereas Outlook logs on to the given
        ''' profile.
        ''' </summary>
        Public Sub Logon(Optional ByVal Profile As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal ShowDialog As Object = Nothing, Optional ByVal NewSession As Object = Nothing)
        End Sub

        ''' <summary>The stores: the top folders of the profile.</summary>
        Public ReadOnly Property Folders As Folders
            Get
                Return New Folders(Racine)
            End Get
        End Property

        ''' <summary>
        ''' Only the contacts folder is kept in this stub: any other folder type throws
        ''' NotSupportedException, where Outlook returns that default folder.
        ''' </summary>
        Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
            If FolderType <> OlDefaultFolders.olFolderContacts Then Throw New NotSupportedException("Seul le dossier des contacts est tenu.")
            Return New MAPIFolder(Path.Combine(Racine, "Dossiers personnels", "Contacts"))
        End Function
    End Class

    Public Class MAPIFolder
        Private ReadOnly mChemin As String
        Friend Sub New(ByVal chemin As String)
            mChemin = chemin
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileName(mChemin)
            End Get
        End Property

        ''' <summary>Every folder here holds contacts, so each has an address book name.</summary>
        Public ReadOnly Property AddressBookName As String
            Get
                Return Name
            End Get
        End Property

        Public ReadOnly Property FolderPath As String
            Get
                Return "\\" & mChemin.Substring([NameSpace].Racine.Length).Trim(Path.DirectorySeparatorChar).Replace(Path.DirectorySeparatorChar, "\"c)
            End Get
        End Property

        Public ReadOnly Property Folders As Folders
            Get
                Return New Folders(mChemin)
            End Get
        End Property

        Public ReadOnly Property Items As Items
            Get
                Return New Items(mChemin)
            End Get
        End Property
    End Class

    Public Class Folders
        Implements IEnumerable
        Private ReadOnly mListe As List(Of MAPIFolder)
        Friend Sub New(ByVal chemin As String)
            mListe = Directory.GetDirectories(chemin).OrderBy(Function(d) d).Select(Function(d) New MAPIFolder(d)).ToList()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return mListe.Count
            End Get
        End Property
        ''' <summary>1-based, as Outlook's collections.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As MAPIFolder
            Get
                If TypeOf index Is String Then Return mListe.FirstOrDefault(Function(f) f.Name = CStr(index))
                Return mListe(CInt(index) - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mListe.GetEnumerator()
        End Function
    End Class

    Public Class Items
        Private ReadOnly mChemin As String
        Friend Sub New(ByVal chemin As String)
            mChemin = chemin
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Directory.GetFiles(mChemin, "*.xml").Length
            End Get
        End Property
    End Class

End Namespace
