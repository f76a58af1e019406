''' <summary>
''' Shows in a grid whether maintenance is held for Multidoc, the Bati-C library and Valnenia, each
''' flag asked of the main form given to the constructor. ChargerInfos must be called after
''' construction to fill the grid, and the validate button only closes the window.
''' </summary>
Public Class frmEtatMaintenance

    Dim mfrmPrincipal As frm_Principal


    Private Sub btn_Valider_Click(sender As Object, e As EventArgs) Handles btn_Valider.Click
        Me.Close()
    End Sub

    Sub New(ByVal ofrmPrincipal As frm_Principal)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        mfrmPrincipal = ofrmPrincipal
    End Sub

    ''' <summary>
    ''' Builds one row per product with a Boolean Maintenance column; without a main form nothing is
    ''' loaded, and any exception leaves the grid as it was.
    ''' </summary>
    Friend Sub ChargerInfos()
        Try
            If mfrmPrincipal IsNot Nothing Then
                Dim dt As New DataTable
                dt.Columns.Add("Logiciel")
                dt.Columns.Add("Maintenance", GetType(Boolean))

                Dim row As DataRow = dt.NewRow
                row("Logiciel") = "Multidoc"
                row("Maintenance") = mfrmPrincipal.PossedeMaintenancepourCeLogiciel(Declaration.tLogiciel.MultiDoc)
                dt.Rows.Add(row)

                row = dt.NewRow
                row("Logiciel") = "Bibliothèque Bati-C"
                row("Maintenance") = mfrmPrincipal.PossedeMaintenancepourCeLogiciel(Declaration.tLogiciel.BatiC)
                dt.Rows.Add(row)

                row = dt.NewRow
                row("Logiciel") = "Valnenia"
                row("Maintenance") = mfrmPrincipal.PossedeMaintenancepourCeLogiciel(Declaration.tLogiciel.ValneNia)
                dt.Rows.Add(row)

                GridControl1.DataSource = dt
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
