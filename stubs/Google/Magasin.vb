' Stand-in for Google's online services (Google.GData.*): the account's contacts, groups, photos,
' calendars and events are kept as XML files in a local folder. The folder is named by the
' environment variable GDATA_STORE, else by the appSettings key "GDataStore" of the program's
' config file, else it is <LocalApplicationData>/GDataStore. One sub-folder per account.
Imports System.Reflection
Imports System.Globalization

Namespace Google.GData.Client

    ''' <summary>Marks a computed member that is not written to the store.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Friend Class NonStockeAttribute
        Inherits Attribute
    End Class

    Friend Class Magasin

        Public Shared ReadOnly Property Racine As String
            Get
                Dim r As String = Environment.GetEnvironmentVariable("GDATA_STORE")
                If String.IsNullOrEmpty(r) Then r = System.Configuration.ConfigurationManager.AppSettings("GDataStore")
                If String.IsNullOrEmpty(r) Then r = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "GDataStore")
                Return r
            End Get
        End Property

        ''' <summary>
        ''' The account name is lower-cased, and both names have each character that is invalid in a
        ''' file name replaced by an underscore. The folder is created when missing, so every call
        ''' also prepares it.
        ''' </summary>
        Public Shared Function Dossier(ByVal compte As String, ByVal collection As String) As String
            Dim nom As String = compte.ToLowerInvariant()
            For Each c As Char In Path.GetInvalidFileNameChars()
                nom = nom.Replace(c, "_"c)
                collection = collection.Replace(c, "_"c)
            Next
            Dim d As String = Path.Combine(Racine, nom, collection)
            Directory.CreateDirectory(d)
            Return d
        End Function

        Public Shared Function NouvelId() As String
            Return Guid.NewGuid().ToString("N").Substring(0, 16)
        End Function

        Public Shared Sub Enregistrer(ByVal entree As Object, ByVal fichier As String)
            Dim el As New XElement("entry", New XAttribute("type", entree.GetType().FullName))
            Ecrire(entree, el)
            el.Save(fichier)
        End Sub

        Public Shared Function Charger(ByVal fichier As String) As Object
            If Not File.Exists(fichier) Then Return Nothing
            Dim el As XElement = XElement.Load(fichier)
            Dim o As Object = Creer(el)
            Lire(o, el)
            Return o
        End Function

        Private Shared Function Creer(ByVal el As XElement) As Object
            Dim t As Type = GetType(Magasin).Assembly.GetType(CStr(el.Attribute("type")), True)
            Return Activator.CreateInstance(t, True)
        End Function

        Private Shared Function Proprietes(ByVal t As Type) As IEnumerable(Of PropertyInfo)
            Return t.GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(
                Function(p) p.CanRead AndAlso p.GetIndexParameters().Length = 0 AndAlso p.GetCustomAttributes(GetType(NonStockeAttribute), True).Length = 0)
        End Function

        Private Shared Function EstSimple(ByVal t As Type) As Boolean
            Return t.IsPrimitive OrElse t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(Date) OrElse t Is GetType(Decimal)
        End Function

        Private Shared Sub Ecrire(ByVal o As Object, ByVal el As XElement)
            For Each p As PropertyInfo In Proprietes(o.GetType())
                Dim v As Object = p.GetValue(o, Nothing)
                If v Is Nothing Then Continue For
                If EstSimple(p.PropertyType) Then
                    ' Dates are written in the round-trip "o" format and other simple values with
                    ' the invariant culture, so Lire can parse them back. A read-only simple
                    ' property is not written.
                    If p.CanWrite Then el.SetAttributeValue(p.Name, If(TypeOf v Is Date, CDate(v).ToString("o"), Convert.ToString(v, CultureInfo.InvariantCulture)))
                ElseIf TypeOf v Is System.Collections.IList Then
                    Dim liste As New XElement(p.Name)
                    For Each item As Object In CType(v, System.Collections.IList)
                        Dim e As New XElement("item", New XAttribute("type", item.GetType().FullName))
                        Ecrire(item, e)
                        liste.Add(e)
                    Next
                    el.Add(liste)
                ElseIf p.PropertyType.Assembly Is GetType(Magasin).Assembly Then
                    Dim e As New XElement(p.Name, New XAttribute("type", v.GetType().FullName))
                    Ecrire(v, e)
                    el.Add(e)
                End If
            Next
        End Sub

        Private Shared Sub Lire(ByVal o As Object, ByVal el As XElement)
            For Each p As PropertyInfo In Proprietes(o.GetType())
                If EstSimple(p.PropertyType) Then
                    Dim a As XAttribute = el.Attribute(p.Name)
                    If a Is Nothing OrElse Not p.CanWrite Then Continue For
                    Dim v As Object
                    If p.PropertyType Is GetType(Date) Then
                        v = Date.Parse(a.Value, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
                    ElseIf p.PropertyType.IsEnum Then
                        v = [Enum].Parse(p.PropertyType, a.Value)
                    Else
                        v = Convert.ChangeType(a.Value, p.PropertyType, CultureInfo.InvariantCulture)
                    End If
                    p.SetValue(o, v, Nothing)
                Else
                    Dim e As XElement = el.Element(p.Name)
                    If e Is Nothing Then Continue For
                    ' A read-only list, such as those of Contact, is cleared and refilled in
                    ' place. A read-only object is filled in place, since neither can be replaced.
                    Dim courant As Object = p.GetValue(o, Nothing)
                    If TypeOf courant Is System.Collections.IList Then
                        Dim liste As System.Collections.IList = CType(courant, System.Collections.IList)
                        liste.Clear()
                        For Each item As XElement In e.Elements("item")
                            Dim x As Object = Creer(item)
                            Lire(x, item)
                            liste.Add(x)
                        Next
                    ElseIf p.CanWrite Then
                        Dim x As Object = Creer(e)
                        Lire(x, e)
                        p.SetValue(o, x, Nothing)
                    ElseIf courant IsNot Nothing Then
                        Lire(courant, e)
                    End If
                End If
            Next
        End Sub
    End Class

End Namespace
