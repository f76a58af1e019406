Imports ClosedXML.Excel
Imports System.Xml.Serialization

''' <summary>
''' The jobs of frm_Main, run through the form's own handlers and methods: browse, load, edit and save the
''' spreadsheet; the column mapping; the XML and its upload to the local FTP server (stubs/Ftp/start.sh).
''' </summary>
Public Class FenetrePrincipaleTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own GUID-named folder,
    ''' which Dispose deletes recursively.
    ''' </summary>
    Private ReadOnly m_Dossier As String = Path.Combine(Path.GetTempPath(), "indexbtp_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Fenetre As frm_Main

    Public Sub New()
        Directory.CreateDirectory(m_Dossier)
        m_Fenetre = New frm_Main()
        m_Fenetre.Show()
        ' DoEvents lets the messages queued by Show be handled before a test reads the form's
        ' controls.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is closed and disposed before its working folder is deleted.
        m_Fenetre.Close()
        m_Fenetre.Dispose()
        Directory.Delete(m_Dossier, True)
    End Sub

    ' 2 groups, 3 indices, 4 dates; BT40 has only 2 values; the row after the empty column-A row
    ' must not be read.
    Private Function CreerClasseur() As String
        Dim fichier As String = Path.Combine(m_Dossier, "indexbtp.xlsx")
        Using classeur As New XLWorkbook()
            Dim onglet = classeur.Worksheets.Add("Index")
            Dim lignes As Object()() = {
                New Object() {"Groupe", "Index", "Intitulé", #1/1/2024#, #2/1/2024#, #3/1/2024#, #4/1/2024#},
                New Object() {"Bâtiment", "BT01", "Tous corps d'état", 120.5, 121, 121.7, 122.3},
                New Object() {"Bâtiment", "BT02", "Terrassements", 110, 110.4, 111, 111.9},
                New Object() {"Travaux publics", "BT40", "Chauffage", 130, 131.2},
                New Object() {},
                New Object() {"Hors liste", "BT99", "Après la ligne vide", 1}}
            ' Cells are written with 1-based coordinates (l + 1, c + 1), so lignes(0)(3) becomes
            ' D1. The empty array writes nothing, which leaves row 5 blank.
            For l As Integer = 0 To lignes.Length - 1
                For c As Integer = 0 To lignes(l).Length - 1
                    onglet.Cell(l + 1, c + 1).Value = XLCellValue.FromObject(lignes(l)(c))
                Next
            Next
            classeur.SaveAs(fichier)
        End Using
        Return fichier
    End Function

    Private Function Controle(ByVal nom As String) As Object
        ' Searches nested controls too. Indexing with (0) throws when no control has that name.
        Return m_Fenetre.Controls.Find(nom, True)(0)
    End Function

    Private Function Executer(ByVal nom As String, ParamArray arguments() As Object) As Object
        ' Calls a non-public instance method of frm_Main by name through reflection. Whatever that
        ' method throws arrives wrapped in a TargetInvocationException.
        Return GetType(frm_Main).GetMethod(nom, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m_Fenetre, arguments)
    End Function

    Private Sub Cliquer(ByVal legende As String)
        Dim bouton As DevExpress.XtraEditors.ButtonEdit = Controle("btn_Fichier_xls")
        ' The ButtonEdit's buttons are told apart by Caption. PerformClick raises that button's
        ' click, and First throws if no caption matches.
        bouton.PerformClick(bouton.Properties.Buttons.First(Function(b) b.Caption = legende))
    End Sub

    Private Function Charger(ByVal fichier As String) As DevExpress.XtraSpreadsheet.SpreadsheetControl
        Controle("btn_Fichier_xls").Text = fichier
        Cliquer("charger")
        Return Controle("SpreadsheetControl1")
    End Function

    ' Creer_XML writes <txt_Fichier_Export>.xml beside the program; a rooted name puts it in m_Dossier.
    Private Function CreerXml() As IndexBTP.cls_XML_BTP
        Controle("txt_Fichier_Export").Text = Path.Combine(m_Dossier, "IndexBTP")
        Executer("Creer_XML")
        Using r As New StreamReader(Path.Combine(m_Dossier, "IndexBTP.xml"))
            ' Deserializing into cls_XML_BTP checks that the written file reads back as that type.
            Return CType(New XmlSerializer(GetType(IndexBTP.cls_XML_BTP)).Deserialize(r), IndexBTP.cls_XML_BTP)
        End Using
    End Function

    ' The user picks another workbook in the open dialog of "chercher" (its file name box, then its accept button).
    <Fact>
    Public Sub Parcourir_LeFichierChoisiEstCeluiQuiEstCharge()
        Dim feuille = Charger(CreerClasseur())
        Dim autre As String = Path.Combine(m_Dossier, "autre.xlsx")
        Using classeur As New XLWorkbook()
            classeur.Worksheets.Add("Index").Cell("B2").Value = "BT77"
            classeur.SaveAs(autre)
        End Using
        ' Cliquer("chercher") blocks inside the modal open dialog, but the WinForms timer still
        ' ticks in that dialog's message loop. The handler waits for a visible form other than the
        ' main one that has an AcceptButton, then stops itself.
        Dim minuteur As New Timer With {.Interval = 200}
        AddHandler minuteur.Tick, Sub()
                                      Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x IsNot m_Fenetre AndAlso x.Visible AndAlso x.AcceptButton IsNot Nothing)
                                      If f Is Nothing Then Return
                                      minuteur.Stop()
                                      Dim boites As New List(Of Control) From {f}
                                      ' This is a breadth-first walk: the list grows while it is
                                      ' read by index, and it ends once the index catches up with
                                      ' the count.
                                      For i = 0 To Integer.MaxValue
                                          If i = boites.Count Then Exit For
                                          boites.AddRange(boites(i).Controls.Cast(Of Control))
                                      Next
                                      ' The first editable ComboBox is taken as the dialog's file
                                      ' name box.
                                      boites.OfType(Of ComboBox).First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDown).Text = autre
                                      f.AcceptButton.PerformClick()
                                  End Sub
        minuteur.Start()
        Cliquer("chercher")
        minuteur.Dispose()
        ' Choosing a file only writes its path into the ButtonEdit. Nothing is loaded until
        ' "charger" is clicked again.
        Assert.Equal(autre, Controle("btn_Fichier_xls").Text)
        Cliquer("charger")
        Assert.Equal("BT77", feuille.ActiveWorksheet.Rows(1)(1).DisplayText)
    End Sub

    <Fact>
    Public Sub Classeur_ChargeModifieEtEnregistre()
        Dim fichier As String = CreerClasseur()
        Dim feuille = Charger(fichier)
        ' The indexer takes the column first and then the row, both zero-based. So (1, 2) is B3,
        ' the same cell as Rows(2)(1).
        Assert.Equal("BT02", feuille(1, 2).Value)
        Assert.Equal("BT02", feuille.ActiveWorksheet.Rows(2)(1).DisplayText)

        ' Cell (3, 1) is D2, the first value of BT01. After the edit, Rows(1)(3) and the saved
        ' file's D2 must both read 99.5.
        feuille.CurrentCell = feuille(3, 1)
        feuille.BeginEdit(True)
        feuille.EditingControl.Text = "99.5"
        feuille.EndEdit()
        Assert.Equal(99.5, feuille.ActiveWorksheet.Rows(1)(3).Value.NumericValue)

        Cliquer("save")
        ' Reopening the file with ClosedXML shows that "save" wrote back to the same path and left
        ' the other cells untouched.
        Using classeur As New XLWorkbook(fichier)
            Assert.Equal(99.5, classeur.Worksheet(1).Cell("D2").Value.GetNumber())
            Assert.Equal("Terrassements", classeur.Worksheet(1).Cell("C3").GetText())
        End Using
    End Sub

    <Fact>
    Public Sub FichierAbsent_NEstPasCharge()
        Dim feuille = Charger(CreerClasseur())
        ' A missing path turns the button text red and keeps the previously loaded workbook on
        ' screen.
        Charger(Path.Combine(m_Dossier, "absent.xlsx"))
        Assert.Equal(Color.Red, Controle("btn_Fichier_xls").ForeColor)
        Assert.Equal("BT01", feuille.ActiveWorksheet.Rows(1)(1).DisplayText)
    End Sub

    <Fact>
    Public Sub Xml_ContientLesIndicesEtLeursValeursDatees()
        Charger(CreerClasseur())
        Dim x = CreerXml()

        ' BT99 lies below the blank row and must be absent. BT40 fills only two of the four dated
        ' columns, so it gets two values while BT02 gets all four.
        Assert.Equal({"BT01", "BT02", "BT40"}, x.indexes.Select(Function(i) i.str_Index))
        Assert.Equal({"Bâtiment", "Bâtiment", "Travaux publics"}, x.indexes.Select(Function(i) i.str_Groupe))
        Assert.Equal("Terrassements", x.indexes(1).str_Intitule)
        Assert.Equal({#1/1/2024#, #2/1/2024#, #3/1/2024#, #4/1/2024#}, x.indexes(1).Valeurs.Select(Function(v) v.Date))
        Assert.Equal({110, 110.4, 111, 111.9}, x.indexes(1).Valeurs.Select(Function(v) v.Value))
        Assert.Equal({130, 131.2}, x.indexes(2).Valeurs.Select(Function(v) v.Value))
    End Sub

    <Fact>
    Public Sub Xml_LitLesColonnesDuMappage()
        Charger(CreerClasseur())
        Dim mappage As List(Of cls_Mappage) = CType(Controle("GridControl_Mappage"), DevExpress.XtraGrid.GridControl).DataSource
        ' The Index values are 1-based column numbers. Column 3 (C) becomes str_Index and column 2
        ' (B) becomes str_Intitule. Values start at column 5 (E), which leaves three dates and
        ' only 131.2 for BT40.
        mappage(1).Index = 3
        mappage(2).Index = 2
        mappage(3).Index = 5
        Dim x = CreerXml()

        Assert.Equal("Tous corps d'état", x.indexes(0).str_Index)
        Assert.Equal("BT01", x.indexes(0).str_Intitule)
        Assert.Equal({#2/1/2024#, #3/1/2024#, #4/1/2024#}, x.indexes(0).Valeurs.Select(Function(v) v.Date))
        Assert.Equal({131.2}, x.indexes(2).Valeurs.Select(Function(v) v.Value))
    End Sub

    ' The XML cannot be written: the deploy stops at its message box, with no upload and no completion box.
    <Fact>
    Public Sub Deployer_EchecDuXml_ArreteSansAnnoncerLaFin()
        Charger(CreerClasseur())
        ' The export path points into a folder that does not exist, so writing the XML fails.
        Controle("txt_Fichier_Export").Text = Path.Combine(m_Dossier, "absent", "IndexBTP")
        Dim titres As New List(Of String)
        Dim minuteur As New Timer With {.Interval = 200}
        AddHandler minuteur.Tick, Sub()
                                      ' Every visible modal box other than the main form is
                                      ' recorded in order and closed. A second box for the upload
                                      ' or the completion would lengthen the list.
                                      For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot m_Fenetre AndAlso x.Visible AndAlso x.Modal).ToList
                                          titres.Add(f.Text)
                                          f.Close()
                                      Next
                                  End Sub
        minuteur.Start()
        CType(Controle("btn_Deployer"), DevExpress.XtraEditors.SimpleButton).PerformClick()
        minuteur.Dispose()
        Assert.Equal({"Creer_XML"}, titres)
    End Sub

    ' Behind the licence check of OuvreFTP (Chilkat's UnlockComponent refuses): the test logs in as
    ' OuvreFTP does after it, then runs UploadFTP and FermeFTP as Upload_XML does.
    <Fact>
    Public Sub Xml_EstEnvoyeDansLeDossierFtp()
        Charger(CreerClasseur())
        CreerXml()
        ' The upload is read back straight from disk, four levels above the test assembly under
        ' .run/ftp, in the folder the server exposes as /www/2015/IndexBTP.
        Dim dossier As String = Path.Combine(Path.GetDirectoryName(GetType(FenetrePrincipaleTests).Assembly.Location), "..", "..", "..", "..", ".run", "ftp", "www", "2015", "IndexBTP")
        ' A GUID in the remote name keeps runs apart, and the Finally block removes the file even
        ' when the assertion fails.
        Dim distant As String = "IndexBTP_" & Guid.NewGuid().ToString("N") & ".XML"
        Controle("txt_dossier_ftp").Text = "/www/2015/IndexBTP"
        ' The FTP object is read through reflection as Object, so the property sets and Connect
        ' below are late-bound. Connect returns a Boolean, and LastErrorText becomes the failure
        ' message.
        Dim ftp = GetType(frm_Main).GetField("FTPECIBAT", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m_Fenetre)
        ftp.Hostname = "127.0.0.1:2121"
        ftp.Username = "ftpuser"
        ftp.Password = "ftppass"
        Assert.True(ftp.Connect(), CStr(ftp.LastErrorText))

        ' UploadFTP takes the local path and then the remote file name, and returns True when the
        ' transfer succeeds.
        Assert.True(Executer("UploadFTP", Path.Combine(m_Dossier, "IndexBTP.XML"), distant))
        Executer("FermeFTP")
        Try
            Assert.Equal(File.ReadAllText(Path.Combine(m_Dossier, "IndexBTP.xml")), File.ReadAllText(Path.Combine(dossier, distant)))
        Finally
            File.Delete(Path.Combine(dossier, distant))
        End Try
    End Sub

End Class
