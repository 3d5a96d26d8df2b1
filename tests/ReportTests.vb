Imports System.IO
Imports AdvanceSoftware.VBReport8
Imports Mono.Data.Sqlite
Imports NPOI.HSSF.UserModel

' Windows Forms under Mono must not build forms on two threads at once, so test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ReportTests

    ' Writes an .xls template whose cells hold the given texts ("A1" or "Sheet2!A1", then the text), in
    ' a new folder frm under the temp folder, and returns that folder in the code's "\frm\" form.
    Private Shared Function MakeTemplate(name As String, ParamArray cells() As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "rt" & Guid.NewGuid().ToString("N"), "frm")
        Directory.CreateDirectory(dir)
        Using book As New HSSFWorkbook()
            book.CreateSheet("Sheet1")
            For i As Integer = 0 To cells.Length - 1 Step 2
                Dim ref As New NPOI.SS.Util.CellReference(cells(i))
                Dim sheet = If(book.GetSheet(If(ref.SheetName, "Sheet1")), book.CreateSheet(ref.SheetName))
                Dim row = If(sheet.GetRow(ref.Row), sheet.CreateRow(ref.Row))
                row.CreateCell(ref.Col).SetCellValue(cells(i + 1))
            Next
            Using fs As New FileStream(Path.Combine(dir, name & ".xls"), FileMode.Create)
                book.Write(fs)
            End Using
        End Using
        Return Path.GetDirectoryName(dir) & "\frm\"
    End Function

    ' The preview (frmPrintViewer) shows the report, and names the print job by the template's file name.
    <Fact>
    Public Sub PreviewShowsTheReportAndNamesThePrintJobByTheTemplateFile()
        Aldevo.gstrFromFilePath = MakeTemplate("A4_0501", "B2", "氏名")
        Dim report As Document = Nothing
        Assert.True(New Aldevo.clsPrintDocment().PrintXls_Mock(report, "A4_0501"))

        Using viewer As New Aldevo.frmPrintViewer()
            viewer.ReportDocument = report
            Dim control As ViewerControl = viewer.Controls.OfType(Of ViewerControl)().Single()
            Assert.Same(report, control.Document)
            Assert.Equal("A4_0501.xls", control.PrintDocumentName)
        End Using
    End Sub

    ' The report of a database table (frmDBBrowserList): column names along row 1, the rows
    ' below, read through the OleDb stand-in from a new Apply10 catalog with its master rows.
    <Fact>
    Public Sub DBTableReportHoldsTheTableRowsUnderTheirColumnNames()
        Dim dbDir As String = Path.Combine(Path.GetTempPath(), "rt" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", dbDir)
        Try
            Aldevo.gstrFromFilePath = MakeTemplate("DBBrowser", "A1", "")
            Dim report As AdvanceSoftware.VBReport8.Document = Nothing
            Assert.True(New Aldevo.clsPrintDocment().PrintXls_DBTable(report, "DBBrowser", "TB_CorporateType"))

            Dim sheet = report.Book.GetSheetAt(0)
            Assert.Equal(1, report.Pages.Count)
            Assert.Equal({"ID", "CorporateCD", "CorporateType", "ShortNM", "CorporateTypeKana"},
                         Enumerable.Range(0, 5).Select(Function(c) sheet.GetRow(0).GetCell(c).StringCellValue))
            Assert.Equal(1, sheet.GetRow(1).GetCell(1).NumericCellValue)
            Assert.Equal("株式会社", sheet.GetRow(1).GetCell(2).StringCellValue)
            Assert.Equal("（有）", sheet.GetRow(2).GetCell(3).StringCellValue)
        Finally
            Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", Nothing)
        End Try
    End Sub

    ' A blank form (frmFormFileList): one page per sheet Sheet1..SheetCnt, each with the row's
    ' margins (millimetres) as its left and top page margins.
    <Fact>
    Public Sub FrameReportHasOnePagePerSheetWithTheFormsMargins()
        Aldevo.gstrFromFilePath = MakeTemplate("A4_4K", "A1", "第一面", "Sheet2!A1", "第二面")
        Aldevo.gPrtOption.blnMarginLocal = False
        Dim docs As New DataTable()
        For Each name As String In {"Form", "SheetCnt", "XlsMarginLeft", "XlsMarginTop"}
            docs.Columns.Add(name)
        Next
        Dim row As DataRow = docs.Rows.Add("A4_4K", 2, 15, 10)

        Dim report As AdvanceSoftware.VBReport8.Document = Nothing
        Assert.True(New Aldevo.clsPrintDocment().PrintXls_Frame(report, row))
        Assert.Equal({"第一面", "第二面"}, report.Pages.Select(Function(p) p.Sheet.GetRow(0).GetCell(0).StringCellValue))
        For Each page In report.Pages
            Assert.Equal(15 / 25.4, page.Sheet.GetMargin(NPOI.SS.UserModel.MarginType.LeftMargin), 6)
            Assert.Equal(10 / 25.4, page.Sheet.GetMargin(NPOI.SS.UserModel.MarginType.TopMargin), 6)
        Next
    End Sub

    ' Without its template the report fails through ErrorNo, and the caller's document stays as passed.
    <Fact>
    Public Sub MissingTemplateFailsTheReportAndLeavesTheDocument()
        Aldevo.gstrFromFilePath = MakeTemplate("A4_0501", "A1", "")
        Dim report As AdvanceSoftware.VBReport8.Document = Nothing
        Assert.False(New Aldevo.clsPrintDocment().PrintXls_Mock(report, "A4_0502"))
        Assert.Null(report)
    End Sub

    ' The apology (始末書, E01) as the 68 PrintXls functions work: its TB_Apology row lands in the
    ' template's "**" marker cells, the date in era form, and a governor's office strikes out the
    ' bureau lines (four lines drawn).
    <Fact>
    Public Sub ApologyReportFillsItsMarkersFromItsDatabaseRow()
        Dim dbDir As String = Path.Combine(Path.GetTempPath(), "rt" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", dbDir)
        Try
            Aldevo.gstrFromFilePath = MakeTemplate("E01", "H3", "**提出日_元号", "I3", "**提出日_年", "J3", "**提出日_月", "K3", "**提出日_日",
                                                   "A5", "**知事", "A6", "**地方整備局長", "C8", "**所在地", "C9", "**商号又は名称",
                                                   "C10", "**役職", "E10", "**代表氏名", "A13", "**内容")
            Using app As New Aldevo.clsApplication
                app.GetTBDocData("E01")
            End Using
            Using con As New SqliteConnection("Data Source=" & Path.Combine(dbDir, "Apply10.db") & ";Journal Mode=WAL")
                con.Open()
                Using cmd As New SqliteCommand("INSERT INTO TB_Apology (ID, Date, Licensee, Sentence, TRN, DaihyouExecutive, Name) VALUES (@ID, @Date, @Licensee, @Sentence, @TRN, @Exec, @Name)", con)
                    cmd.Parameters.AddWithValue("@ID", 7)
                    cmd.Parameters.AddWithValue("@Date", New DateTime(2024, 5, 1))
                    cmd.Parameters.AddWithValue("@Licensee", "東京都知事")
                    cmd.Parameters.AddWithValue("@Sentence", "帳簿の備付けを怠りました。")
                    cmd.Parameters.AddWithValue("@TRN", "株式会社 宅建不動産")
                    cmd.Parameters.AddWithValue("@Exec", "代表取締役")
                    cmd.Parameters.AddWithValue("@Name", "宅建 太郎")
                    cmd.ExecuteNonQuery()
                End Using
            End Using

            Dim report As AdvanceSoftware.VBReport8.Document = Nothing
            Assert.True(New Aldevo.clsPrintDocment().PrintXlsE01(report, 1, "E01", 7))
            Dim sheet = report.Pages(0).Sheet
            Dim text = Function(a As String) As String
                           Dim ref As New NPOI.SS.Util.CellReference(a)
                           Return New NPOI.SS.UserModel.DataFormatter().FormatCellValue(sheet.GetRow(ref.Row).GetCell(ref.Col))
                       End Function
            Assert.Equal({"令和", "6", "5", "1"}, {text("H3"), text("I3"), text("J3"), text("K3")})
            Assert.Equal({"東京都知事", "地方整備局長", "株式会社 宅建不動産", "代表取締役", "宅建 太郎", "帳簿の備付けを怠りました。"},
                         {text("A5"), text("A6"), text("C9"), text("C10"), text("E10"), text("A13")})
            Assert.Equal("", text("C8"))
            Assert.Equal(4, report.Pages(0).Shapes.Count)
        Finally
            Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", Nothing)
        End Try
    End Sub
End Class
