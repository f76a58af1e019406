''' <summary>
''' Members of the _Reperes interface that Reperes.vb calls or declares without holding them:
''' the lookup by name, the modification and deletion by index, the cursor (intPosition) and the
''' searches by name and by code.
''' </summary>
Partial Public Class Reperes

    ''' <summary>
    ''' The repère named strNomRepere, or Nothing when no repère has that name.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal strNomRepere As String) As Repere
        Get
            Dim intIndex As Integer = IndexDe(strNomRepere)
            If intIndex = -1 Then Return Nothing
            Return CType(Me(intIndex), Repere)
        End Get
    End Property

    ''' <summary>
    ''' Changes the repère at IndexRepere and its row of the table. A name already held by another
    ''' repère is refused. Errors are shown in a message box and give False, as in Ajouter.
    ''' </summary>
    Public Function Modifier(ByVal IndexRepere As Integer, ByVal nom As String, ByVal commentaire As String, ByVal valeur As Double, ByVal IdQuantitatif As Long) As Boolean Implements _Reperes.Modifier
        Try
            Dim monRepere As Repere = CType(Me(IndexRepere), Repere)
            Dim intIndexNom As Integer = Me.IndexDe(nom)
            If intIndexNom <> -1 AndAlso intIndexNom <> IndexRepere Then Throw New Exception("Il existe déjà un repère avec le nom : " & nom & ".")
            Dim DRRepere As DataRow() = m_TableReperes.Select("Nom = '" & Replace(monRepere.Nom, "'", "''") & "'")
            If DRRepere.Length <> 1 Then Throw New Exception("Erreur lors de la recherche du repere.")
            monRepere.Nom = nom
            monRepere.Commentaire = commentaire
            monRepere.Valeur = valeur
            monRepere.IdQuantitatif = IdQuantitatif
            DRRepere(0)("Nom") = monRepere.Nom
            DRRepere(0)("Valeur") = monRepere.Valeur
            DRRepere(0)("Commentaire") = monRepere.Commentaire
            DRRepere(0)("IdQuantitatif") = IdQuantitatif
            TrierSelonLongueurNomRepere()
            Return True
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Impossible de modifier " & nom & " dans la liste des repères." & vbCrLf & vbCrLf & "Motif: " & ex.Message, "Opération impossible")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the repère at intindex and its row, as Supprimer does by name; every failure is
    ''' ignored there too.
    ''' </summary>
    Public Sub Supprimer(ByVal intindex As Integer) Implements _Reperes.Supprimer
        On Error Resume Next
        Supprimer(CType(Me(intindex), Repere).Nom)
    End Sub

    ''' <summary>
    ''' The repère under the cursor. Given an index, the cursor moves there first. Nothing when the
    ''' index or the cursor is outside the list (an index outside the list leaves the cursor).
    ''' </summary>
    Public Function RepereCourant(Optional ByVal intIndexrepere As Integer = -1) As Repere Implements _Reperes.RepereCourant
        If intIndexrepere <> -1 Then
            If intIndexrepere < 0 OrElse intIndexrepere >= Count Then Return Nothing
            intPosition = intIndexrepere
        End If
        If intPosition < 0 OrElse intPosition >= Count Then Return Nothing
        Return CType(Me(intPosition), Repere)
    End Function

    Public Function Premier() As Repere Implements _Reperes.Premier
        intPosition = 0
        Return RepereCourant()
    End Function

    ''' <summary>
    ''' Moves to the next repère. Past the last one it gives Nothing and the cursor stays.
    ''' </summary>
    Public Function Suivant() As Repere Implements _Reperes.Suivant
        If intPosition >= Count - 1 Then Return Nothing
        intPosition += 1
        Return RepereCourant()
    End Function

    ''' <summary>
    ''' Moves to the previous repère. Before the first one it gives Nothing and the cursor stays.
    ''' </summary>
    Public Function Precedent() As Repere Implements _Reperes.Precedent
        If intPosition <= 0 Then Return Nothing
        intPosition -= 1
        Return RepereCourant()
    End Function

    Public Function Dernier() As Repere Implements _Reperes.Dernier
        intPosition = Count - 1
        Return RepereCourant()
    End Function

    ''' <summary>
    ''' Index of the repère named strNomRepere, or -1. Case is ignored, as in the table's
    ''' Select("Nom = ...") that finds a repère's row.
    ''' </summary>
    Public Function IndexDe(ByVal strNomRepere As String) As Integer Implements _Reperes.IndexDe
        For i As Integer = 0 To Count - 1
            If String.Compare(CType(Me(i), Repere).Nom, strNomRepere, True) = 0 Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Index of the repère whose IdCode is strIdCodeRepere, or -1.
    ''' </summary>
    Public Function IndexDeCode(ByVal strIdCodeRepere As String) As Integer Implements _Reperes.IndexDeCode
        For i As Integer = 0 To Count - 1
            If CType(Me(i), Repere).IdCode = strIdCodeRepere Then Return i
        Next
        Return -1
    End Function
End Class
