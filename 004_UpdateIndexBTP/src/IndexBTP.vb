Namespace Global.IndexBTP

    ''' <summary>
    ''' The published XML document (XmlSerializer): every index read from the spreadsheet.
    ''' </summary>
    Public Class cls_XML_BTP
        Public indexes As List(Of Index)
    End Class

    ''' <summary>
    ''' One row of the spreadsheet: its group, index code, title and dated values.
    ''' </summary>
    Public Class Index
        Public str_Groupe As String
        Public str_Index As String
        Public str_Intitule As String
        Public Valeurs As List(Of Valeur)
    End Class

    ''' <summary>
    ''' One value of an index, dated by the header row of its column.
    ''' </summary>
    Public Class Valeur
        Public [Date] As Date
        Public Value As Double
    End Class

End Namespace
