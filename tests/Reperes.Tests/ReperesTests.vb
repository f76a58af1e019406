''' <summary>
''' Tests of the Reperes library (001): one test a job, then the branches the jobs rest on.
''' </summary>
Public Class ReperesTests

    ''' <summary>A table with the columns the constructor reads; a Nothing name stays DBNull.</summary>
    Private Shared Function Table(ParamArray lignes As Object()()) As DataTable
        ' The column types matter: the tests compare r("Id") with the Integer 4 and
        ' r("IdQuantitatif") with the Long 12L, and Assert.Equal on boxed values fails when the
        ' types differ, even if the numbers match.
        Dim t As New DataTable("Reperes")
        t.Columns.Add("Id", GetType(Integer))
        t.Columns.Add("Nom", GetType(String))
        t.Columns.Add("Commentaire", GetType(String))
        t.Columns.Add("Valeur", GetType(Double))
        t.Columns.Add("IdQuantitatif", GetType(Long))
        t.Columns.Add("IdIdentifiant", GetType(String))
        For Each l As Object() In lignes
            ' Each row array is read by position: Id, Nom, Commentaire, Valeur, IdQuantitatif,
            ' IdIdentifiant. Only the name goes through If(…, DBNull.Value), so a Nothing there
            ' stores DBNull, which is how the unnamed row in Charger_LitLesLignesSansLesRecopier
            ' is built.
            t.Rows.Add(l(0), If(l(1), DBNull.Value), l(2), l(3), l(4), l(5))
        Next
        ' Puts every starting row in the Unchanged state. Later asserts can then tell rows the
        ' library adds (Added) from rows it deletes (Deleted). A deleted row that was still Added
        ' would be removed from the table outright, and SupprimerParNom_RetireLeRepereEtSaLigne
        ' could not read its Deleted state.
        t.AcceptChanges()
        Return t
    End Function

    ''' <summary>
    ''' Three rows with Ids 1 to 3 and names of 1, 8 and 4 letters. The tests expect the list in the
    ''' order "Longueur,Haut,A", longest name first, not in table order.
    ''' </summary>
    Private Shared Function Exemple() As DataTable
        Return Table({1, "A", "un", 1.0, 10L, "@¤IDREP1@"}, {2, "Longueur", "deux", 2.0, 10L, "@¤IDREP2@"}, {3, "Haut", "trois", 3.0, 11L, "@¤IDREP3@"})
    End Function

    ''' <summary>
    ''' Joins the names in the list's enumeration order, so one assert checks both content and
    ''' order.
    ''' </summary>
    Private Shared Function Noms(ByVal liste As Reperes) As String
        Dim s As New List(Of String)
        For Each r As Repere In liste
            s.Add(r.Nom)
        Next
        Return String.Join(",", s)
    End Function

    Private Shared Function Ligne(ByVal t As DataTable, ByVal nom As String) As DataRow
        ' DataTable.Select with a filter returns only current rows and skips rows marked Deleted,
        ' so a deleted row is reported as absent.
        Dim rows As DataRow() = t.Select("Nom = '" & nom & "'")
        ' Nothing when no current row has that name; Assert.Null relies on this to prove a row was
        ' removed.
        If rows.Length = 0 Then Return Nothing
        Return rows(0)
    End Function

    ''' <summary>
    ''' Runs an action that shows the error message box, and closes that box when it opens.
    ''' Returns how many boxes were closed.
    ''' </summary>
    Private Shared Function EnFermantLesMessages(ByVal action As Action) As Integer
        ' Captured and increased by the tick handler below, then read after the action returns.
        Dim fermes As Integer = 0
        ' This is a Windows Forms timer, so its Tick runs on this thread's message loop. A modal
        ' message box runs its own loop, so ticks still fire while action() is blocked inside the
        ' box.
        Dim minuterie As New Timer With {.Interval = 100}
        AddHandler minuterie.Tick, Sub()
                                       ' OpenForms is copied first: closing a form removes it from
                                       ' Application.OpenForms, and changing a collection while
                                       ' looping over it throws.
                                       For Each f As Form In New ArrayList(Application.OpenForms)
                                           ' Both statements after Then belong to the single-line
                                           ' If, so only modal forms are closed and counted. Each
                                           ' tick closes whatever modal boxes are open.
                                           If f.Modal Then f.Close() : fermes += 1
                                       Next
                                   End Sub
        minuterie.Start()
        Try
            action()
        Finally
            minuterie.Stop()
            minuterie.Dispose()
        End Try
        Return fermes
    End Function

    <Fact>
    Public Sub Charger_LitLesLignesSansLesRecopier()
        ' The second row has no name and IdQuantitatif 11.
        Dim t As DataTable = Table({1, "A", "un", 1.0, 10L, "@¤IDREP1@"}, {2, Nothing, "sans nom", 2.0, 11L, "@¤IDREP2@"})
        Dim liste As New Reperes(t)
        ' The test expects the unnamed row to get the name NOMINCONNU1 and to sort before "A",
        ' because its name is longer.
        Assert.Equal("NOMINCONNU1,A", Noms(liste))
        Dim inconnu As Repere = liste("NOMINCONNU1")
        Assert.Equal(2.0, inconnu.Valeur)
        Assert.Equal(11, inconnu.IdQuantitatif)
        Assert.Equal("@¤IDREP2@", inconnu.IdCode)
        ' The table still has exactly two rows, so reading it must add no copies.
        Assert.Equal(2, t.Rows.Count)
    End Sub

    <Fact>
    Public Sub Ajouter_EcritLaListeEtUneLigneDeLaTable()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        ' Adds a repere with IdQuantitatif 12; the test expects True.
        Assert.True(liste.Ajouter(New Repere("Largeur", "quatre", 4.5), 12))
        ' "Largeur" has 7 letters, so it lands between "Longueur" (8) and "Haut" (4): the list
        ' stays ordered by name length, longest first.
        Assert.Equal("Longueur,Largeur,Haut,A", Noms(liste))
        Dim r As DataRow = Ligne(t, "Largeur")
        ' The existing Ids are 1 to 3, so the test expects 3 + 1 = 4.
        Assert.Equal(4, r("Id"))
        Assert.Equal(4.5, r("Valeur"))
        Assert.Equal("quatre", r("Commentaire"))
        Assert.Equal(12L, r("IdQuantitatif"))
        ' Added, not Unchanged, because the table was accepted before the library wrote to it.
        Assert.Equal(DataRowState.Added, r.RowState)
    End Sub

    <Fact>
    Public Sub Ajouter_RefuseUnNomDejaPris()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        ' Starts as True, so Assert.False below proves that Ajouter's own result was assigned.
        Dim resultat As Boolean = True
        ' "haut" differs from the existing "Haut" only by case. The test expects one message box
        ' and a refusal, so names are compared without regard to case.
        Assert.Equal(1, EnFermantLesMessages(Sub() resultat = liste.Ajouter(New Repere("haut"), 12)))
        Assert.False(resultat)
        Assert.Equal(3, liste.Count)
        ' Neither the list nor the table grew.
        Assert.Equal(3, t.Rows.Count)
    End Sub

    <Fact>
    Public Sub Ajouter_PrendLeCodeLibreApresUnTrou()
        ' Codes ending in 1 and 3 are in use; the one ending in 2 is free.
        Dim t As DataTable = Table({1, "A", "", 1.0, 10L, "@¤IDREP1@"}, {2, "B", "", 2.0, 10L, "@¤IDREP3@"})
        Dim liste As New Reperes(t)
        ' With the last two arguments False and True, the test expects the free code ending in 2
        ' to go to "C", both in the list and in the row.
        Assert.True(liste.Ajouter(New Repere("C"), 10, False, True))
        Assert.Equal("@¤IDREP2@", liste("C").IdCode)
        Assert.Equal("@¤IDREP2@", Ligne(t, "C")("IdIdentifiant"))
    End Sub

    <Fact>
    Public Sub Modifier_ChangeLeRepereEtSaLigne()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        ' Renames "A", found at index 2, and changes its other values.
        Assert.True(liste.Modifier(liste.IndexDe("A"), "Profondeur", "cinq", 5.0, 13))
        ' "Profondeur" has 10 letters, so the renamed repere moves to the front.
        Assert.Equal("Profondeur,Longueur,Haut", Noms(liste))
        Assert.Equal(-1, liste.IndexDe("A"))
        Dim r As DataRow = Ligne(t, "Profondeur")
        ' The Id stays 1: the existing row is updated and no new row is added.
        Assert.Equal(1, r("Id"))
        Assert.Equal(5.0, r("Valeur"))
        Assert.Equal("cinq", r("Commentaire"))
        Assert.Equal(13L, r("IdQuantitatif"))
        Assert.Equal(13, liste("Profondeur").IdQuantitatif)
    End Sub

    <Fact>
    Public Sub Modifier_RefuseLeNomDUnAutreRepere()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        Dim resultat As Boolean = True
        ' Renaming "A" to a name another repere already holds must show one box and return False.
        Assert.Equal(1, EnFermantLesMessages(Sub() resultat = liste.Modifier(liste.IndexDe("A"), "Haut", "x", 9.0, 10)))
        Assert.False(resultat)
        Assert.Equal("Longueur,Haut,A", Noms(liste))
        ' The row of "A" keeps its old value.
        Assert.Equal(1.0, Ligne(t, "A")("Valeur"))
        ' Its own name, with other values, is accepted.
        Assert.True(liste.Modifier(liste.IndexDe("Haut"), "Haut", "x", 9.0, 10))
        ' Accepting its own name must also write the new value to the row.
        Assert.Equal(9.0, Ligne(t, "Haut")("Valeur"))
    End Sub

    <Fact>
    Public Sub SupprimerParNom_RetireLeRepereEtSaLigne()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        liste.Supprimer("Haut")
        Assert.Equal("Longueur,A", Noms(liste))
        ' Rows(2) is the row of "Haut". Since it was Unchanged, deleting it marks it Deleted and
        ' keeps it in Rows.
        Assert.Equal(DataRowState.Deleted, t.Rows(2).RowState)
        ' Select("") skips Deleted rows, so 3 - 1 = 2 remain current.
        Assert.Equal(2, t.Select("").Length)
    End Sub

    <Fact>
    Public Sub SupprimerParNom_UnNomAbsentNeRetireRien()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        ' "1" is a String, so this calls the by-name overload, not the by-index one. No repere is
        ' named "1", so nothing is removed.
        liste.Supprimer("1")
        liste.Supprimer("Absent")
        Assert.Equal("Longueur,Haut,A", Noms(liste))
        ' All three rows are still current.
        Assert.Equal(3, t.Select("").Length)
    End Sub

    <Fact>
    Public Sub SupprimerParIndex_RetireLeRepereDeCetIndex()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        ' In the order "Longueur,Haut,A", index 1 is "Haut".
        liste.Supprimer(1)
        Assert.Equal("Longueur,A", Noms(liste))
        Assert.Null(Ligne(t, "Haut"))
        ' Index 5 is past the end of a list of 2; the test expects no exception and no change.
        liste.Supprimer(5)
        Assert.Equal(2, liste.Count)
    End Sub

    <Fact>
    Public Sub Ajouter_ApresLaSuppressionDeLaPremiereLigne_PrendLeMaxPlusUn()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        ' Removes the row with Id 1, leaving Ids 2 and 3 with a count of 2. Count + 1 would give 3
        ' and clash with "Haut"; the maximum plus one gives 4.
        liste.Supprimer("A")
        Assert.True(liste.Ajouter(New Repere("Z"), 10))
        Assert.Equal(4, Ligne(t, "Z")("Id"))
    End Sub

    <Fact>
    Public Sub Vider_VideLaListeLaTableEtLeCurseur()
        Dim t As DataTable = Exemple()
        Dim liste As New Reperes(t)
        ' Moves the cursor to the last item first, so the test shows that Vider also resets the
        ' cursor.
        liste.Dernier()
        liste.Vider()
        Assert.Equal(0, liste.Count)
        ' Rows.Count includes Deleted rows, so 0 means the rows were removed from the table, not
        ' just marked.
        Assert.Equal(0, t.Rows.Count)
        Assert.Null(liste.RepereCourant())
        liste.Ajouter(New Repere("X"), 1)
        Assert.Equal("X", liste.RepereCourant().Nom)
        ' On an empty table, Ids start again at 1.
        Assert.Equal(1, t.Rows(0)("Id"))
    End Sub

    <Fact>
    Public Sub Naviguer_ParcourtLaListe()
        Dim liste As New Reperes(Exemple())
        Assert.Equal("Longueur", liste.Premier().Nom)
        Assert.Equal("Haut", liste.Suivant().Nom)
        Assert.Equal("Haut", liste.RepereCourant().Nom)
        Assert.Equal("A", liste.Dernier().Nom)
        Assert.Equal("Haut", liste.Precedent().Nom)
        ' RepereCourant(0) returns the item at index 0 and moves the cursor there, so the next
        ' Suivant gives "Haut".
        Assert.Equal("Longueur", liste.RepereCourant(0).Nom)
        Assert.Equal("Haut", liste.Suivant().Nom)
    End Sub

    <Fact>
    Public Sub Naviguer_AuDelaDesBoutsRendNothingSansBouger()
        Dim liste As New Reperes(Exemple())
        liste.Dernier()
        ' At the last item, Suivant returns Nothing and the cursor stays on "A".
        Assert.Null(liste.Suivant())
        Assert.Equal("A", liste.RepereCourant().Nom)
        liste.Premier()
        Assert.Null(liste.Precedent())
        Assert.Equal("Longueur", liste.RepereCourant().Nom)
        ' Index 3 equals Count, so it is out of range: Nothing, and the cursor does not move.
        Assert.Null(liste.RepereCourant(3))
        Assert.Equal("Longueur", liste.RepereCourant().Nom)
        ' An empty table gives an empty list, and Premier returns Nothing.
        Assert.Null(New Reperes(Table()).Premier())
    End Sub

    <Fact>
    Public Sub Trouver_ParNomEtParCode()
        Dim liste As New Reperes(Exemple())
        Assert.Equal(1, liste.IndexDe("Haut"))
        ' Name lookup ignores case but needs the whole name ("Hau" is not found).
        Assert.Equal(1, liste.IndexDe("HAUT"))
        Assert.Equal(-1, liste.IndexDe("Hau"))
        ' "A" holds the code ending in 1 and sits last, at index 2.
        Assert.Equal(2, liste.IndexDeCode("@¤IDREP1@"))
        Assert.Equal(-1, liste.IndexDeCode("@¤IDREP9@"))
        Assert.Equal("deux", liste("Longueur").Commentaire)
        Assert.Null(liste("Absent"))
    End Sub

    <Fact>
    Public Sub Trier_SelonLeNomPuisSelonLaLongueur()
        Dim liste As New Reperes(Table({1, "b", "", 1.0, 1L, ""}, {2, "Ccc", "", 1.0, 1L, ""}, {3, "aa", "", 1.0, 1L, ""}))
        liste.TrierSelonNomRepere()
        ' "aa,b,Ccc" means the names are compared without regard to case. By character code,
        ' capital "Ccc" would come first.
        Assert.Equal("aa,b,Ccc", Noms(liste))
        liste.TrierSelonLongueurNomRepere()
        ' By length, longest first: 3, 2 and 1 letters.
        Assert.Equal("Ccc,aa,b", Noms(liste))
    End Sub
End Class
