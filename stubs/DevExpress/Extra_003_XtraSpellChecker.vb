' Stand-in for DevExpress.XtraSpellChecker (DevExpress WinForms, not served), the members 003_Messages calls:
' dictionaries load their word lists (one word a line, Hunspell's count line and affix flags dropped); the spell
' checker keeps its options and dictionaries and says whether a word is known.
Imports System.Globalization

Namespace DevExpress.XtraSpellChecker

    Public Enum SpellCheckMode
        AsYouType = 1
    End Enum

    Partial Public Class CheckAsYouTypeOptions
        Public Property CheckControlsInParentContainer As Boolean
    End Class

    ''' <summary>A word list read from a file.</summary>
    Partial Public Class SpellCheckerDictionaryBase
        Public Property Culture As CultureInfo = CultureInfo.CurrentCulture
        Public Property DictionaryPath As String = ""
        Public Property GrammarPath As String = ""
        Public Property AlphabetPath As String = ""
        Public Property Encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Public ReadOnly Property Words As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Overridable Sub Load()
            Words.Clear()
            If DictionaryPath = "" OrElse Not IO.File.Exists(DictionaryPath) Then Exit Sub
            For Each line In IO.File.ReadAllLines(DictionaryPath, Encoding)
                Dim w = line.Split("/"c)(0).Trim
                If w <> "" AndAlso Not w.All(AddressOf Char.IsDigit) Then Words.Add(w)
            Next
        End Sub

        Public Function Contains(word As String) As Boolean
            Return Words.Contains(word)
        End Function
    End Class

    Partial Public Class SpellCheckerDictionary
        Inherits SpellCheckerDictionaryBase
    End Class

    Partial Public Class SpellCheckerOpenOfficeDictionary
        Inherits SpellCheckerDictionaryBase
    End Class

    Partial Public Class HunspellDictionary
        Inherits SpellCheckerDictionaryBase
    End Class

    ''' <summary>The user's own word list: words added are written back to its file.</summary>
    Partial Public Class SpellCheckerCustomDictionary
        Inherits SpellCheckerDictionaryBase
        Public Sub New()
        End Sub
        Public Sub New(path As String, culture As CultureInfo)
            DictionaryPath = path
            Me.Culture = culture
        End Sub
    End Class

    Partial Public Class DictionaryCollection
        Inherits System.Collections.ObjectModel.Collection(Of SpellCheckerDictionaryBase)
    End Class

    Partial Public Class SharedDictionaryStorage
        Inherits Component
        Public ReadOnly Property Dictionaries As New DictionaryCollection
    End Class

    Partial Public Class SpellChecker
        Inherits Component
        Public ReadOnly Property CheckAsYouTypeOptions As New CheckAsYouTypeOptions
        Public Property Culture As CultureInfo = CultureInfo.CurrentCulture
        Public ReadOnly Property Dictionaries As New DictionaryCollection
        Public Property ParentContainer As Control
        Public Property SpellCheckMode As SpellCheckMode

        ''' <summary>Reads the culture saved under the registry key (the options the checker stores).</summary>
        Public Sub RestoreFromRegistry(path As String)
            Try
                Dim v = Microsoft.Win32.Registry.GetValue(path, "Culture", Nothing)
                If v IsNot Nothing Then Culture = New CultureInfo(CStr(v))
            Catch ex As Exception
            End Try
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraSpellChecker.Native
End Namespace
