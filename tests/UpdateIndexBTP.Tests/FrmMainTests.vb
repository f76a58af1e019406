Imports ClosedXML.Excel
Imports System.Xml.Serialization

''' <summary>
''' The jobs of frm_Main, run through the form's own handlers and methods: load, edit and save the
''' spreadsheet; the column mapping; the XML and its upload to the local FTP server (stubs/Ftp/start.sh).
''' </summary>
Public Class FrmMainTests
    Implements IDisposable

    Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "indexbtp_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_form As frm_Main

    Public Sub New()
        Directory.CreateDirectory(m_dir)
        m_form = New frm_Main()
        m_form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_form.Close()
        m_form.Dispose()
        Directory.Delete(m_dir, True)
    End Sub

    ' 2 groups, 3 indices, 4 dates; BT40 has only 2 values; the row after the empty column-A row
    ' must not be read.
    Private Function MakeSheet() As String
        Dim file As String = Path.Combine(m_dir, "indexbtp.xlsx")
        Using wb As New XLWorkbook()
            Dim ws = wb.Worksheets.Add("Index")
            Dim rows As Object()() = {
                New Object() {"Groupe", "Index", "Intitulé", #1/1/2024#, #2/1/2024#, #3/1/2024#, #4/1/2024#},
                New Object() {"Bâtiment", "BT01", "Tous corps d'état", 120.5, 121, 121.7, 122.3},
                New Object() {"Bâtiment", "BT02", "Terrassements", 110, 110.4, 111, 111.9},
                New Object() {"Travaux publics", "BT40", "Chauffage", 130, 131.2},
                New Object() {},
                New Object() {"Hors liste", "BT99", "Après la ligne vide", 1}}
            For r As Integer = 0 To rows.Length - 1
                For c As Integer = 0 To rows(r).Length - 1
                    ws.Cell(r + 1, c + 1).Value = XLCellValue.FromObject(rows(r)(c))
                Next
            Next
            wb.SaveAs(file)
        End Using
        Return file
    End Function

    Private Function Ctl(ByVal name As String) As Object
        Return m_form.Controls.Find(name, True)(0)
    End Function

    Private Function Run(ByVal name As String, ParamArray args() As Object) As Object
        Return GetType(frm_Main).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m_form, args)
    End Function

    Private Sub Click(ByVal caption As String)
        Dim edit As DevExpress.XtraEditors.ButtonEdit = Ctl("btn_Fichier_xls")
        edit.PerformClick(edit.Properties.Buttons.First(Function(b) b.Caption = caption))
    End Sub

    Private Function Load(ByVal file As String) As DevExpress.XtraSpreadsheet.SpreadsheetControl
        Ctl("btn_Fichier_xls").Text = file
        Click("charger")
        Return Ctl("SpreadsheetControl1")
    End Function

    ' Creer_XML writes <txt_Fichier_Export>.xml beside the program; a rooted name puts it in m_dir.
    Private Function CreateXml() As IndexBTP.cls_XML_BTP
        Ctl("txt_Fichier_Export").Text = Path.Combine(m_dir, "IndexBTP")
        Run("Creer_XML")
        Using r As New StreamReader(Path.Combine(m_dir, "IndexBTP.xml"))
            Return CType(New XmlSerializer(GetType(IndexBTP.cls_XML_BTP)).Deserialize(r), IndexBTP.cls_XML_BTP)
        End Using
    End Function

    <Fact>
    Public Sub Load_edit_and_save_the_spreadsheet()
        Dim file As String = MakeSheet()
        Dim sheet = Load(file)
        Assert.Equal("BT02", sheet(1, 2).Value)
        Assert.Equal("BT02", sheet.ActiveWorksheet.Rows(2)(1).DisplayText)

        sheet.CurrentCell = sheet(3, 1)
        sheet.BeginEdit(True)
        sheet.EditingControl.Text = "99.5"
        sheet.EndEdit()
        Assert.Equal(99.5, sheet.ActiveWorksheet.Rows(1)(3).Value.NumericValue)

        Click("save")
        Using wb As New XLWorkbook(file)
            Assert.Equal(99.5, wb.Worksheet(1).Cell("D2").Value.GetNumber())
            Assert.Equal("Terrassements", wb.Worksheet(1).Cell("C3").GetText())
        End Using
    End Sub

    <Fact>
    Public Sub A_missing_file_is_not_loaded()
        Dim sheet = Load(MakeSheet())
        Load(Path.Combine(m_dir, "absent.xlsx"))
        Assert.Equal(Color.Red, Ctl("btn_Fichier_xls").ForeColor)
        Assert.Equal("BT01", sheet.ActiveWorksheet.Rows(1)(1).DisplayText)
    End Sub

    <Fact>
    Public Sub The_xml_holds_the_indices_with_their_dated_values()
        Load(MakeSheet())
        Dim x = CreateXml()

        Assert.Equal({"BT01", "BT02", "BT40"}, x.indexes.Select(Function(i) i.str_Index))
        Assert.Equal({"Bâtiment", "Bâtiment", "Travaux publics"}, x.indexes.Select(Function(i) i.str_Groupe))
        Assert.Equal("Terrassements", x.indexes(1).str_Intitule)
        Assert.Equal({#1/1/2024#, #2/1/2024#, #3/1/2024#, #4/1/2024#}, x.indexes(1).Valeurs.Select(Function(v) v.Date))
        Assert.Equal({110, 110.4, 111, 111.9}, x.indexes(1).Valeurs.Select(Function(v) v.Value))
        Assert.Equal({130, 131.2}, x.indexes(2).Valeurs.Select(Function(v) v.Value))
    End Sub

    <Fact>
    Public Sub The_xml_reads_the_columns_of_the_mapping()
        Load(MakeSheet())
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(Ctl("GridControl_Mappage"), DevExpress.XtraGrid.GridControl).MainView
        view.SetRowCellValue(1, "Index", 3)
        view.SetRowCellValue(2, "Index", 2)
        view.SetRowCellValue(3, "Index", 5)
        Dim x = CreateXml()

        Assert.Equal("Tous corps d'état", x.indexes(0).str_Index)
        Assert.Equal("BT01", x.indexes(0).str_Intitule)
        Assert.Equal({#2/1/2024#, #3/1/2024#, #4/1/2024#}, x.indexes(0).Valeurs.Select(Function(v) v.Date))
        Assert.Equal({131.2}, x.indexes(2).Valeurs.Select(Function(v) v.Value))
    End Sub

    ' Behind the licence check of OuvreFTP (Chilkat's UnlockComponent refuses): the test logs in as
    ' OuvreFTP does after it, then runs UploadFTP and FermeFTP as Upload_XML does.
    <Fact>
    Public Sub The_xml_is_uploaded_to_the_ftp_folder()
        Load(MakeSheet())
        CreateXml()
        Dim folder As String = Path.Combine(Path.GetDirectoryName(GetType(FrmMainTests).Assembly.Location), "..", "..", "..", "..", ".run", "ftp", "www", "2015", "IndexBTP")
        Dim remote As String = "IndexBTP_" & Guid.NewGuid().ToString("N") & ".XML"
        Ctl("txt_dossier_ftp").Text = "/www/2015/IndexBTP"
        Dim ftp = GetType(frm_Main).GetField("FTPECIBAT", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m_form)
        ftp.Hostname = "127.0.0.1:2121"
        ftp.Username = "ftpuser"
        ftp.Password = "ftppass"
        Assert.True(ftp.Connect(), CStr(ftp.LastErrorText))

        Assert.True(Run("UploadFTP", Path.Combine(m_dir, "IndexBTP.XML"), remote))
        Run("FermeFTP")
        Try
            Assert.Equal(File.ReadAllText(Path.Combine(m_dir, "IndexBTP.xml")), File.ReadAllText(Path.Combine(folder, remote)))
        Finally
            File.Delete(Path.Combine(folder, remote))
        End Try
    End Sub

End Class
