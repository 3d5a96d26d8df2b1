' Works out the three yearly reporting windows behind a fiscal-period table and renders them as
' Japanese-era month ranges, and also holds several print helpers for this partial class.
' GetFiscalDate turns the current and prior term boundaries into three 12-month windows.
' CalcTermDetail then lays the term lengths over 36 months and asks strMakeDetailTermString to
' format each run of months that share a term. The other helpers share the XlsReport1 report
' object, the connection string gstrCon and gPrtOption: they dump a table to a sheet, set page
' margins, set Flg70Per and build a qualification summary, for which GetQualiDetail calls
' GetWkType once per matching qualification row.
Imports AdvanceSoftware.VBReport8
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Fills varResult(1..3, 1..2) with three consecutive 12-month windows (column 1 is the start,
    ''' column 2 the end), counting back from the current term end KKTo. Only the first row of
    ''' DataMain is read, and nothing is written when the view is empty or KKTo is DBNull.
    ''' </summary>
    Private Sub GetFiscalDate(varResult As Object(,), DataMain As DataView)
        Dim lngLoop1 As Long
        Dim lngLoop2 As Long
        Dim varFiscalterm(5, 2) As Object
        Dim NotMonthEndKessan(5) As Boolean
        Dim varFisicalEndDate As Object = Nothing

        ' varFiscalterm row 0 is the current term and rows 1 to 5 are successively earlier terms;
        ' column 1 holds the from date and column 2 the to date.
        If DataMain.Count > 0 Then

            varFiscalterm(0, 1) = DataMain(0).Item("KKFrom")
            varFiscalterm(0, 2) = DataMain(0).Item("KKTo")

            varFiscalterm(1, 1) = DataMain(0).Item("Zenki1")
            varFiscalterm(1, 2) = DataMain(0).Item("Zenki2")

            varFiscalterm(2, 1) = DataMain(0).Item("ZZenki1")
            varFiscalterm(2, 2) = DataMain(0).Item("ZZenki2")

            varFiscalterm(3, 1) = DataMain(0).Item("ZZZenki1")
            varFiscalterm(3, 2) = DataMain(0).Item("ZZZenki2")

            varFiscalterm(4, 1) = DataMain(0).Item("ZZZZenki1")
            varFiscalterm(4, 2) = DataMain(0).Item("ZZZZenki2")

            varFiscalterm(5, 1) = DataMain(0).Item("ZZZZZenki1")
            varFiscalterm(5, 2) = DataMain(0).Item("ZZZZZenki2")

            ' Walks back through the prior terms and stops at the first missing from date, so
            ' varFisicalEndDate ends up holding the from date of the oldest term in the unbroken
            ' run. If term 1 is missing, it stays Nothing.
            For lngLoop1 = 1 To 5
                If IsNothing(varFiscalterm(lngLoop1, 1)) Or IsDBNull(varFiscalterm(lngLoop1, 1)) Then
                    Exit For
                End If
                varFisicalEndDate = varFiscalterm(lngLoop1, 1)
            Next

            ' Each flag belongs to the varFiscalterm row with the same index. The loop below reads
            ' it only for the term that contains a window end.
            NotMonthEndKessan(0) = DataMain(0).Item("KonkiOmitEOMKessan")
            NotMonthEndKessan(1) = DataMain(0).Item("ZenkiOmitEOMKessan")
            NotMonthEndKessan(2) = DataMain(0).Item("ZZenkiOmitEOMKessan")
            NotMonthEndKessan(3) = DataMain(0).Item("ZZZenkiOmitEOMKessan")
            NotMonthEndKessan(4) = DataMain(0).Item("ZZZZenkiOmitEOMKessan")
            NotMonthEndKessan(5) = DataMain(0).Item("ZZZZZenkiOmitEOMKessan")

            If Not IsDBNull(varFiscalterm(0, 2)) Then

                ' Each window spans 12 months and ends where the next window starts. With KKTo in
                ' month M, window 1 runs from M-12 to M, window 2 from M-24 to M-12 and window 3
                ' from M-36 to M-24.
                varResult(1, 2) = varFiscalterm(0, 2)
                varResult(1, 1) = DateAdd("m", -12, varResult(1, 2))
                varResult(2, 2) = DateAdd("m", -12, varResult(1, 2))
                varResult(2, 1) = DateAdd("m", -12, varResult(1, 1))
                varResult(3, 2) = DateAdd("m", -12, varResult(2, 2))
                varResult(3, 1) = DateAdd("m", -12, varResult(2, 1))

                ' For each window, the first term whose from/to range contains the window end
                ' decides whether the window start moves; windows whose end falls in no term are
                ' left as they are.
                For lngLoop1 = 1 To 3
                    For lngLoop2 = 0 To 5
                        If IsDBNull(varFiscalterm(lngLoop2, 1)) Or IsNothing(varFiscalterm(lngLoop2, 1)) Or IsDBNull(varFiscalterm(lngLoop2, 2)) Or IsNothing(varFiscalterm(lngLoop2, 2)) Or IsDBNull(varResult(lngLoop1, 2)) Or IsNothing(varResult(lngLoop1, 2)) Then
                            Continue For
                        End If

                        If varFiscalterm(lngLoop2, 1) <= varResult(lngLoop1, 2) And varResult(lngLoop1, 2) <= varFiscalterm(lngLoop2, 2) Then
                            ' A False flag moves the start one month later, so a window ending in
                            ' month M starts in month M-11 and covers twelve months counting both
                            ' ends. A True flag leaves it at M-12.
                            If NotMonthEndKessan(lngLoop2) = False Then
                                varResult(lngLoop1, 1) = DateAdd("m", 1, varResult(lngLoop1, 1))
                            End If
                            Exit For
                        End If

                    Next
                Next

                ' Clamps each window start so it is never earlier than the from date of the oldest
                ' prior term found above. Nothing is clamped when no prior term exists.
                For lngLoop1 = 1 To 3
                    If IsDBNull(varResult(lngLoop1, 1)) Or IsNothing(varResult(lngLoop1, 1)) Or IsDBNull(varFisicalEndDate) Or IsNothing(varFisicalEndDate) Then
                        Continue For
                    End If

                    If varResult(lngLoop1, 1) < varFisicalEndDate Then
                        varResult(lngLoop1, 1) = varFisicalEndDate
                    End If
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' lngFiscalTerm(0..5) holds each term's length in months, current term first, and
    ''' blnNotMonthEnd is indexed the same way. For each of the three 12-month blocks, it writes up
    ''' to three period strings to strResult(block, 1..3), one per run of months that belong to the
    ''' same term.
    ''' </summary>
    Private Sub CalcTermDetail(varEndDate As Object, lngFiscalTerm() As Long, blnNotMonthEnd() As Boolean, ByRef strResult(,) As String)
        Dim lngLoop1 As Long
        Dim lngLoop2 As Long
        Dim lngTmpSum As Long
        Dim lngMaxSum As Long
        Dim lngLoopCount As Long
        Dim lngNowMonth As Long
        Dim lngTmpCount As Long
        Dim lngOldMonth As Long
        ' Slots 1 to 36 map each month, counted back from varEndDate, to the index of the term it
        ' falls in, or to -1 once the terms run out. Slot 0 is never written and stays 0.
        Dim datMonthEnd(36) As Long

        '12か月月単位に期の月数を加算
        For lngLoop1 = 0 To 5
            lngTmpSum = lngFiscalTerm(lngLoop1)

            For lngLoop2 = 1 To lngTmpSum
                ' Term lengths that add up to more than 36 months are cut off at 36.
                If lngMaxSum = 36 Then
                    Exit For
                End If

                lngMaxSum = lngMaxSum + 1
                datMonthEnd(lngMaxSum) = lngLoop1
            Next

        Next

        '残りの月を-1
        Do Until lngMaxSum = 36
            ' Any months the terms do not reach get -1, which stops the scan below.
            lngMaxSum = lngMaxSum + 1
            datMonthEnd(lngMaxSum) = -1
        Loop

        ' Block 1 covers months 1-12, block 2 covers 13-24 and block 3 covers 25-36. The run
        ' counter and term tracking restart for each block.
        For lngLoop1 = 1 To 3

            lngTmpCount = 0
            lngOldMonth = 0
            lngLoopCount = 1

            ' With lngFiscalTerm = {6, 12, ...}, block 1 has months 1-6 in term 0 and 7-12 in term
            ' 1. Month 7 closes a 6-month run ending at month 6, and month 12 closes a 6-month run
            ' ending at month 12.
            For lngLoop2 = 1 + (lngLoop1 - 1) * 12 To CLng(lngLoop1 * 12)
                ' lngTmpCount = 0 makes the first month of a block start a run whatever its term
                ' index.
                If lngOldMonth = datMonthEnd(lngLoop2) Or lngTmpCount = 0 Then
                    lngTmpCount = lngTmpCount + 1
                Else
                    ' A change of term closes the run at the previous month, and that month's term
                    ' chooses the month-end flag. A new run of one month starts at the current
                    ' month.
                    lngNowMonth = lngLoop2 - 1
                    strResult(lngLoop1, lngLoopCount) = strMakeDetailTermString(lngNowMonth, lngTmpCount, varEndDate, lngLoopCount, _
                                                                            blnNotMonthEnd(datMonthEnd(lngNowMonth)))
                    lngLoopCount = lngLoopCount + 1
                    lngTmpCount = 1
                    lngOldMonth = datMonthEnd(lngLoop2)
                    If lngOldMonth = -1 Then
                        Exit For
                    End If
                End If

                ' The last month of the block closes whatever run is still open. This can happen
                ' in the same iteration as a term change, with lngLoopCount already at 4, and
                ' strMakeDetailTermString returns an empty string for that row.
                If lngLoop2 = CLng(lngLoop1 * 12) And lngTmpCount <> 0 Then
                    lngNowMonth = lngLoop2
                    strResult(lngLoop1, lngLoopCount) = strMakeDetailTermString(lngNowMonth, lngTmpCount, varEndDate, lngLoopCount, _
                                                                            blnNotMonthEnd(datMonthEnd(lngNowMonth)))
                    lngLoopCount = lngLoopCount + 1
                End If

                lngOldMonth = datMonthEnd(lngLoop2)
                If lngOldMonth = -1 Then
                    Exit For
                End If

                ' At most three runs per block are formatted, and the rest of the block is
                ' skipped.
                If lngLoopCount > 3 Then
                    Exit For
                End If

            Next
        Next
    End Sub

    ''' <summary>
    ''' lngCurrent is the last month of the run counted back from varEndDate, and lngSameTermCount
    ''' is the run length. The result is a "start～end" range in Japanese-era year and month.
    ''' </summary>
    Private Function strMakeDetailTermString(lngCurrent As Long, lngSameTermCount As Long, varEndDate As Object, lngRow As Long, blnNotMonthEnd As Boolean) As String
        Dim cvSeirekiInfo As System.Globalization.CultureInfo
        Dim strResult As String

        cvSeirekiInfo = New Globalization.CultureInfo("ja-JP")
        cvSeirekiInfo.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

        ' Rows past the third give an empty string.
        If lngRow > 3 Then
            strResult = ""
        Else
            ' The end month is varEndDate moved back by lngCurrent - lngSameTermCount months. The
            ' start is moved back by lngCurrent months, plus one month forward when blnNotMonthEnd
            ' is False. With lngCurrent 12, count 12 and flag False, the start is end date minus
            ' 11 months and the end is the end date itself.
            strResult = DateAdd("m", -lngCurrent + IIf(blnNotMonthEnd, 0, 1), varEndDate).ToString("ggyy年M月", cvSeirekiInfo) & "～" & _
                            DateAdd("m", -(lngCurrent - lngSameTermCount), varEndDate).ToString("ggyy年M月", cvSeirekiInfo)
        End If

        strMakeDetailTermString = strResult
    End Function

    ''' <summary>
    ''' Returns True only when B1 or B2 lies inside A1..A2 (both ends inclusive). A B range that
    ''' starts before A1 and ends after A2 gives False.
    ''' </summary>
    Private Function blnCheckOverlapTerm(varDateA1 As Object, varDateA2 As Object, varDateB1 As Object, varDateB2 As Object) As Boolean

        If (varDateA1 <= varDateB1 And varDateB1 <= varDateA2) Or (varDateA1 <= varDateB2 And varDateB2 <= varDateA2) Then
            blnCheckOverlapTerm = True
        Else
            blnCheckOverlapTerm = False
        End If

    End Function
    Private Sub setPrtStrSplit(objItem As Object, intMaxLen As Integer, strExcelColNM As String)
        'intMaxLen＝文字数指定
        '      全角＝１ますに１文字
        '      半角はますの二分の一に１文字として換算すること
        'strExcelColNM＝列名
        Try
            Dim strWk As String = String.Empty
            Dim intLen As Integer = 0

            strWk = mclsCP.gvarNullToEmpty(objItem)
            ' Converts the text to full-width before counting, so each character, including ones
            ' that were half-width, fills one cell.
            strWk = StrConv(strWk, VbStrConv.Wide)
            intLen = strWk.Length

            ' Longer text is cut to intMaxLen characters; empty text writes no cells.
            If intLen > intMaxLen Then intLen = intMaxLen

            ' Character i goes to the cell named by appending i to strExcelColNM, so the cell
            ' names run from strExcelColNM & "1" upward.
            For i = 1 To intLen
                Me.XlsReport1.Cell(strExcelColNM & i.ToString).Value = strWk.Substring(i - 1, 1)
            Next

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Opens the .xls template and writes every row of strTableNM, ordered by ID, to Sheet1,
    ''' starting at A1. objDocument is set, and True returned, only when the report finishes with
    ''' ErrorNo.NoError; exceptions are rethrown.
    ''' </summary>
    Public Function PrintXls_DBTable(ByRef objDocument As Document, strFormFileName As String, strTableNM As String) As Boolean

        Dim cnMain As New OleDb.OleDbConnection
        Dim daTable As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsTable As New DataSet

        Try
            Me.XlsReport1.FileName = gstrFromFilePath & strFormFileName & ".xls"
            Me.XlsReport1.Report.Start()
            Me.XlsReport1.Report.File()

            ' Report.Start, Report.File and Page.Start must run before any Cell call, and Page.End
            ' and Report.End must run after them.
            Me.XlsReport1.Page.Start("Sheet1", "1-999")

            dsTable.Tables.Add("DBTable")

            cnMain.ConnectionString = gstrCon

            ' Closing brackets are removed from the table name so it cannot end the bracketed
            ' identifier early.
            strSQL = "SELECT * FROM [" & Replace(strTableNM, "]", "") & "] ORDER BY ID"

            daTable.SelectCommand = New OleDb.OleDbCommand(strSQL, cnMain)
            daTable.Fill(dsTable.Tables("DBTable"))

            ' The header row at offset row 0 gets the column names. Columns from index 16383
            ' upward get no header.
            For i As Integer = 0 To dsTable.Tables("DBTable").Columns.Count - 1
                If i < 16383 Then
                    Me.XlsReport1.Cell("A1", i, 0).Value = dsTable.Tables("DBTable").Columns(i).ColumnName
                End If
            Next

            ' Data rows start at offset row 1 under the header. Rows from index 1048575 upward and
            ' columns from index 255 upward are not written.
            For intZ As Integer = 0 To dsTable.Tables("DBTable").Rows.Count - 1
                If intZ < 1048575 Then
                    For intX As Integer = 0 To dsTable.Tables("DBTable").Columns.Count - 1
                        If intX < 255 Then
                            Me.XlsReport1.Cell("A1", intX, intZ + 1).Value = mclsCP.gvarNullToEmpty(dsTable.Tables("DBTable").Rows(intZ).Item(intX))
                        End If
                    Next
                End If
            Next

            Me.XlsReport1.Page.End()
            Me.XlsReport1.Report.End()

            If Me.XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = Me.XlsReport1.Document
                PrintXls_DBTable = True
            Else
                PrintXls_DBTable = False
            End If
        Catch ex As Exception
            Throw ex
        Finally

            ' The connection and adapter are disposed on every path, including when an exception
            ' is rethrown.
            cnMain.Dispose()
            daTable.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' Sets gPrtOption.intMarginLeft and intMarginTop for the form in drFromFileList and applies
    ''' them to the page. With blnMarginLocal set they come from a per-form registry value,
    ''' otherwise from the XlsMarginLeft and XlsMarginTop columns.
    ''' </summary>
    Private Sub setMargin(drFromFileList As DataRow)

        Try
            If gPrtOption.blnMarginLocal = True Then

                Dim strKey As String
                Dim str1MMch() As String

                ' Registry.GetValue returns the "0,0" default when the value is missing and
                ' Nothing when the key itself is missing. CStr turns Nothing into an empty string,
                ' which falls to the one-part branch below.
                strKey = CStr(Registry.GetValue(mdlPublicDefinition.gRegKeyBase & "\PrtAdjust\", CStr(drFromFileList("Form")), "0,0"))

                str1MMch = strKey.Split(",")

                ' Only a value with exactly two comma-separated parts is used. Anything else sets
                ' both margins to 0, and a part that is not a number makes CInt throw, which is
                ' rethrown.
                If str1MMch.Length = 2 Then
                    If str1MMch(0) = "0" And str1MMch(1) = "0" Then
                        gPrtOption.intMarginLeft = 0
                        gPrtOption.intMarginTop = 0
                    Else
                        gPrtOption.intMarginLeft = CInt(str1MMch(0))
                        gPrtOption.intMarginTop = CInt(str1MMch(1))
                    End If
                Else
                    gPrtOption.intMarginLeft = 0
                    gPrtOption.intMarginTop = 0
                End If
            Else
                gPrtOption.intMarginLeft = mclsCP.gvarNullToZero(drFromFileList("XlsMarginLeft"))
                gPrtOption.intMarginTop = mclsCP.gvarNullToZero(drFromFileList("XlsMarginTop"))
            End If

            ' The page margin is set only when at least one margin is positive.
            If gPrtOption.intMarginTop > 0 Or gPrtOption.intMarginLeft > 0 Then
                XlsReport1.Page.Attr.Margin(gPrtOption.intMarginLeft, 0, gPrtOption.intMarginTop, _
                                             0, 0, 0)
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' strTotal holds '#'-separated sales totals, and intWorkType picks entry intWorkType - 1, so
    ''' it is 1-based. The method sets Flg70Per=1 on the dvWP rows, in view order, until their
    ''' summed amounts exceed 70% of that total.
    ''' </summary>
    Private Sub SetFlag70Per(dvWP As DataView, intWorkType As Integer, strTotal As String)
        Try
            ' Too few entries, or an entry that is not a decimal, leave the flags untouched.
            Dim strWork() As String = strTotal.Split("#")
            If strWork.Length < intWorkType Then
                Exit Sub
            End If

            Dim decUriage As Decimal
            If Decimal.TryParse(strWork(intWorkType - 1), decUriage) Then

                ' All flags for this company and work type are reset first, using CompanyCD from
                ' the first row, so only the rows marked below end with Flg70Per=1.
                If dvWP.Count > 0 Then
                    mclsCP.Exec_SQL("UPDATE T_WorkProfile SET Flg70Per=0 WHERE CompanyCD=" & _
                                dvWP(0)("CompanyCD").ToString & " AND WorkTypeCD=" & intWorkType.ToString)
                End If
                Dim decSum As Decimal = 0

                ' Only rows whose MotoukeShitauke is 0 or 1 are marked and counted.
                For lngMLoop1 As Integer = 0 To dvWP.Count - 1
                    If CDbl(Nz(dvWP(lngMLoop1)("MotoukeShitauke"), 0)) = 0.0 _
                        OrElse CDbl(Nz(dvWP(lngMLoop1)("MotoukeShitauke"), 0)) = 1.0 Then
                        ' The row is marked before the threshold check, so the row that pushes the
                        ' sum past 70% is marked too. With a total of 1000 and amounts 400, 200
                        ' and 150, the sums are 400, 600 and 750; all three rows are marked and
                        ' the loop then stops.
                        mclsCP.Exec_SQL("UPDATE T_WorkProfile SET Flg70Per=1 WHERE ID=" & dvWP(lngMLoop1)("ID").ToString)

                        '売上70%検查
                        If CBool(Nz(dvWP(lngMLoop1)("WorkProgressFlg"), False)) Then
                            decSum = decSum + CDec(Nz(dvWP(lngMLoop1)("UkeoiWorkProgress"), 0))
                        Else
                            decSum = decSum + CDec(Nz(dvWP(lngMLoop1)("UkeoiExpense"), 0))
                        End If

                        If decUriage * 0.7 < decSum Then
                            Exit For
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' Errors are passed to gErrMsg and not rethrown, so updates already run stay in place.
            gErrMsg("clsPrintDocment - SetFlag70Per", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub
    ''' <summary>
    ''' Builds one string for the staff member with a "(code)name" entry per qualification, followed
    ''' by a space. Codes 1, 2, 3, 4, 64 and 99 also get the work-type short names from GetWkType.
    ''' </summary>
    Private Function GetQualiDetail(intStaffCD As Integer, lngCompanyCD As Long) As String

        Dim cnMain As New OleDb.OleDbConnection
        Dim daTable As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsTable As New DataSet
        Dim prmSQL As OleDb.OleDbParameter
        Dim dtTable As DataTable
        Dim dvData As DataView
        Dim strResult As String = String.Empty
        Dim intTbl As Integer = 0
        Dim strWkCD As String = String.Empty
        Dim strWkType As String = String.Empty

        Try
            cnMain.ConnectionString = gstrCon

            strSQL = "SELECT  T_EngineerQualiDetail.QualiKbnCD,T_QualiKbn.QualiKbn "
            strSQL &= "FROM T_EngineerQualiDetail,T_QualiKbn "
            strSQL &= "WHERE T_EngineerQualiDetail.QualiKbnCD=T_QualiKbn.QualiKbnCD And T_EngineerQualiDetail.EngineerStaffCD= ? "

            daTable.SelectCommand = New OleDb.OleDbCommand(strSQL, cnMain)

            prmSQL = New OleDb.OleDbParameter("@EngineerStaffCD", intStaffCD)
            daTable.SelectCommand.Parameters.Add(prmSQL)

            dsTable.Clear()
            daTable.Fill(dsTable)

            dtTable = dsTable.Tables(0)
            dvData = dtTable.DefaultView

            ' Each code is matched in both its unpadded and its three-digit zero-padded form.
            If dvData.Count > 0 Then
                intTbl = 0
                For intTbl = 0 To dvData.Count - 1
                    If dvData(intTbl)("QualiKbnCD") = "1" Or dvData(intTbl)("QualiKbnCD") = "001" Then
                        strWkCD = "001"
                        strWkType = GetWkType(lngCompanyCD, intStaffCD, 1)
                    ElseIf dvData(intTbl)("QualiKbnCD") = "2" Or dvData(intTbl)("QualiKbnCD") = "002" Then
                        strWkCD = "002"
                        strWkType = GetWkType(lngCompanyCD, intStaffCD, 2)
                    ElseIf dvData(intTbl)("QualiKbnCD") = "3" Or dvData(intTbl)("QualiKbnCD") = "003" Then
                        strWkCD = "003"
                        strWkType = GetWkType(lngCompanyCD, intStaffCD, 3)
                    ElseIf dvData(intTbl)("QualiKbnCD") = "4" Or dvData(intTbl)("QualiKbnCD") = "004" Then
                        strWkCD = "004"
                        strWkType = GetWkType(lngCompanyCD, intStaffCD, 4)
                    ElseIf dvData(intTbl)("QualiKbnCD") = "64" Or dvData(intTbl)("QualiKbnCD") = "064" Then
                        strWkCD = "064"
                        strWkType = GetWkType(lngCompanyCD, intStaffCD, 64)
                    ElseIf dvData(intTbl)("QualiKbnCD") = "99" Or dvData(intTbl)("QualiKbnCD") = "099" Then
                        strWkCD = "099"
                        strWkType = GetWkType(lngCompanyCD, intStaffCD, 99)
                    Else
                        ' Other codes get no work-type suffix.
                        strWkCD = dvData(intTbl)("QualiKbnCD").ToString.PadLeft(3, "0")
                        strWkType = ""
                    End If

                    ' The code in parentheses is the QualiKbnCD value as stored, not the padded
                    ' form set in the branches above.
                    strWkCD = dvData(intTbl)("QualiKbnCD")
                    ' Only the first 10 characters of the qualification name are kept, trimmed.
                    strResult &= "(" & strWkCD & ")" & Trim(Left(dvData(intTbl)("QualiKbn"), 10)) & strWkType & " "
                Next
            End If

        Catch ex As Exception
            ' Errors are logged through gErrMsg, and whatever was built before the failure is
            ' returned.
            gErrMsg("clsPrintDocment - GetQualiDetail", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

        GetQualiDetail = strResult

    End Function

    ''' <summary>
    ''' Returns the concatenated WorkTypeShortNM values for the work types flagged in the staff
    ''' member's WorkExpWorkTypeQuali column that intWT selects. An empty string is returned when
    ''' nothing is flagged or an error occurs.
    ''' </summary>
    Private Function GetWkType(lngCompanyCD As Long, intStaffCD As Integer,
                               intWT As Integer) As String

        Dim strResult As String = String.Empty
        Dim strResult1 As String = String.Empty
        Dim strSQL As String = String.Empty
        Dim intLen As Integer = 0
        Dim strWorkType As String = String.Empty

        Dim cnMain As New OleDb.OleDbConnection
        Dim daTable As New OleDb.OleDbDataAdapter
        Dim dsTable As New DataSet

        Try
            cnMain.ConnectionString = gstrCon

            strSQL = "SELECT WorkExpWorkTypeQuali001,WorkExpWorkTypeQuali002,WorkExpWorkTypeQuali003,WorkExpWorkTypeQuali004,WorkExpWorkTypeQuali064,WorkExpWorkTypeQuali099"
            strSQL &= " FROM T_StaffMst WHERE BelongCompanyCD="
            strSQL &= CStr(lngCompanyCD) & " AND StaffCD=" & CStr(intStaffCD)

            daTable.SelectCommand = New OleDb.OleDbCommand(strSQL, cnMain)
            dsTable.Clear()
            daTable.Fill(dsTable)

            Dim dtTableBu As DataTable = dsTable.Tables(0)
            Dim dvDataBu As DataView = dtTableBu.DefaultView


            If dvDataBu.Count > 0 Then

                ' An intWT outside the six listed codes, or a missing staff row, leaves
                ' strWorkType empty, so no second query runs.
                Select Case intWT
                    Case 1
                        strWorkType = Nz(dvDataBu(0)("WorkExpWorkTypeQuali001"), Nothing)
                    Case 2
                        strWorkType = Nz(dvDataBu(0)("WorkExpWorkTypeQuali002"), Nothing)
                    Case 3
                        strWorkType = Nz(dvDataBu(0)("WorkExpWorkTypeQuali003"), Nothing)
                    Case 4
                        strWorkType = Nz(dvDataBu(0)("WorkExpWorkTypeQuali004"), Nothing)
                    Case 64
                        strWorkType = Nz(dvDataBu(0)("WorkExpWorkTypeQuali064"), Nothing)
                    Case 99
                        strWorkType = Nz(dvDataBu(0)("WorkExpWorkTypeQuali099"), Nothing)
                End Select
            End If


            intLen = strWorkType.Length

            ' Each character position is a work-type code, and any character other than "0"
            ' selects it. For example, "0101" gives the list "2,4".
            For intTbl As Integer = 1 To intLen
                If Mid(strWorkType, intTbl, 1) <> "0" Then
                    ' Position 29 is mapped to code 30; every other position is used as its own
                    ' code.
                    strResult = strResult & IIf(intTbl = 29, 30, intTbl) & ","
                End If
            Next

            ' The trailing comma is dropped before the list goes into the IN clause.
            If Len(strResult) > 0 Then
                strSQL = "SELECT WorkTypeShortNM FROM T_WorkTypeMst WHERE WorkTypeCD IN ("
                strSQL = strSQL & Left(strResult, Len(strResult) - 1) & ")"
                daTable.SelectCommand = New OleDb.OleDbCommand(strSQL, cnMain)
                dsTable.Clear()
                daTable.Fill(dsTable)

                Dim dtTable As DataTable = dsTable.Tables(0)
                Dim dvData As DataView = dtTable.DefaultView

                ' The short names are joined without a separator, in the order the query returns
                ' them.
                If dvData.Count > 0 Then

                    For intTbl As Integer = 0 To dvData.Count - 1
                        strResult1 &= Nz(dvData(intTbl)("WorkTypeShortNM"), Nothing)
                    Next
                End If
            End If

        Catch ex As Exception
            gErrMsg("clsPrintDocment - GetWKType", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

        GetWkType = strResult1

    End Function


End Class
