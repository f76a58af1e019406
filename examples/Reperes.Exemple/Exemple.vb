''' <summary>
''' Short example of the Reperes library (001): a table of two repères is loaded, then each step
''' (add, modify, navigate, find, sort, delete by name and by index, clear) prints the list and the
''' table.
''' </summary>
Module Exemple

    ''' <summary>
    ''' Builds a DataTable of two repères in memory, wraps it in a Reperes list, then prints the
    ''' list and the table after each step.
    ''' </summary>
    Sub Main()
        Dim table As New DataTable("Reperes")
        table.Columns.Add("Id", GetType(Integer))
        table.Columns.Add("Nom", GetType(String))
        table.Columns.Add("Commentaire", GetType(String))
        table.Columns.Add("Valeur", GetType(Double))
        table.Columns.Add("IdQuantitatif", GetType(Long))
        table.Columns.Add("IdIdentifiant", GetType(String))
        table.Rows.Add(1, "Longueur", "Longueur du mur", 12.5, 10, "@¤IDREP1@")
        table.Rows.Add(2, "H", "Hauteur", 2.5, 10, "@¤IDREP2@")
        ' Marks both rows Unchanged, so later edits show in the table as added, modified or
        ' deleted rows.
        table.AcceptChanges()

        Dim liste As New Reperes.Reperes(table)
        Afficher("Chargement de la table", liste, table)

        ' The label "code libre" goes with the last three arguments, 11, False and True.
        liste.Ajouter(New Repere("Largeur", "Largeur de la pièce", 4.2), 11, False, True)
        Afficher("Ajouter ""Largeur"" (code libre)", liste, table)

        ' The row is found by its current name "H" through IndexDe, then modified at that index
        ' with a new name, comment, value and IdQuantitatif 12.
        liste.Modifier(liste.IndexDe("H"), "Hauteur", "Hauteur sous plafond", 2.7, 12)
        Afficher("Modifier ""H"" en ""Hauteur""", liste, table)

        Console.WriteLine("== Navigation")
        Console.WriteLine("   Premier   : " & Nom(liste.Premier()))
        Console.WriteLine("   Suivant   : " & Nom(liste.Suivant()))
        Console.WriteLine("   Dernier   : " & Nom(liste.Dernier()))
        Console.WriteLine("   Précédent : " & Nom(liste.Precedent()))
        Console.WriteLine("   Courant   : " & Nom(liste.RepereCourant()))
        Console.WriteLine()

        Console.WriteLine("== Recherche")
        Console.WriteLine("   IndexDe(""Largeur"")        = " & liste.IndexDe("Largeur"))
        Console.WriteLine("   IndexDeCode(""@¤IDREP1@"")  = " & liste.IndexDeCode("@¤IDREP1@"))
        Console.WriteLine()

        liste.TrierSelonNomRepere()
        Afficher("Trier selon le nom", liste, table)

        liste.TrierSelonLongueurNomRepere()
        Afficher("Trier selon la longueur du nom", liste, table)

        liste.Supprimer("Longueur")
        Afficher("Supprimer ""Longueur""", liste, table)

        liste.Supprimer(0)
        Afficher("Supprimer l'index 0", liste, table)

        liste.Vider()
        Afficher("Vider", liste, table)
    End Sub

    ''' <summary>
    ''' The navigation calls may give Nothing, shown as "(aucun)".
    ''' </summary>
    Private Function Nom(ByVal monRepere As Repere) As String
        If monRepere Is Nothing Then Return "(aucun)"
        Return monRepere.Nom
    End Function

    Private Sub Afficher(ByVal etape As String, ByVal liste As Reperes.Reperes, ByVal table As DataTable)
        Console.WriteLine("== " & etape)
        Console.WriteLine("   Liste (" & liste.Count & ") :")
        ' After Vider, Count is 0, so the loop prints no rows.
        For i As Integer = 0 To liste.Count - 1
            Dim r As Repere = liste(i)
            Console.WriteLine(String.Format("     [{0}] {1,-10} {2,-22} {3,6} {4,3} {5}", i, r.Nom, r.Commentaire, r.Valeur, r.IdQuantitatif, r.IdCode))
        Next
        Console.WriteLine("   Table :")
        For Each row As DataRow In table.Rows
            ' A deleted row throws when its current values are read, so its Id and Nom are read
            ' from the Original version.
            If row.RowState = DataRowState.Deleted Then
                Console.WriteLine("     (supprimée) Id " & row("Id", DataRowVersion.Original) & " " & row("Nom", DataRowVersion.Original))
            Else
                Console.WriteLine(String.Format("     Id {0} {1,-10} {2,-22} {3,6} {4,3} {5}", row("Id"), row("Nom"), row("Commentaire"), row("Valeur"), row("IdQuantitatif"), row("IdIdentifiant")))
            End If
        Next
        Console.WriteLine()
    End Sub
End Module
