' Fills an Excel template with the document rows stored under lngID and returns the finished
' workbook through objDocument. The rows are split by ModType into three lists: new (21), old (22)
' and changes (23). Each pass of the While loop writes one page, holding up to 5 new, 8 old and 2
' change entries. The cursors n, m and lngOtherRowCount carry the position from one page to the
' next. The office headcounts are worked out once from the stored belong counts, adjusted by the
' pending rows. XlsReport1 must be driven in the order Report.Start, Report.File, Page.Start …
' Page.End, Report.End, and blnReportOpen records whether Finally still has to close it.
Imports System.Globalization
Imports AdvanceSoftware.VBReport8
Partial Public Class clsPrintDocment

#Region "業務資料XLS"
    ''' <summary>業務資料XLS文書を作成する</summary>
    Public Function PrintXlsC01_0(ByRef objDocument As Document,
                                  ByVal lngCompanyCD As Long,
                                  ByVal strFileName As String,
                                  ByVal lngID As Long) As Boolean

        Dim dtvData As DataView 'データテーブル
        Dim dtvDataNew As DataView 'データテーブル
        Dim dtvDataOld As DataView 'データテーブル
        Dim dtvDataOthers As DataView 'データテーブル

        Dim dtvOffice As DataView 'データテーブル
        Dim dtvOfficeBelongNum As DataView 'データテーブル
        Dim dtvOfficeBelongNumHis As DataView 'データテーブル
        Dim dtvOfficeTradingBelongNum As DataView 'データテーブル
        Dim dtvOfficeTradingBelongNumHis As DataView 'データテーブル

        Dim dtvStaffNew As DataView 'データテーブル
        Dim dtvStaffOld As DataView 'データテーブル
        Dim dtvStaffOthers As DataView 'データテーブル
        Dim dtvStaff As DataView 'データテーブル
        Dim dtvUser As DataView 'データテーブル
        ' Counts all document rows whatever their ModType; only the headcount adjustment loop uses
        ' it.
        Dim lngLastRec As Integer                 '最大レコード番号

        Dim i As Integer = 0
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim z As Integer = 0
        ' m, n and lngOtherRowCount are row cursors into dtvDataOld, dtvDataNew and dtvDataOthers.
        ' They are never reset, so each page resumes where the previous one stopped.
        Dim m As Integer = 0
        Dim n As Integer = 0
        ' Completion flags for the new, old and change sections; the page loop repeats until all
        ' three are True.
        Dim bNew As Boolean = False
        Dim bOld As Boolean = False
        Dim bOth As Boolean = False

        Dim lngNewRec As Integer = 0
        Dim lngOldRec As Integer = 0
        Dim lngOthRec As Integer = 0
        Dim lngOtherRowCount As Integer = 0
        ' These hold the office's staff count and full-time chief count, which are written to
        ' **従事者数 and **専任取引士数 on every page.
        Dim intWorking As Integer = 0
        Dim intIdx As Integer = 0
        ' True while a page is open. Finally reads it to end the page and report after an
        ' exception or an early return.
        Dim blnReportOpen As Boolean = False

        Try
            Dim varException As New ArrayList
            Dim varPropException As New ArrayList

            '印刷条件（プロパティ）の設定
            Dim lngPage As Integer = mdlPublicDefinition.gPrtOption.intPrintCopies
            ' Assigning the Boolean option to a Long turns True into -1 and False into 0, so the
            ' If tests below still act as a plain true/false check.
            Dim ProxyApply As Long = mdlPublicDefinition.gPrtOption.blnProxyApply

            ''１．XLS文書の基本設定
            '   テンプレートファイルの設定
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            '   ユーザーレイアウト使用
            If mdlPublicDefinition.gPrtOption.strUserLayoutName <> String.Empty Then
                '   テンプレートファイルの設定
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & mdlPublicDefinition.gPrtOption.strUserLayoutName
            End If

            '   印刷開始(ExcelInit)
            XlsReport1.Report.Start()

            '   印刷開始(DocInit)
            XlsReport1.Report.File()

            '   １開始(Begin1)
            XlsReport1.Page.Start("Sheet1", "1")
            ' Set as soon as the first page is open, so a cancel or an error from this point on
            ' still closes the page and report in Finally.
            blnReportOpen = True

            'ヘッダー情報取得
            Using blClass As New clsApplication
                ' Margins come from the document settings for strFileName. The same call is
                ' repeated after every Page.Start at the page break below.
                setMargin(blClass.GetTBDocData(strFileName))
            End Using

            Using blClass As New clsApplication

                ' Header mode 0 is written once here; each page written by the loop calls the
                ' header again with mode 4.
                Call Print_HeaderC01(lngCompanyCD, 0)

                'レイアウト
                Call PrintFormalityAgent(strFileName, 1, True)

                dtvUser = blClass.GetUserData(gPrtOption.lngUserInfoID)

                ' The cancel flag is only checked here, before any document rows are read. Exit
                ' Function still runs Finally, which ends the open page and report because
                ' blnReportOpen is True.
                If gPrintCancel = True Then
                    PrintXlsC01_0 = False : Exit Function
                End If

                ' The proxy cells take the first dtvUser row, so user data must exist when the
                ' option is on. The loop writes them again on every page.
                If ProxyApply Then
                    XlsReport1.Cell("**代理人_郵便番号").value = dtvUser(0).Item("ZipCD")
                    XlsReport1.Cell("**代理人_所在地1").value = dtvUser(0).Item("Address1")
                    XlsReport1.Cell("**代理人_所在地2").value = dtvUser(0).Item("Address2")
                    XlsReport1.Cell("**代理人_氏名").value = dtvUser(0).Item("DaihyouNM")
                    XlsReport1.Cell("**代理人_TEL").value = dtvUser(0).Item("TEL")
                    XlsReport1.Cell("**代理人_FAX").value = dtvUser(0).Item("FAX")
                End If

                ' Four separate views of the same lngID data let each one carry its own RowFilter
                ' without affecting the others; dtvData stays unfiltered.
                dtvData = blClass.GetDocData(lngID)
                dtvDataNew = blClass.GetDocData(lngID)
                dtvDataOld = blClass.GetDocData(lngID)
                dtvDataOthers = blClass.GetDocData(lngID)

                ' Rows with any other ModType still count toward lngLastRec but appear in none of
                ' the three sections.
                dtvDataNew.RowFilter = "ModType = 21"
                dtvDataOld.RowFilter = "ModType = 22"
                dtvDataOthers.RowFilter = "ModType = 23"

                lngLastRec = dtvData.Count
                lngNewRec = dtvDataNew.Count
                lngOldRec = dtvDataOld.Count
                lngOthRec = dtvDataOthers.Count

                ' The starting counts come from the office in the first row's Yobi2, so every row
                ' is treated as belonging to that office. With no rows, dtvData(0) throws and the
                ' Catch returns False.
                dtvOfficeBelongNum = blClass.GetOfficeBelongNumData(Nz(dtvData(0).Item("Yobi2"), ""))
                dtvOfficeTradingBelongNum = blClass.GetOfficeTradingBelongNumData(Nz(dtvData(0).Item("Yobi2"), ""))
                ' Each stored count is the first column of the first row of its view.
                intWorking = Nz(dtvOfficeBelongNum(0).Item(0), "")
                intIdx = Nz(dtvOfficeTradingBelongNum(0).Item(0), "")


                ' Adjusts the stored counts by the pending rows. A ModType 21 row whose Yobi4 is
                ' "False" adds one worker, plus one chief if that staff member's
                ' FullTimeTradingChiefFlag is set; a ModType 22 row subtracts the same. Example:
                ' stored 10 workers and 3 chiefs, two new non-chief rows and one old chief row
                ' give 11 and 2.
                For lngCnt1 As Integer = 0 To lngLastRec - 1
                    ' Staff are looked up by the row's Yobi1 and row 0 is read, so every document
                    ' row must match a staff record.
                    dtvStaff = blClass.GetStaffData(Nz(dtvData(lngCnt1).Item("Yobi1"), ""))
                    If Nz(dtvData(lngCnt1).Item("Modtype"), "") = 21 Then
                        If Nz(dtvData(lngCnt1).Item("Yobi4"), "") = "False" Then
                            intWorking += 1
                            If dtvStaff(0).Item("FullTimeTradingChiefFlag") Then
                                intIdx += 1
                            End If
                        End If
                    End If

                    If Nz(dtvData(lngCnt1).Item("Modtype"), "") = 22 Then
                        If Nz(dtvData(lngCnt1).Item("Yobi4"), "") = "False" Then
                            intWorking -= 1
                            If dtvStaff(0).Item("FullTimeTradingChiefFlag") Then
                                intIdx -= 1
                            End If
                        End If
                    End If

                Next

                ' Each pass fills one page. A section that finished earlier leaves its slots blank
                ' on later pages, while the header, counts, office name and proxy cells repeat.
                While bNew = False Or bOld = False Or bOth = False

                    Call Print_HeaderC01(lngCompanyCD, 4)

                    ' The totals are computed once before the loop, so every page shows the same
                    ' figures.
                    XlsReport1.Cell("**従事者数").value = intWorking
                    XlsReport1.Cell("**専任取引士数").value = intIdx

                    ' Uses the same first-row Yobi2 office as the headcount starting point.
                    dtvOffice = blClass.GetOfficeData(dtvData(0).Item("Yobi2"))
                    If dtvOffice.Count > 0 Then
                        XlsReport1.Cell("**事務所の名称").value = Nz(dtvOffice(0).Item("OfficeNM"), "")
                    End If

                    If ProxyApply Then
                        XlsReport1.Cell("**代理人_郵便番号").value = dtvUser(0).Item("ZipCD")
                        XlsReport1.Cell("**代理人_所在地1").value = dtvUser(0).Item("Address1")
                        XlsReport1.Cell("**代理人_所在地2").value = dtvUser(0).Item("Address2")
                        XlsReport1.Cell("**代理人_氏名").value = dtvUser(0).Item("DaihyouNM")
                        XlsReport1.Cell("**代理人_TEL").value = dtvUser(0).Item("TEL")
                        XlsReport1.Cell("**代理人_FAX").value = dtvUser(0).Item("FAX")
                    End If

                    ' The flag guard means a finished section writes nothing on later pages.
                    If bNew = False Then
                        If lngNewRec > 0 Then

                            ' Five slots per page, with the second offset at y*4, so slot 2 lands
                            ' 8 away from the named cell. Once the cursor reaches the end
                            ' mid-page, the remaining slots just set bNew and stay blank.
                            For y = 0 To 4
                                If n = lngNewRec Then
                                    bNew = True
                                Else
                                    dtvStaffNew = blClass.GetStaffData(Nz(dtvDataNew(n).Item("Yobi1"), ""))
                                    ' The birthday is written raw first, then overwritten with the
                                    ' Japanese era form when it is not DBNull.
                                    XlsReport1.Cell("**新_氏名", 0, y * 4).value = Nz(dtvStaffNew(0).Item("NM"), "")
                                    XlsReport1.Cell("**新_証明書番号", 0, y * 4).value = Nz(dtvStaffNew(0).Item("EmployeeNumber2"), "")
                                    XlsReport1.Cell("**新_性別", 0, y * 4).value = Nz(dtvStaffNew(0).Item("Sex"), "")
                                    XlsReport1.Cell("**新_職務内容", 0, y * 4).value = Nz(dtvStaffNew(0).Item("JobType"), "")
                                    XlsReport1.Cell("**新_生年月日", 0, y * 4).value = Nz(dtvStaffNew(0).Item("Birthday"), "")

                                    ' "gg" gives the era name, which is mapped to M, T, S, H or R,
                                    ' and CInt on the two-digit "yy" drops the leading zero.
                                    ' Example: 1990-04-01 is 平成 2, giving "H 2/04/01". An era not
                                    ' listed gives an empty prefix, such as " 2/04/01".
                                    If IsDBNull(dtvStaffNew(0).Item("Birthday")) = False Then
                                        Dim dtTmp As Date = mclsCP.gvarNullToEmpty(dtvStaffNew(0).Item("Birthday"))
                                        Dim strRet As String = String.Empty
                                        Dim jpCalender As CultureInfo = New CultureInfo("ja-JP", True)
                                        jpCalender.DateTimeFormat.Calendar = New JapaneseCalendar()
                                        Select Case dtTmp.ToString("gg", jpCalender)
                                            Case "明治"
                                                strRet = "M"
                                            Case "大正"
                                                strRet = "T"
                                            Case "昭和"
                                                strRet = "S"
                                            Case "平成"
                                                strRet = "H"
                                            Case "令和"
                                                strRet = "R"
                                            Case Else
                                                strRet = ""
                                        End Select
                                        XlsReport1.Cell("**新_生年月日", 0, y * 4).value = strRet & " " & CInt(dtTmp.ToString("yy", jpCalender)) & "/" & dtTmp.ToString("MM", jpCalender) & "/" & dtTmp.ToString("dd", jpCalender)
                                    End If

                                    ' The same era conversion applies to the row's EntryDate,
                                    ' written to **新_従事日.
                                    If IsDBNull(dtvDataNew(n).Item("EntryDate")) = False Then
                                        Dim dtTmp As Date = mclsCP.gvarNullToEmpty(dtvDataNew(n).Item("EntryDate"))
                                        Dim strRet As String = String.Empty
                                        Dim jpCalender As CultureInfo = New CultureInfo("ja-JP", True)
                                        jpCalender.DateTimeFormat.Calendar = New JapaneseCalendar()
                                        Select Case dtTmp.ToString("gg", jpCalender)
                                            Case "明治"
                                                strRet = "M"
                                            Case "大正"
                                                strRet = "T"
                                            Case "昭和"
                                                strRet = "S"
                                            Case "平成"
                                                strRet = "H"
                                            Case "令和"
                                                strRet = "R"
                                            Case Else
                                                strRet = ""
                                        End Select
                                        XlsReport1.Cell("**新_従事日", 0, y * 4).value = strRet & " " & CInt(dtTmp.ToString("yy", jpCalender)) & "/" & dtTmp.ToString("MM", jpCalender) & "/" & dtTmp.ToString("dd", jpCalender)
                                    End If

                                    ' Yobi3 holds an office code; when it is 0 the whole block is
                                    ' skipped and those slot cells stay empty.
                                    Dim lngOfficeCD As Integer = Nz(dtvDataNew(n).Item("Yobi3"), "")
                                    If lngOfficeCD <> 0 Then
                                        dtvOffice = blClass.GetOfficeData(lngOfficeCD)
                                        If dtvOffice.Count > 0 Then
                                            XlsReport1.Cell("**異動_名称", 0, y * 4).value = Nz(dtvOffice(0).Item("OfficeNM"), "")
                                        End If

                                        ' The stored counts of that office are the starting point
                                        ' for the values printed in this slot.
                                        dtvOfficeBelongNumHis = blClass.GetOfficeBelongNumData(lngOfficeCD)
                                        dtvOfficeTradingBelongNumHis = blClass.GetOfficeTradingBelongNumData(lngOfficeCD)
                                        Dim intWorkingHis As Integer = Nz(dtvOfficeBelongNumHis(0).Item(0), "")
                                        Dim intIdxHis As Integer = Nz(dtvOfficeTradingBelongNumHis(0).Item(0), "")

                                        ' Scans every new row, not just this page's. Each row
                                        ' whose Yobi4 is "False" and whose Yobi3 equals the
                                        ' current staff member's OfficeCD lowers the count by one,
                                        ' and lowers the chief count too when that row's staff has
                                        ' FullTimeTradingChiefFlag. Example: stored 6 with two
                                        ' matching rows prints 4.
                                        For lngCnt1 As Integer = 0 To lngNewRec - 1
                                            dtvStaff = blClass.GetStaffData(Nz(dtvDataNew(lngCnt1).Item("Yobi1"), ""))
                                            If Nz(dtvDataNew(lngCnt1).Item("Yobi4"), "") = "False" Then
                                                If dtvDataNew(lngCnt1).Item("Yobi3") = Nz(dtvStaffNew(0).Item("OfficeCD"), "") Then
                                                    intWorkingHis -= 1
                                                    If dtvStaff(0).Item("FullTimeTradingChiefFlag") Then
                                                        intIdxHis -= 1
                                                    End If
                                                End If
                                            End If
                                        Next

                                        dtvOfficeBelongNum = blClass.GetOfficeBelongNumData(lngOfficeCD)
                                        XlsReport1.Cell("**異動_従事者数", 0, y * 4).value = intWorkingHis
                                        dtvOfficeTradingBelongNum = blClass.GetOfficeTradingBelongNumData(lngOfficeCD)
                                        XlsReport1.Cell("**異動_専任取引士数", 0, y * 4).value = intIdxHis
                                    End If

                                    ' The cursor moves only after a row has been written, so the
                                    ' next page starts at the first unwritten row.
                                    n = n + 1
                                End If
                            Next
                        Else
                            bNew = True
                        End If

                        ' Needed when the last row fills the final slot. The in-loop check never
                        ' runs again, so without this bNew would stay False and an empty extra
                        ' page would be opened.
                        If n = lngNewRec Then bNew = True

                    End If

                    If bOld = False Then
                        If lngOldRec > 0 Then
                            ' Eight slots per page: x picks one of two blocks (offset x*57 for the
                            ' name, x*56 for the date) and z the position within it.
                            For x = 0 To 1
                                For z = 0 To 3
                                    ' The same end-of-rows rule as the new section: spare slots
                                    ' only set the flag.
                                    If m = lngOldRec Then
                                        bOld = True
                                    Else
                                        dtvStaffOld = blClass.GetStaffData(Nz(dtvDataOld(m).Item("Yobi1"), ""))
                                        XlsReport1.Cell("**旧_氏名", x * 57, z).value = Nz(dtvStaffOld(0).Item("NM"), "")
                                        ' The date when the staff member stopped working uses the
                                        ' same era conversion on EntryDate.
                                        If IsDBNull(dtvDataOld(m).Item("EntryDate")) = False Then
                                            Dim dtTmp As Date = mclsCP.gvarNullToEmpty(dtvDataOld(m).Item("EntryDate"))
                                            Dim strRet As String = String.Empty
                                            Dim jpCalender As CultureInfo = New CultureInfo("ja-JP", True)
                                            jpCalender.DateTimeFormat.Calendar = New JapaneseCalendar()
                                            Select Case dtTmp.ToString("gg", jpCalender)
                                                Case "明治"
                                                    strRet = "M"
                                                Case "大正"
                                                    strRet = "T"
                                                Case "昭和"
                                                    strRet = "S"
                                                Case "平成"
                                                    strRet = "H"
                                                Case "令和"
                                                    strRet = "R"
                                                Case Else
                                                    strRet = ""
                                            End Select
                                            XlsReport1.Cell("**旧_従事しなくなった日", x * 56, z).value = strRet & " " & CInt(dtTmp.ToString("yy", jpCalender)) & "/" & dtTmp.ToString("MM", jpCalender) & "/" & dtTmp.ToString("dd", jpCalender)
                                        End If
                                        m = m + 1
                                    End If
                                Next
                            Next
                        Else
                            bOld = True
                        End If

                        ' Closes the section when exactly eight rows (or a multiple) were just
                        ' written, so no blank page follows.
                        If m = lngOldRec Then bOld = True

                    End If

                    If bOth = False Then
                        If lngOthRec > 0 Then
                            ' Two slots per page. Both names come from the document row's AftMod
                            ' and BefMod columns, not from the staff record.
                            For i = 0 To 1
                                If lngOtherRowCount = lngOthRec Then
                                    bOth = True
                                Else
                                    dtvStaffOthers = blClass.GetStaffData(Nz(dtvDataOthers(lngOtherRowCount).Item("Yobi1"), ""))
                                    XlsReport1.Cell("**変更_後氏名", 0, i).value = Nz(dtvDataOthers(lngOtherRowCount).Item("AftMod"), "")
                                    XlsReport1.Cell("**変更_前氏名", 0, i).value = Nz(dtvDataOthers(lngOtherRowCount).Item("BefMod"), "")
                                    ' The change date is the row's EntryDate in the same era form.
                                    If IsDBNull(dtvDataOthers(lngOtherRowCount).Item("EntryDate")) = False Then
                                        Dim dtTmp As Date = mclsCP.gvarNullToEmpty(dtvDataOthers(lngOtherRowCount).Item("EntryDate"))
                                        Dim strRet As String = String.Empty
                                        Dim jpCalender As CultureInfo = New CultureInfo("ja-JP", True)
                                        jpCalender.DateTimeFormat.Calendar = New JapaneseCalendar()
                                        Select Case dtTmp.ToString("gg", jpCalender)
                                            Case "明治"
                                                strRet = "M"
                                            Case "大正"
                                                strRet = "T"
                                            Case "昭和"
                                                strRet = "S"
                                            Case "平成"
                                                strRet = "H"
                                            Case "令和"
                                                strRet = "R"
                                            Case Else
                                                strRet = ""
                                        End Select
                                        XlsReport1.Cell("**変更_変更年月日", 0, i).value = strRet & " " & CInt(dtTmp.ToString("yy", jpCalender)) & "/" & dtTmp.ToString("MM", jpCalender) & "/" & dtTmp.ToString("dd", jpCalender)
                                    End If
                                    lngOtherRowCount = lngOtherRowCount + 1
                                End If
                            Next
                        Else
                            bOth = True
                        End If

                        ' Same final-slot check as the other two sections.
                        If lngOtherRowCount = lngOthRec Then bOth = True

                    End If

                    ' A new page is opened only if some section still has rows. Page.End closes
                    ' the current page, Page.Start opens a new one from Sheet1, and the margins
                    ' are applied again.
                    If bNew = False Or bOld = False Or bOth = False Then
                        '１ページ目しか印刷されない場合の対処
                        '２ページ目が必要かを判断

                        'XLS文書の終了(Sheet-Pageの終了)
                        '２開始(Begin2) - 最終ページを閉じてうち１つを開く
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")
                        setMargin(blClass.GetTBDocData(strFileName))

                    End If
                End While

            End Using

            'XLS文書の終了(Page-Reportの終了)
            '２終了(End2)
            blnReportOpen = False
            ' The flag is cleared before these closing calls, so a failure inside them is not
            ' followed by a second close in Finally.
            XlsReport1.Page.End()

            'XLS文書の終了(Report-Docの終了)
            '印刷完了・終了(ExcelClose)
            XlsReport1.Report.End()

            ' The document is returned only when the report shows NoError; otherwise the function
            ' returns False and objDocument is left unassigned.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                'XLS文書情報の返却
                objDocument = XlsReport1.Document
                Return True
            End If
            Return False
        Catch ex As Exception
            ' Only the stack trace is logged and the function returns False; Finally still closes
            ' the page and report if they were open.
            gErrMsg("clsPrintDocment - PrintXlsC01_0", ex.StackTrace, enmErrMsg.errResumeNext, "")

            Return False
        Finally
            ' Runs only after an early cancel return or an exception, because the normal path
            ' cleared the flag before closing.
            If blnReportOpen Then
                XlsReport1.Page.End()
                XlsReport1.Report.End()
            End If
        End Try
    End Function

#End Region

End Class
