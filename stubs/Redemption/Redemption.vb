' Stand-in for Redemption (Outlook is a host program): the items of the local Outlook folder (see
' stubs/Outlook). A contact is an XML file <EntryID>.xml in its folder, holding its properties and
' user properties; its picture is the attachment "ContactPicture.jpg", kept as <EntryID>.jpg.
' What is saved is what is read back.
Imports System.Reflection
Imports System.Globalization

Namespace Redemption

    Public Enum rdoUserPropertyType
        olText = 1
    End Enum

    Public Enum rdoSensitivity
        olPersonal = 1
        olPrivate = 2
        olConfidential = 3
    End Enum

    Public Class RDOSession
        Public ReadOnly Property LoggedOn As Boolean

        ''' <summary>
        ''' All four arguments are ignored and logon always succeeds, whereas Redemption's Logon
        ''' opens a MAPI profile and can fail.
        ''' </summary>
        Public Sub Logon(Optional ByVal ProfileName As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal ShowDialog As Object = Nothing, Optional ByVal NewSession As Object = Nothing)
            _LoggedOn = True
        End Sub

        Public Sub Logoff()
            _LoggedOn = False
        End Sub

        ''' <summary>"\\Store\Folder\Sub" names a folder under the Outlook folder.</summary>
        Public Function GetFolderFromPath(ByVal Path As String) As RDOFolder
            Dim d As String = IO.Path.Combine(Microsoft.Office.Interop.Outlook.NameSpace.Racine, Path.TrimStart("\"c).Replace("\"c, IO.Path.DirectorySeparatorChar))
            If Not Directory.Exists(d) Then Throw New DirectoryNotFoundException(Path)
            Return New RDOFolder(d)
        End Function
    End Class

    Public Class RDOFolder
        Private ReadOnly mChemin As String
        Friend Sub New(ByVal chemin As String)
            mChemin = chemin
        End Sub
        Public ReadOnly Property Items As RDOItems
            Get
                Return New RDOItems(mChemin)
            End Get
        End Property
    End Class

    Public Class RDOItems
        Implements IEnumerable
        Private ReadOnly mChemin As String
        Friend Sub New(ByVal chemin As String)
            mChemin = chemin
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Directory.GetFiles(mChemin, "*.xml").Length
            End Get
        End Property
        ''' <summary>
        ''' The Type argument is ignored and a contact item is always returned, whatever kind of
        ''' item Redemption would create from it.
        ''' </summary>
        Public Function Add(Optional ByVal Type As Object = Nothing) As RDOContactItem
            Return New RDOContactItem(mChemin)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Directory.GetFiles(mChemin, "*.xml").OrderBy(Function(f) f).Select(Function(f) RDOContactItem.Charger(f)).ToList().GetEnumerator()
        End Function
    End Class

    Public Class RDOUserProperty
        Public Property Name As String
        Public Property Type As rdoUserPropertyType
        Public Property Value As Object
    End Class

    Public Class RDOUserProperties
        Friend ReadOnly Liste As New List(Of RDOUserProperty)
        Default Public ReadOnly Property Item(ByVal Name As String) As RDOUserProperty
            Get
                Return Liste.FirstOrDefault(Function(p) String.Equals(p.Name, Name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public Function Add(ByVal Name As String, ByVal Type As rdoUserPropertyType) As RDOUserProperty
            Dim p As New RDOUserProperty With {.Name = Name, .Type = Type}
            Liste.Add(p)
            Return p
        End Function
        Public Sub Remove(ByVal Name As String)
            Liste.RemoveAll(Function(p) String.Equals(p.Name, Name, StringComparison.OrdinalIgnoreCase))
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property
    End Class

    Public Class RDOAttachment
        Friend Donnees As Byte()
        Public Property FileName As String
        Public Sub SaveAsFile(ByVal Path As String)
            File.WriteAllBytes(Path, Donnees)
        End Sub
    End Class

    Public Class RDOAttachments
        Friend ReadOnly Liste As New List(Of RDOAttachment)
        Default Public ReadOnly Property Item(ByVal Index As Object) As RDOAttachment
            Get
                If TypeOf Index Is String Then Return Liste.FirstOrDefault(Function(a) a.FileName = CStr(Index))
                Return Liste(CInt(Index) - 1)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property
    End Class

    Public Class RDOContactItem
        Private mDossier As String
        Private mPhoto As Byte()
        Friend Sub New(ByVal dossier As String)
            mDossier = dossier
        End Sub

        Public Property EntryID As String
        Public Property LastModificationTime As Date
        Public Property FileAs As String
        Public Property LastName As String
        Public Property FirstName As String
        Public Property Title As String
        Public Property Department As String
        Public Property CompanyName As String
        Public Property OfficeLocation As String
        Public Property Profession As String
        Public Property HomeTelephoneNumber As String
        Public Property Home2TelephoneNumber As String
        Public Property BusinessTelephoneNumber As String
        Public Property Business2TelephoneNumber As String
        Public Property MobileTelephoneNumber As String
        Public Property BusinessFaxNumber As String
        Public Property OtherFaxNumber As String
        Public Property PrimaryTelephoneNumber As String
        Public Property Email1Address As String
        Public Property Email1AddressType As String
        Public Property Email2Address As String
        Public Property Email3Address As String
        Public Property WebPage As String
        Public Property BusinessAddressStreet As String
        Public Property BusinessAddressPostalCode As String
        Public Property BusinessAddressCity As String
        Public Property BusinessAddressState As String
        Public Property HomeAddressStreet As String
        Public Property HomeAddressPostalCode As String
        Public Property HomeAddressCity As String
        Public Property HomeAddressState As String
        Public Property OtherAddressStreet As String
        Public Property OtherAddressPostalCode As String
        Public Property OtherAddressCity As String
        Public Property OtherAddressState As String
        Public Property IMAddress As String
        Public Property RTFBody As String
        Public Property Categories As String
        Public Property Sensitivity As rdoSensitivity
        Public Property MailingAddress As String
        Public ReadOnly Property UserProperties As New RDOUserProperties

        ''' <summary>
        ''' This property is read-only here and is built from the first and last names only, whereas
        ''' Outlook's FullName can be assigned and also takes in a middle name and suffix.
        ''' </summary>
        Public ReadOnly Property FullName As String
            Get
                Return String.Join(" ", {FirstName, LastName}.Where(Function(s) Not String.IsNullOrEmpty(s)))
            End Get
        End Property

        Private Shared Function Adresse(ByVal rue As String, ByVal cp As String, ByVal ville As String, ByVal etat As String) As String
            Dim s As String = String.Join(vbCrLf, {rue, String.Join(" ", {cp, ville}.Where(Function(x) Not String.IsNullOrEmpty(x))), etat}.Where(Function(x) Not String.IsNullOrEmpty(x)))
            Return If(s = "", Nothing, s)
        End Function

        ''' <summary>
        ''' This property is read-only here and is put together from the street, postal code, city
        ''' and state fields, whereas Outlook's BusinessAddress can also be assigned.
        ''' </summary>
        Public ReadOnly Property BusinessAddress As String
            Get
                Return Adresse(BusinessAddressStreet, BusinessAddressPostalCode, BusinessAddressCity, BusinessAddressState)
            End Get
        End Property

        Public ReadOnly Property HomeAddress As String
            Get
                Return Adresse(HomeAddressStreet, HomeAddressPostalCode, HomeAddressCity, HomeAddressState)
            End Get
        End Property

        Public ReadOnly Property HasPicture As Boolean
            Get
                Return mPhoto IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Only the contact picture is exposed, in a new collection on each call, so no other
        ''' attachment an Outlook contact can hold exists in this stub.
        ''' </summary>
        Public ReadOnly Property Attachments As RDOAttachments
            Get
                Dim a As New RDOAttachments
                If mPhoto IsNot Nothing Then a.Liste.Add(New RDOAttachment With {.FileName = "ContactPicture.jpg", .Donnees = mPhoto})
                Return a
            End Get
        End Property

        Public Sub AddPicture(ByVal Path As String)
            mPhoto = File.ReadAllBytes(Path)
        End Sub

        Public Sub RemovePicture()
            mPhoto = Nothing
        End Sub

        Private Shared Function Champs() As IEnumerable(Of PropertyInfo)
            Return GetType(RDOContactItem).GetProperties().Where(Function(p) p.CanWrite AndAlso p.Name <> "EntryID")
        End Function

        Public Sub Save()
            If EntryID Is Nothing Then EntryID = Guid.NewGuid().ToString("N").ToUpperInvariant()
            LastModificationTime = Date.Now
            Dim el As New XElement("contact")
            For Each p As PropertyInfo In Champs()
                Dim v As Object = p.GetValue(Me, Nothing)
                If v IsNot Nothing Then el.SetAttributeValue(p.Name, If(TypeOf v Is Date, CDate(v).ToString("o"), v.ToString()))
            Next
            For Each up As RDOUserProperty In UserProperties.Liste
                el.Add(New XElement("UserProperty", New XAttribute("Name", up.Name), New XAttribute("Type", up.Type), If(up.Value Is Nothing, "", up.Value.ToString())))
            Next
            el.Save(IO.Path.Combine(mDossier, EntryID & ".xml"))
            Dim photo As String = IO.Path.Combine(mDossier, EntryID & ".jpg")
            If mPhoto IsNot Nothing Then File.WriteAllBytes(photo, mPhoto) Else If File.Exists(photo) Then File.Delete(photo)
        End Sub

        Public Sub Delete()
            If EntryID Is Nothing Then Return
            For Each ext As String In {".xml", ".jpg"}
                If File.Exists(IO.Path.Combine(mDossier, EntryID & ext)) Then File.Delete(IO.Path.Combine(mDossier, EntryID & ext))
            Next
        End Sub

        Friend Shared Function Charger(ByVal fichier As String) As RDOContactItem
            Dim el As XElement = XElement.Load(fichier)
            Dim c As New RDOContactItem(IO.Path.GetDirectoryName(fichier))
            c.EntryID = IO.Path.GetFileNameWithoutExtension(fichier)
            For Each p As PropertyInfo In Champs()
                Dim a As XAttribute = el.Attribute(p.Name)
                If a Is Nothing Then Continue For
                If p.PropertyType Is GetType(Date) Then
                    p.SetValue(c, Date.Parse(a.Value, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind), Nothing)
                ElseIf p.PropertyType.IsEnum Then
                    p.SetValue(c, [Enum].Parse(p.PropertyType, a.Value), Nothing)
                Else
                    p.SetValue(c, a.Value, Nothing)
                End If
            Next
            For Each u As XElement In el.Elements("UserProperty")
                c.UserProperties.Add(CStr(u.Attribute("Name")), CType([Enum].Parse(GetType(rdoUserPropertyType), CStr(u.Attribute("Type"))), rdoUserPropertyType)).Value = u.Value
            Next
            Dim photo As String = IO.Path.ChangeExtension(fichier, ".jpg")
            If File.Exists(photo) Then c.mPhoto = File.ReadAllBytes(photo)
            Return c
        End Function
    End Class

End Namespace
