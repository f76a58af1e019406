' Keeps an ArrayList of Repere objects in step with a DataTable whose rows carry Id, Nom, Valeur,
' Commentaire, IdQuantitatif and IdIdentifiant, and exposes the collection to COM through the
' _Reperes interface. The constructor loads each table row through Ajouter with the loading flag
' set, so no row is written back. Later Ajouter calls also append a row whose Id comes from
' Chercher_Id_Max. Supprimer removes by name from both the list and the table. After every add or
' removal the list is re-sorted so that the longest names come first.
Imports System.Runtime.InteropServices
''' <summary>
''' Ensemble de Reperes.
''' </summary>
<ClassInterface(ClassInterfaceType.None)> _
Partial Public Class Reperes : Inherits System.Collections.ArrayList : Implements _Reperes
    ''' <summary>
    ''' Position used for navigation; Vider resets it to 0 along with the list.
    ''' </summary>
    Private intPosition As Integer
    ''' <summary>
    ''' Holds the caller's DataTable reference, so rows added or deleted here change that same
    ''' table.
    ''' </summary>
    Private m_TableReperes As DataTable

    ''' <summary>
    ''' Interface pour la classe Reperes.vb
    ''' </summary>
    <ComVisible(True)> _
    Public Interface _Reperes

        <DispId(2)> _
        Function Ajouter(ByVal monRepere As Repere, ByVal IdQuantitatif As Long, Optional ByVal Blnchargement As Boolean = False, Optional ByVal blntrouveIdCode As Boolean = False) As Boolean

        <DispId(3)> _
        Function Modifier(ByVal IndexRepere As Integer, ByVal nom As String, ByVal commentaire As String, ByVal valeur As Double, ByVal IdQuantitatif As Long) As Boolean

        <DispId(4)> _
        Sub Supprimer(ByVal strNomRepere As String)

        <DispId(5)> _
        Sub Supprimer(ByVal intindex As Integer)

        <DispId(6)> _
        Sub Vider()

        <DispId(7)> _
        Function RepereCourant(Optional ByVal intIndexrepere As Integer = -1) As Repere

        <DispId(8)> _
        Function Premier() As Repere

        <DispId(9)> _
        Function Suivant() As Repere

        <DispId(10)> _
        Function Precedent() As Repere

        <DispId(11)> _
        Function Dernier() As Repere

        <DispId(12)> _
        Function IndexDe(ByVal strNomRepere As String) As Integer

        <DispId(13)> _
        Function IndexDeCode(ByVal strIdCodeRepere As String) As Integer

        <DispId(14)> _
        Sub TrierSelonLongueurNomRepere()

        <DispId(15)> _
        Sub TrierSelonNomRepere()

    End Interface

    Public Structure typeRenommage
        Dim AncienId As String
        Dim NouvelId As String
    End Structure
    ''' <summary>
    ''' A Nothing table leaves the collection empty and with no backing table.
    ''' </summary>
    Public Sub New(ByVal maTableReperes As DataTable)
        ' The empty Catch means any row that fails conversion stops the load silently, and the
        ' rows already added are kept.
        Try

            If Not maTableReperes Is Nothing Then
                m_TableReperes = maTableReperes
                If Not maTableReperes Is Nothing Then
                    If maTableReperes.Rows.Count > 0 Then
                        For i As Integer = 0 To (maTableReperes.Rows.Count - 1)
                            ' A null Nom becomes "NOMINCONNU" plus the row index (row 3 gives
                            ' "NOMINCONNU3"), and a null comment becomes "". The final True marks
                            ' this as loading, so Ajouter does not add the row to the table a
                            ' second time. A duplicate name makes Ajouter show a message and
                            ' return False, and the loop goes on.
                            Ajouter(New Repere(IIf(Not maTableReperes.Rows(i)("Nom") Is DBNull.Value, maTableReperes.Rows(i)("Nom").ToString, "NOMINCONNU" & i), IIf(Not maTableReperes.Rows(i)("Commentaire") Is DBNull.Value, maTableReperes.Rows(i)("Commentaire").ToString, ""), maTableReperes.Rows(i)("Valeur"), maTableReperes.Rows(i)("IdIdentifiant")), maTableReperes.Rows(i)("IdQuantitatif"), True)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Function Ajouter(ByVal monRepere As Repere, ByVal IdQuantitatif As Long, Optional ByVal Blnchargement As Boolean = False, Optional ByVal blntrouveIdCode As Boolean = False) As Boolean Implements _Reperes.Ajouter
        Try

            Dim drlignerep As DataRow
            ' The exception is caught below, so the caller gets a message box and False, and
            ' nothing is added.
            If Me.IndexDe(monRepere.Nom) <> -1 Then Throw New Exception("Il existe déjà un repère avec le nom : " & monRepere.Nom & ".")
            ' When requested, this overwrites whatever IdCode the caller set with the first free
            ' generated code.
            If blntrouveIdCode Then monRepere.IdCode = TrouveIdCodeLibre()
            ' The Long argument is narrowed to Integer; an out-of-range value throws and ends in
            ' the False path.
            monRepere.IdQuantitatif = IdQuantitatif
            Add(monRepere)
            ' Re-sorting after every add keeps the longest names first.
            TrierSelonLongueurNomRepere()
            If Not Blnchargement Then
                drlignerep = m_TableReperes.NewRow
                ' The new Id is the largest existing Id plus 1, or 1 for an empty table.
                drlignerep("Id") = Chercher_Id_Max(m_TableReperes)
                drlignerep("Nom") = monRepere.Nom
                drlignerep("Valeur") = monRepere.Valeur
                drlignerep("Commentaire") = monRepere.Commentaire
                drlignerep("IdQuantitatif") = IdQuantitatif
                drlignerep("IdIdentifiant") = monRepere.IdCode
                m_TableReperes.Rows.Add(drlignerep)
            End If
            Return True
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Impossible d'ajouter " & monRepere.Nom & " de la liste des repères." & vbCrLf & vbCrLf & "Motif: " & ex.Message, "Opération impossible")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Tries "@¤IDREP1@", "@¤IDREP2@" and so on, returning the first one IndexDeCode cannot find;
    ''' if codes 1 and 2 exist, it returns "@¤IDREP3@".
    ''' </summary>
    Private Function TrouveIdCodeLibre() As String
        Try
            Dim i As Integer
            Dim strIdCodePattern As String = "@¤IDREP"
            i = 1
            Do While (Me.IndexDeCode(strIdCodePattern & i & "@")) <> -1
                i += 1
            Loop
            Return (strIdCodePattern & i & "@")
        Catch ex As Exception
            Return "@¤IDREP999@"
        End Try

    End Function


    ''' <summary>
    ''' Adds a temporary expression column "MAX(Id) + 1", which gives every row the same value. It
    ''' reads that value from the first row that is not Deleted, because a deleted row's current
    ''' values cannot be read, then drops the column. For Ids 1, 2 and 5 it returns 6. It returns -1
    ''' for a Nothing table, 1 when no row is readable, and 0 (the Integer default) after an
    ''' exception.
    ''' </summary>
    Friend Function Chercher_Id_Max(ByVal Table_Recherche As DataTable) As Integer

        Try


            If Not Table_Recherche Is Nothing Then
                ' A leftover IdMax column is removed first, so that the Add below does not fail on
                ' a duplicate name.
                If Not Table_Recherche.Columns.Item("IdMax") Is Nothing Then Table_Recherche.Columns.Remove("IdMax")
                If Table_Recherche.Rows.Count = 0 Then
                    Return 1
                Else
                    Table_Recherche.Columns.Add(New DataColumn("IdMax", GetType(Integer)))
                    Table_Recherche.Columns.Item("IdMax").Expression = "MAX(Id) + 1 "
                    Dim myId As Integer
                    If Table_Recherche.Rows(0).RowState <> DataRowState.Deleted Then
                        myId = Table_Recherche.Rows(0).Item("IdMax")
                    Else
                        myId = 1
                        For i As Integer = 0 To Table_Recherche.Rows.Count - 1
                            If Table_Recherche.Rows(i).RowState <> DataRowState.Deleted Then
                                myId = Table_Recherche.Rows(i).Item("IdMax")
                                Exit For
                            End If
                        Next
                    End If
                    Table_Recherche.Columns.Remove("IdMax")
                    Return myId
                End If
            Else
                Return -1
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "[Chercher_Id_Max]", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    Public Sub Supprimer(ByVal strNomRepere As String) Implements _Reperes.Supprimer
        ' Every failing statement, including the Throw further down, is skipped, so no error
        ' reaches the caller.
        On Error Resume Next
        Me.Remove(item(strNomRepere))
        TrierSelonLongueurNomRepere()
        ' Single quotes are doubled for the Select filter: "l'axe" becomes 'l''axe'.
        Dim DRRepere As DataRow() = m_TableReperes.Select("Nom = '" & Replace(strNomRepere, "'", "''") & "'")
        If DRRepere.Length = 1 Then
            ' Delete marks a committed row as Deleted, which is why Chercher_Id_Max skips Deleted
            ' rows.
            DRRepere(0).Delete()
        Else
            Throw New Exception("Erreur lors de la recherche du repere.")
        End If
    End Sub

    Public Sub Vider() Implements _Reperes.Vider
        Clear()
        intPosition = 0
        ' Rows.Clear removes the rows outright instead of marking them Deleted.
        m_TableReperes.Rows.Clear()
    End Sub

    Public Sub TrierSelonLongueurNomRepere() Implements _Reperes.TrierSelonLongueurNomRepere
        Dim rc As New RepereComparer
        ' ArrayList.Sort is not stable, so names of equal length may swap order between sorts.
        Sort(rc)
    End Sub

    Public Sub TrierSelonNomRepere() Implements _Reperes.TrierSelonNomRepere
        Dim rc As New RepereComparer2
        Sort(rc)
    End Sub
End Class
Public Class RepereComparer : Implements IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim rep1 As Repere = CType(x, Repere)
        Dim rep2 As Repere = CType(y, Repere)

        ' A shorter first name returns 1, so longer names sort first: for "ABC" against "AB", 3 >
        ' 2 returns -1 and "ABC" leads.
        If rep1.Nom.Length < rep2.Nom.Length Then
            Return 1
        ElseIf rep1.Nom.Length > rep2.Nom.Length Then
            Return -1
        Else
            Return 0
        End If
    End Function
End Class
Public Class RepereComparer2 : Implements IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim rep1 As Repere = CType(x, Repere)
        Dim rep2 As Repere = CType(y, Repere)

        ' Both names are lowered before comparing, so "abc" and "ABC" tie and the ordering is
        ' otherwise ascending.
        If rep1.Nom.ToLower < rep2.Nom.ToLower Then
            Return -1
        ElseIf rep1.Nom.ToLower > rep2.Nom.ToLower Then
            Return 1
        Else
            Return 0
        End If
    End Function
End Class
