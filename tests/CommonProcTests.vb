Imports System.IO
Imports Aldevo
Imports NPOI.HSSF.UserModel

Public Class CommonProcTests

    ' A fresh catalog (made from Apply10.sql by the stand-in) in a new temp folder.
    Private Shared Sub NewCatalog()
        ' A GUID in the name gives each test an empty folder of its own, so no rows from another
        ' test are seen.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cp" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", dir)
    End Sub

    ' Runs act while a modal form named formName is open, hands the form to onOpen, then closes it.
    Private Shared Sub WhileOpen(formName As String, onOpen As Action(Of Form), act As Action)
        ' Runs each time the message loop of the modal form goes idle, so the form is handled
        ' while act waits in ShowDialog.
        Dim handler As EventHandler = Sub(s, e)
                                          ' A copy, since closing forms changes OpenForms.
                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                              If Not f.Visible Then Continue For
                                              ' A message box (an error on the way) is closed so the test ends.
                                              If f.Name = formName Then onOpen(f)
                                              ' Whatever is still visible after onOpen, the named
                                              ' form included, is closed, which lets ShowDialog in
                                              ' act return.
                                              If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                          Next
                                      End Sub
        AddHandler Application.Idle, handler
        Try
            act()
        Finally
            ' Removed even when act throws, so no later test runs this handler.
            RemoveHandler Application.Idle, handler
        End Try
    End Sub

    <Fact>
    Public Sub EraDatesGoThereAndBackAndABadDateIsRefused()
        Dim cp As New clsCommonProc
        ' The two calls fall on either side of the change of era, and each date is named in its
        ' own era.
        Assert.Equal("平成31年04月30日", cp.DatetoJpDateStr(#4/30/2019#))
        Assert.Equal("令和01年05月01日", cp.DatetoJpDateStr(#5/1/2019#))
        Assert.Equal(#5/1/2019#, cp.JpDateStrtoDate("令和01年05月01日"))
        ' A round trip through the era string gives the same date back.
        Assert.Equal(#1/8/1989#, cp.JpDateStrtoDate(cp.DatetoJpDateStr(#1/8/1989#)))
        ' A year, month and day written without leading zeros are read too; the Western form uses
        ' slashes.
        Assert.Equal("2019/05/01", cp.DatetoEuDateStr(cp.JpDateStrtoDate("令和1年5月1日")))
        ' A DBNull date gives an empty string.
        Assert.Equal("", cp.DatetoJpDateStr(DBNull.Value))

        ' The leap day passes only in a leap year; an empty string fails.
        Assert.True(cp.JpDateStrCheck_ResultBoolean("令和02年02月29日"))
        Assert.False(cp.JpDateStrCheck_ResultBoolean("令和03年02月29日"))
        Assert.False(cp.JpDateStrCheck_ResultBoolean(""))
        ' Converting the invalid day throws instead of returning a value.
        Assert.ThrowsAny(Of FormatException)(Sub() cp.JpDateStrtoDate("令和03年02月29日"))
    End Sub

    <Fact>
    Public Sub CityCodeGetsItsCheckDigit()
        Dim cp As New clsCommonProc
        ' The five-digit code gains a sixth digit, its check digit.
        Assert.Equal("131016", cp.CalctCityCD(13101, False))
        ' A code stored as a number loses its leading zero.
        Assert.Equal("011002", cp.CalctCityCD("1100", False))
        ' Zero gives an empty string.
        Assert.Equal("", cp.CalctCityCD(0, False))
    End Sub

    <Fact>
    Public Sub SalesOfThreeYearsAreSpreadOverShortTerms()
        Dim cp As New clsCommonProc
        ' Plain twelve-month terms keep their sales.
        Dim r = cp.Get_KankoudkResultSave(New Long() {12, 12, 12, 12, 12, 12}, New Decimal() {100, 200, 300, 400, 0, 0}, False)
        Assert.Equal(New Decimal() {100, 200, 300}, {r.decSales(1), r.decSales(2), r.decSales(3)})
        Assert.Equal("", r.strCalc(1))
        ' A six-month current term takes half of the year before it.
        r = cp.Get_KankoudkResultSave(New Long() {6, 12, 12, 12, 12, 12}, New Decimal() {60, 125, 240, 360, 0, 0}, True)
        ' The expected figures fit this arithmetic: 60 + 125×6/12 = 122.5, kept as 122; 125×6/12 +
        ' 240×6/12 = 182.5, kept as 182; 240×6/12 + 360×6/12 = 300.
        Assert.Equal(New Decimal() {122, 182, 300}, {r.decSales(1), r.decSales(2), r.decSales(3)})
        ' strCalc marks the first result as apportioned.
        Assert.Equal("按分", r.strCalc(1))
    End Sub

    <Fact>
    Public Sub TypedKanaBecomesTheReadingOfTheWatchedBox()
        Using txt As New TextBox
            ' clsGetKana watches txt and raises Converted with the box as sender.
            Dim kana As New Aldevo.IMEComp.clsGetKana(txt)
            Dim readings As New List(Of String)
            AddHandler kana.Converted, Sub(sender, e)
                                           Assert.Same(txt, sender)
                                           readings.Add(e.FuriganaString)
                                       End Sub
            ' Three changes of text yield two readings in half-width katakana: the reading of the
            ' kana typed before the kanji, and the katakana added at the end.
            txt.Text = "やまだ"
            txt.Text = "山田"
            txt.Text = "山田タロウ"
            Assert.Equal(New String() {"ﾔﾏﾀﾞ", "ﾀﾛｳ"}, readings.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DateBuilderWritesTheChosenEraDateBackToTheBox()
        Dim cp As New clsCommonProc
        Using txt As New TextBox With {.Text = "令和01年05月01日"}
            ' Starts as True, so a False after the OK path shows the call set it.
            Dim blnCancel As Boolean = True
            WhileOpen("frmDateBuilder",
                      Sub(f)
                          ' cmdDayPlus moves the date one day forward before OK writes it back.
                          CType(f.Controls.Find("cmdDayPlus", True)(0), Button).PerformClick()
                          CType(f.Controls.Find("cmdOk", True)(0), Button).PerformClick()
                      End Sub,
                      Sub() cp.Set_DateBuilder(txt, clsCommon.DateBuilderModeEnum._Today, clsCommon.enmObjectType._TextBox, blnCancel, clsCommon.enmCalendarType._JpDateStr))
            Assert.False(blnCancel)
            Assert.Equal("令和01年05月02日", txt.Text)

            ' Cancel leaves the box as it was and reports the cancel through blnCancel.
            WhileOpen("frmDateBuilder", Sub(f) CType(f.Controls.Find("cmdCancel", True)(0), Button).PerformClick(),
                      Sub() cp.Set_DateBuilder(txt, clsCommon.DateBuilderModeEnum._Today, clsCommon.enmObjectType._TextBox, blnCancel, clsCommon.enmCalendarType._JpDateStr))
            Assert.True(blnCancel)
            Assert.Equal("令和01年05月02日", txt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExecDeleteRemovesOnlyTheChosenRow()
        NewCatalog()
        Dim cp As New clsCommonProc
        ' Two rows for the same company, told apart by Title.
        Assert.True(cp.Exec_SQL("INSERT INTO TB_Reissue (BelongCompanyCD, Title) VALUES (1, 'A')"))
        Assert.True(cp.Exec_SQL("INSERT INTO TB_Reissue (BelongCompanyCD, Title) VALUES (1, 'B')"))
        ' Get_MstData returns the ID of the row whose Title is A, or an empty string when none
        ' matches.
        Dim idA As String = cp.Get_MstData("TB_Reissue", "Title", "A", "ID", "", False)
        Assert.NotEqual("", idA)

        cp.Exec_Delete(CLng(idA), "ID", "TB_Reissue")

        Assert.Equal("", cp.Get_MstData("TB_Reissue", "ID", CLng(idA), "Title", "", False))
        ' The other row of the company is untouched.
        Assert.Equal("B", cp.Get_MstData("TB_Reissue", "BelongCompanyCD", 1, "Title", "", False))
    End Sub

    <Fact>
    Public Sub DeletingAStaffTakesOnlyThatStaffsHistoryAlong()
        NewCatalog()
        Dim cp As New clsCommonProc
        cp.Exec_SQL("INSERT INTO TB_StaffMst (StaffCD, BelongCompanyCD, NM) VALUES (7, 1, '宅建 太郎')")
        cp.Exec_SQL("INSERT INTO TB_StaffMst (StaffCD, BelongCompanyCD, NM) VALUES (8, 1, '宅建 花子')")
        cp.Exec_SQL("INSERT INTO TB_HISTORY (StaffCD, JobDescription) VALUES (7, '営業')")
        cp.Exec_SQL("INSERT INTO TB_HISTORY (StaffCD, JobDescription) VALUES (8, '事務')")
        ' The ID of staff code 7; the delete needs both the ID and the code.
        Dim lngID As Long = CLng(cp.Get_MstData("TB_StaffMst", "StaffCD", 7, "ID", "", False))

        ' Removes the staff row by its ID, along with the history rows of code 7 only.
        cp.Exec_Delete_StaffMstRelation(lngID, 7)

        Assert.Equal("", cp.Get_MstData("TB_StaffMst", "StaffCD", 7, "NM", "", False))
        Assert.Equal("", cp.Get_MstData("TB_HISTORY", "StaffCD", 7, "JobDescription", "", False))
        Assert.Equal("宅建 花子", cp.Get_MstData("TB_StaffMst", "StaffCD", 8, "NM", "", False))
        Assert.Equal("事務", cp.Get_MstData("TB_HISTORY", "StaffCD", 8, "JobDescription", "", False))
    End Sub

    <Fact>
    Public Sub ExecPrintFillsTheFormOfTheDocumentRowAndShowsItInTheViewer()
        NewCatalog()
        Dim cp As New clsCommonProc
        ' Bug report 5 is the one ExecPrint is asked for below. The TB_Doc row names the form Z01
        ' with zero margins.
        cp.Exec_SQL("INSERT INTO TB_BUG_REPORT (BUG_ID, Symptom, Operation) VALUES (5, '印刷できない', 1)")
        cp.Exec_SQL("INSERT INTO TB_Doc (Form, DocName, XlsMarginLeft, XlsMarginTop) VALUES ('Z01', '問合せ', 0, 0)")
        cp.Exec_SQL("INSERT INTO TB_UserInfo (UserNM) VALUES ('宅建事務所')")
        ' The inquiry template Z01 in a folder of its own.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cp" & Guid.NewGuid().ToString("N"), "frm")
        Directory.CreateDirectory(dir)
        Using book As New HSSFWorkbook()
            Dim sheet = book.CreateSheet("Sheet1")
            ' Each name is written to column A of its own row of the template.
            Dim names() As String = {"**提出日", "**要望内容", "**内容", "**名称", "**郵便番号", "**住所", "**Tel", "**Fax", "**代表者氏名"}
            For i As Integer = 0 To names.Length - 1
                sheet.CreateRow(i).CreateCell(0).SetCellValue(names(i))
            Next
            Using fs As New FileStream(Path.Combine(dir, "Z01.xls"), FileMode.Create)
                book.Write(fs)
            End Using
        End Using
        ' The print reads the template folder from this global, given with a trailing separator.
        gstrFromFilePath = dir & "\"

        Dim dt As New DataTable("table")
        dt.Columns.Add("Form")
        dt.Columns.Add("DocName")
        Dim dr As DataRow = dt.NewRow
        dr("Form") = "Z01"
        ' The document name contains a space; the viewer's save name has it replaced by an
        ' underscore.
        dr("DocName") = "問合せ 票"

        Dim shown As AdvanceSoftware.VBReport8.ViewerControl = Nothing
        Dim blnRtn As Boolean
        ' The viewer is captured while it is open; WhileOpen then closes the form so ExecPrint
        ' returns.
        WhileOpen("frmPrintViewer", Sub(f) shown = f.Controls.OfType(Of AdvanceSoftware.VBReport8.ViewerControl)().Single(),
                  Sub() blnRtn = cp.ExecPrint(dr, 5, "", False, Nothing, 0))

        Assert.True(blnRtn)
        Assert.NotNull(shown)
        ' The template loaded is named after the row's Form value.
        Assert.Equal("Z01.xls", shown.PrintDocumentName)
        Assert.Equal("問合せ_票", shown.SaveFileName)
    End Sub

End Class
