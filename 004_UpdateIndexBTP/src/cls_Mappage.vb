''' <summary>
''' One line of the mapping grid: which spreadsheet column (1-based Index) holds which part of an index.
''' </summary>
Public Class cls_Mappage

    Public Enum tType
        Groupe
        Index
        Intitule
        Valeurs
    End Enum

    Public Property Colonne As String
    Public Property Index As Integer
    Public Property Type As tType

End Class
