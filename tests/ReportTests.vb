Imports System.IO
Imports AdvanceSoftware.VBReport8
Imports NPOI.HSSF.UserModel

' Windows Forms under Mono must not build forms on two threads at once, so test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ReportTests

    ' Writes a one-sheet .xls template whose cells hold the given texts ("A1", "**name", ...), in
    ' a new folder frm under the temp folder, and returns that folder in the code's "\frm\" form.
    Private Shared Function MakeTemplate(name As String, ParamArray cells() As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "rt" & Guid.NewGuid().ToString("N"), "frm")
        Directory.CreateDirectory(dir)
        Using book As New HSSFWorkbook()
            Dim sheet = book.CreateSheet("Sheet1")
            For i As Integer = 0 To cells.Length - 1 Step 2
                Dim ref As New NPOI.SS.Util.CellReference(cells(i))
                Dim row = If(sheet.GetRow(ref.Row), sheet.CreateRow(ref.Row))
                row.CreateCell(ref.Col).SetCellValue(cells(i + 1))
            Next
            Using fs As New FileStream(Path.Combine(dir, name & ".xls"), FileMode.Create)
                book.Write(fs)
            End Using
        End Using
        Return Path.GetDirectoryName(dir) & "\frm\"
    End Function

    <Fact>
    Public Sub PreviewShowsTheReportAndNamesThePrintJobByTheTemplateFile()
        Dim dir As String = MakeTemplate("A4_0501", "B2", "**氏名")
        Dim report As New CellReport With {.FileName = dir & "A4_0501.xls"}
        report.Report.Start()
        report.Report.File()
        report.Page.Start("Sheet1", "1")
        report.Cell("**氏名").Value = "宅建 太郎"
        report.Page.End()
        report.Report.End()
        Assert.Equal(ErrorNo.NoError, report.ErrorNo)

        Using viewer As New Aldevo.frmPrintViewer()
            viewer.ReportDocument = report.Document
            Dim control As ViewerControl = viewer.Controls.OfType(Of ViewerControl)().Single()
            Assert.Same(report.Document, control.Document)
            Assert.Equal("A4_0501.xls", control.PrintDocumentName)
        End Using
    End Sub
End Class
