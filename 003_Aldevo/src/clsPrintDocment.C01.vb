' Fills an Excel report template through VBReport8 for one document ID and hands the finished
' document back to the caller through the ByRef parameter. It picks the template file, writes
' header and agent cells, then reads the document's detail rows as one unfiltered view plus three
' views filtered by ModType 21, 22 and 23. Office headcounts are adjusted from those rows before
' printing. A loop then fills one page per pass, with up to five type-21 rows, eight type-22 rows
' and two type-23 rows per page, and opens a new page while any of the three lists still has rows
' left. It returns True only when the report object ends with no error.
Imports AdvanceSoftware.VBReport8
Imports System.Data.SqlClient

Partial Public Class clsPrintDocment

    'クラス共通処理

    'Excel帳票オブジェクト - 01

    Public Function PrintXlsC01(ByRef objDocument As Document, lngCompanyCD As Long, strFileName As String, lngID As Long) As Boolean
        ' Any exception in the whole build is logged by the Catch at the end, and the function
        ' returns False without touching objDocument.
        Try
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim k As Integer = 0
            ' TYPE1, ReportSuji2 and ReportSuji3 hold the row counts of the three lists; flg1 to
            ' flg3 mark a list as fully printed; docindex1 to docindex3 are the next row to print
            ' in each list and carry over from one page to the next.
            Dim TYPE1 As Integer = 0
            Dim ReportSuji1 As Integer = 0
            Dim ReportSuji2 As Integer = 0
            Dim ReportSuji3 As Integer = 0
            Dim flg1 As Boolean = False
            Dim flg2 As Boolean = False
            Dim flg3 As Boolean = False
            Dim docindex1 As Integer = 0
            Dim docindex2 As Integer = 0
            Dim docindex3 As Integer = 0
            Dim docindex4 As Integer = 0
            Dim SyojiP1 As Integer = 0
            Dim SyojiP2 As Integer = 0

            Dim CollectPages As New ArrayList
            Dim ExcludedCells As New ArrayList

            Dim mlngNumberofCopy As Integer 'クラスから印刷部数を取る
            mlngNumberofCopy = gPrtOption.intPrintCopies

            Dim mdateAddDate As Date
            mdateAddDate = gPrtOption.dateAddDate
            Dim mstrWorkCD As String
            mstrWorkCD = gPrtOption.strWorkCD
            Dim mblnApplicant As Boolean
            mblnApplicant = gPrtOption.blnApplicant
            ' CLng of a Boolean gives -1 for True and 0 for False, and the If below treats any
            ' nonzero value as true.
            Dim mlngProxyApply As Long
            mlngProxyApply = CLng(gPrtOption.blnProxyApply)
            Dim mblnPrefForm As Boolean
            mblnPrefForm = gPrtOption.blnPrefForm
            Dim mlngPrefCD As Long
            mlngPrefCD = gPrtOption.lngPrefCD
            Dim mblnFormalityAgent As Boolean
            mblnFormalityAgent = gPrtOption.blnFormalityAgent
            Dim mlngUserInfoID As Long
            mlngUserInfoID = gPrtOption.lngUserInfoID

            ' With strFileName "C01" the template is gstrFromFilePath & "C01.xls".
            Me.XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            ' A user layout name replaces the whole path with the user form folder, and no ".xls"
            ' is appended, so the layout name must carry its own extension.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                Me.XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            '帳票出力開始----------------------------------------------------------
            Me.XlsReport1.Report.Start()
            ' Report.Start, File and Page.Start must all run before any Cell write; each
            ' Page.Start is paired with a Page.End, either at the page break inside the loop or
            ' after the loop.
            Me.XlsReport1.Report.File()
            Me.XlsReport1.Page.Start("Sheet1", "1")
            ' This clsApplication serves only the first page's margin data and is disposed at End
            ' Using; the later pages get their margins from objclsApplication.
            Using BF As New clsApplication
                '書式定義（マージン設定）のデータセット
                setMargin(BF.GetTBDocData(strFileName))
            End Using

            ' This instance is used for every data read in the fill and page loop, and the Finally
            ' below disposes it even when an early Return or an exception leaves the block.
            Dim objclsApplication As New clsApplication

            Try
                'ヘッダデータセット
                Call Print_HeaderC01(CInt(lngCompanyCD), 0)
                ' The header is written once here with mode 0, and again inside the page loop with
                ' mode 4 on each page.
                Call PrintFormalityAgent(strFileName, 1, True)

                Dim dvUser As DataView

                'ユーザーデータ取得
                dvUser = objclsApplication.GetUserData(gPrtOption.lngUserInfoID)

                ' On cancel the function returns False before any data is written; the Finally
                ' still disposes objclsApplication, but the Page.End and Report.End calls after
                ' the block are skipped.
                If gPrintCancel = True Then
                    Return False
                End If

                If mlngProxyApply Then

                    ' All agent cells come from the first row of the user data, so this branch
                    ' needs at least one user row.
                    Me.XlsReport1.Cell("**代理人_郵便番号").Value = dvUser.Item(0).Item("ZipCD")
                    Me.XlsReport1.Cell("**代理人_所在地1").Value = dvUser.Item(0).Item("Address1")
                    Me.XlsReport1.Cell("**代理人_所在地2").Value = dvUser.Item(0).Item("Address2")
                    Me.XlsReport1.Cell("**代理人_氏名").Value = dvUser.Item(0).Item("DaihyouNM")
                    Me.XlsReport1.Cell("**代理人_TEL").Value = dvUser.Item(0).Item("TEL")
                    Me.XlsReport1.Cell("**代理人_FAX").Value = dvUser.Item(0).Item("FAX")

                End If

                Dim dvCheng As DataView
                Dim dvNewStaff As DataView
                Dim dvParcial As DataView
                Dim dvOldStaff As DataView
                Dim dvStaff As DataView
                Dim dvoffice As DataView

                ' dvCheng keeps no RowFilter and so counts every row of the document; the other
                ' three views are each given their own ModType filter below.
                dvCheng = objclsApplication.GetDocData(lngID)       'メインデータ
                dvNewStaff = objclsApplication.GetDocData(lngID)    '新規取扱開始者データ
                dvParcial = objclsApplication.GetDocData(lngID)     '取扱部分除外者一部データ
                dvOldStaff = objclsApplication.GetDocData(lngID)        '取扱部分中止者データ
                dvNewStaff.RowFilter = "ModType = 21"
                dvParcial.RowFilter = "ModType = 22"
                dvOldStaff.RowFilter = "ModType = 23"
                Dim shogaiCount1 As Integer = dvCheng.Count

                TYPE1 = dvNewStaff.Count            '新規取扱開始者データ行数

                ReportSuji2 = dvParcial.Count            '取扱部分除外者一部データ行数

                ReportSuji3 = dvOldStaff.Count        '取扱部分中止者データ行数

                Dim dvOffice1 As DataView
                Dim dvBelongNum1 As DataView
                Dim dvBelongTradingNum1 As DataView

                ' The office is taken from Yobi2 of the first main row, and its current staff
                ' count and full-time trading count are read from the first cell of each result.
                dvOffice1 = objclsApplication.GetOfficeBelongNumData(CInt(Nz(dvCheng.Item(0).Item("Yobi2"), "")))   '依頼書上部の事務所の従事者数
                dvBelongTradingNum1 = objclsApplication.GetOfficeTradingBelongNumData(CInt(Nz(dvCheng.Item(0).Item("Yobi2"), "")))   '依頼書上部の事務所の専任取引士数
                Dim BelongNum As Integer = CInt(Nz(dvOffice1.Item(0).Item(0), ""))    '依頼書上部の事務所の従事者数
                Dim BelongTradingNum As Integer = CInt(Nz(dvBelongTradingNum1.Item(0).Item(0), "")) '依頼書上部の事務所の専任取引士数

                ' Each ModType 21 row whose Yobi4 text is "False" adds one staff, plus one trading
                ' staff when the staff's FullTimeTradingChiefFlag is set; ModType 22 rows subtract
                ' in the same way, and type 23 rows change nothing. For example, a base of 10 and
                ' 2 with two type-21 rows (one of them chief) and one non-chief type-22 row gives
                ' 11 and 3.
                For k = 0 To shogaiCount1 - 1
                    Dim dvStcode As DataView
                    dvStcode = objclsApplication.GetStaffData(CInt(Nz(dvCheng.Item(k).Item("Yobi1"), "")))
                    If CDbl(Nz(dvCheng.Item(k).Item("Modtype"), "")) = 21 Then
                        ' Nz's result is compared with False.ToString, which is "False", so a row
                        ' whose Yobi4 reads "True" or is empty is not counted.
                        If Nz(dvCheng.Item(k).Item("Yobi4"), "") = False.ToString Then
                            BelongNum = BelongNum + 1
                            If dvStcode.Item(0).Item("FullTimeTradingChiefFlag") Then
                                BelongTradingNum = BelongTradingNum + 1
                            End If
                        End If
                    End If
                    If CDbl(Nz(dvCheng.Item(k).Item("Modtype"), "")) = 22 Then
                        If Nz(dvCheng.Item(k).Item("Yobi4"), "") = False.ToString Then
                            BelongNum = BelongNum - 1
                            If dvStcode.Item(0).Item("FullTimeTradingChiefFlag") Then
                                BelongTradingNum = BelongTradingNum - 1
                            End If
                        End If
                    End If
                Next

                ' Each pass fills one page, and the loop runs until all three lists are marked
                ' done.
                While flg1 = False Or flg2 = False Or flg3 = False
                Print_HeaderC01(CInt(lngCompanyCD), 4)

                ' The adjusted totals are the same on every page, because they are worked out once
                ' before the loop.
                Me.XlsReport1.Cell("**従事者数").Value = BelongNum
                Me.XlsReport1.Cell("**専任取引士数").Value = BelongTradingNum

                dvoffice = objclsApplication.GetOfficeData(dvCheng.Item(0).Item("Yobi2"))
                If dvoffice.Count > 0 Then
                    Me.XlsReport1.Cell("**事務所の名称").Value = Nz(dvoffice.Item(0).Item("OfficeNM"), "")
                End If

                ' Each page holds five new-start slots, and slot j writes its cells at the offset
                ' j * 4 (0, 4, 8, 12, 16). With TYPE1 = 7, the first page prints rows 0 to 4, and
                ' the second prints rows 5 and 6 and then meets docindex1 = TYPE1 at j = 2.
                If flg1 = False Then
                    If TYPE1 > 0 Then
                        For j = 0 To 4
                            If docindex1 = TYPE1 Then
                                flg1 = True
                                Exit For
                            End If

                            dvStaff = objclsApplication.GetStaffData(CInt(Nz(dvNewStaff.Item(docindex1).Item("Yobi1"), "")))
                            ' The name, number, sex and job cells come from the staff record,
                            ' looked up by the row's Yobi1.
                            Me.XlsReport1.Cell("**新_氏名", 0, j * 4).Value = Nz(dvStaff.Item(0).Item("NM"), "")
                            Me.XlsReport1.Cell("**新_証明書番号", 0, j * 4).Value = Nz(dvStaff.Item(0).Item("EmployeeNumber2"), "")
                            Me.XlsReport1.Cell("**新_性別", 0, j * 4).Value = Nz(dvStaff.Item(0).Item("Sex"), "")
                            Me.XlsReport1.Cell("**新_職務内容", 0, j * 4).Value = Nz(dvStaff.Item(0).Item("JobType"), "")
                            ' The raw birthday is written first and is overwritten just below with
                            ' the era form when it is not null.
                            Me.XlsReport1.Cell("**新_生年月日", 0, j * 4).Value = Nz(dvStaff.Item(0).Item("Birthday"), "")

                            If IsDBNull(dvStaff.Item(0).Item("Birthday")) = False Then
                                Dim dateToDate As Date = CDate(mclsCP.gvarNullToEmpty(dvStaff.Item(0).Item("Birthday")))
                                'この時点での和暦
                                Dim tmpString As String = String.Empty
                                ' A ja-JP culture with JapaneseCalendar makes "gg" return the era
                                ' name and "yy" the year within the era; the Select maps each
                                ' known era to one letter and any other era to an empty string.
                                Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP", True)
                                cultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                Dim japaneseEra As String = dateToDate.ToString("gg", cultureInfo)

                                Select Case japaneseEra
                                    Case "明治"
                                        tmpString = "M"
                                    Case "大正"
                                        tmpString = "T"
                                    Case "昭和"
                                        tmpString = "S"
                                    Case "平成"
                                        tmpString = "H"
                                    Case "令和"
                                        tmpString = "R"
                                    Case Else
                                        tmpString = ""
                                End Select

                                ' The value is the era letter, a space, the era year as an integer
                                ' (so the leading zero is dropped), then month and day. For
                                ' example, 2020-05-01 is Reiwa 2 and becomes "R 2/05/01".
                                Me.XlsReport1.Cell("**新_生年月日", 0, j * 4).Value = tmpString & " " & CInt(dateToDate.ToString("yy", cultureInfo)) & "/" & dateToDate.ToString("MM", cultureInfo) & "/" & dateToDate.ToString("dd", cultureInfo)
                            End If

                            ' The start date comes from the document row's EntryDate, not from the
                            ' staff record, and is formatted the same way as the birthday.
                            If IsDBNull(dvNewStaff.Item(docindex1).Item("EntryDate")) = False Then
                                Dim dateToDate As Date = CDate(mclsCP.gvarNullToEmpty(dvNewStaff.Item(docindex1).Item("EntryDate")))
                                'この時点での和暦
                                Dim tmpString As String = String.Empty
                                Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP", True)
                                cultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                Dim japaneseEra As String = dateToDate.ToString("gg", cultureInfo)

                                Select Case japaneseEra
                                    Case "明治"
                                        tmpString = "M"
                                    Case "大正"
                                        tmpString = "T"
                                    Case "昭和"
                                        tmpString = "S"
                                    Case "平成"
                                        tmpString = "H"
                                    Case "令和"
                                        tmpString = "R"
                                    Case Else
                                        tmpString = ""
                                End Select

                                Me.XlsReport1.Cell("**新_従事日", 0, j * 4).Value = tmpString & " " & CInt(dateToDate.ToString("yy", cultureInfo)) & "/" & dateToDate.ToString("MM", cultureInfo) & "/" & dateToDate.ToString("dd", cultureInfo)
                            End If

                            ' A zero in Yobi3, or a null there (read as 0), means there is no
                            ' other office, and the whole moved-office block is skipped.
                            Dim Office_cheng As Integer = CInt(Nz(dvNewStaff.Item(docindex1).Item("Yobi3"), 0))
                            If Office_cheng <> 0 Then
                                dvoffice = objclsApplication.GetOfficeData(Office_cheng)
                                If dvoffice.Count > 0 Then
                                    Me.XlsReport1.Cell("**異動_名称", 0, j * 4).Value = Nz(dvoffice.Item(0).Item("OfficeNM"), "")
                                End If

                                ' The moved office's current counts are read, and the loop below
                                ' then subtracts every new-start row, not only the current one,
                                ' whose Yobi4 is "False" and whose Yobi3 matches the current
                                ' staff's OfficeCD.
                                dvBelongNum1 = objclsApplication.GetOfficeBelongNumData(Office_cheng)
                                dvBelongTradingNum1 = objclsApplication.GetOfficeTradingBelongNumData(Office_cheng)
                                Dim BelongNum1 As Integer = CInt(Nz(dvBelongNum1.Item(0).Item(0), ""))
                                Dim BelongTradingNum1 As Integer = CInt(Nz(dvBelongTradingNum1.Item(0).Item(0), ""))

                                For k = 0 To TYPE1 - 1
                                    Dim dvStcode2 As DataView
                                    dvStcode2 = objclsApplication.GetStaffData(CInt(Nz(dvNewStaff.Item(k).Item("Yobi1"), "")))
                                    If Nz(dvNewStaff.Item(k).Item("Yobi4"), "") = False.ToString Then
                                        ' AndAlso keeps a null Yobi3 from reaching the comparison,
                                        ' so rows with no target office are passed over.
                                        If Not IsDBNull(dvNewStaff.Item(k).Item("Yobi3")) AndAlso dvNewStaff.Item(k).Item("Yobi3") = Nz(dvStaff.Item(0).Item("OfficeCD"), "") Then
                                            BelongNum1 = BelongNum1 - 1
                                            If dvStcode2.Item(0).Item("FullTimeTradingChiefFlag") Then
                                                BelongTradingNum1 = BelongTradingNum1 - 1
                                            End If
                                        End If
                                    End If
                                Next

                                dvBelongNum1 = objclsApplication.GetOfficeBelongNumData(Office_cheng)
                                Me.XlsReport1.Cell("**異動_従事者数", 0, j * 4).Value = BelongNum1
                                dvBelongTradingNum1 = objclsApplication.GetOfficeTradingBelongNumData(Office_cheng)
                                Me.XlsReport1.Cell("**異動_専任取引士数", 0, j * 4).Value = BelongTradingNum1
                            End If

                            ' The index moves forward after each written slot, so the next page
                            ' resumes with the first unprinted row.
                            docindex1 = docindex1 + 1
                        Next
                    Else
                        ' An empty list is marked done at once, so it never keeps the page loop
                        ' running.
                        flg1 = True
                    End If

                    ' When the rows end exactly on a full page, as with TYPE1 = 5, the For loop
                    ' finishes without the Exit For, so this check sets the flag and no extra page
                    ' is opened for this list.
                    If docindex1 = TYPE1 Then
                        flg1 = True
                    End If
                End If

                ' Each page holds eight partial rows in two groups of four: k is passed as the
                ' third argument, and the group offset is j * 57 for the name and j * 56 for the
                ' date.
                If flg2 = False Then
                    If ReportSuji2 > 0 Then
                        For j = 0 To 1
                            For k = 0 To 3
                                If docindex2 = ReportSuji2 Then
                                    flg2 = True
                                    ' Exit For leaves only the inner k loop; the next j pass meets
                                    ' the same end test straight away, so no row past the end is
                                    ' read.
                                    Exit For
                                End If

                                ' The name comes from the staff record, but the date comes from
                                ' the document row's EntryDate.
                                dvStaff = objclsApplication.GetStaffData(CInt(Nz(dvParcial.Item(docindex2).Item("Yobi1"), "")))
                                Me.XlsReport1.Cell("**旧_氏名", j * 57, k).Value = Nz(dvStaff.Item(0).Item("NM"), "")

                                If IsDBNull(dvParcial.Item(docindex2).Item("EntryDate")) = False Then
                                    Dim dateToDate As Date = CDate(mclsCP.gvarNullToEmpty(dvParcial.Item(docindex2).Item("EntryDate")))
                                    'この時点での和暦
                                    Dim tmpString As String = String.Empty
                                    Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP", True)
                                    cultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                    Dim japaneseEra As String = dateToDate.ToString("gg", cultureInfo)

                                    Select Case japaneseEra
                                        Case "明治"
                                            tmpString = "M"
                                        Case "大正"
                                            tmpString = "T"
                                        Case "昭和"
                                            tmpString = "S"
                                        Case "平成"
                                            tmpString = "H"
                                        Case "令和"
                                            tmpString = "R"
                                        Case Else
                                            tmpString = ""
                                    End Select

                                    Me.XlsReport1.Cell("**旧_従事しなくなった日", j * 56, k).Value = tmpString & " " & CInt(dateToDate.ToString("yy", cultureInfo)) & "/" & dateToDate.ToString("MM", cultureInfo) & "/" & dateToDate.ToString("dd", cultureInfo)
                                End If

                                docindex2 = docindex2 + 1
                            Next
                        Next
                    Else
                        flg2 = True
                    End If

                    If docindex2 = ReportSuji2 Then
                        flg2 = True
                    End If
                End If

                ' Each page holds two change rows, placed at offset j; the names before and after
                ' the change are taken straight from the row's BefMod and AftMod columns.
                If flg3 = False Then
                    If ReportSuji3 > 0 Then
                        For j = 0 To 1
                            If docindex3 = ReportSuji3 Then
                                flg3 = True
                                Exit For
                            End If

                            dvStaff = objclsApplication.GetStaffData(CInt(Nz(dvOldStaff.Item(docindex3).Item("Yobi1"), "")))
                            Me.XlsReport1.Cell("**変更_後氏名", 0, j).Value = Nz(dvOldStaff.Item(docindex3).Item("AftMod"), "")
                            Me.XlsReport1.Cell("**変更_前氏名", 0, j).Value = Nz(dvOldStaff.Item(docindex3).Item("BefMod"), "")

                            If IsDBNull(dvOldStaff.Item(docindex3).Item("EntryDate")) = False Then
                                Dim dateToDate As Date = CDate(mclsCP.gvarNullToEmpty(dvOldStaff.Item(docindex3).Item("EntryDate")))
                                'この時点での和暦
                                Dim tmpString As String = String.Empty
                                Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP", True)
                                cultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                Dim japaneseEra As String = dateToDate.ToString("gg", cultureInfo)

                                Select Case japaneseEra
                                    Case "明治"
                                        tmpString = "M"
                                    Case "大正"
                                        tmpString = "T"
                                    Case "昭和"
                                        tmpString = "S"
                                    Case "平成"
                                        tmpString = "H"
                                    Case "令和"
                                        tmpString = "R"
                                    Case Else
                                        tmpString = ""
                                End Select

                                ' The change date uses the same era format as above, for example
                                ' "H 31/04/30".
                                Me.XlsReport1.Cell("**変更_変更年月日", 0, j).Value = tmpString & " " & CInt(dateToDate.ToString("yy", cultureInfo)) & "/" & dateToDate.ToString("MM", cultureInfo) & "/" & dateToDate.ToString("dd", cultureInfo)
                            End If

                            docindex3 = docindex3 + 1
                        Next
                    Else
                        flg3 = True
                    End If

                    ' This sets the flag when the rows fill the last two slots exactly, as the
                    ' matching checks above do for the other lists.
                    If docindex3 = ReportSuji3 Then
                        flg3 = True
                    End If
                End If

                ' While any list still has rows, the current page is closed and a new Sheet1 page
                ' is opened with its margins set again. When every list is done, the last page is
                ' left open for the Page.End after the loop.
                If flg1 = False Or flg2 = False Or flg3 = False Then
                    Me.XlsReport1.Page.End()
                    Me.XlsReport1.Page.Start("Sheet1", "1")
                    '書式定義（マージン設定）のデータセット
                    setMargin(objclsApplication.GetTBDocData(strFileName))
                End If
                End While
            Finally
                ' The Finally runs whether the loop ends normally, returns on cancel or throws.
                If objclsApplication IsNot Nothing Then
                    objclsApplication.Dispose()
                End If
            End Try

            ' Closes the last page and the report; the two calls must run in this order.
            Me.XlsReport1.Page.End()
            Me.XlsReport1.Report.End()

            ' The built document is given to the caller only when VBReport reports no error;
            ' otherwise objDocument keeps whatever value it had on entry.
            If Me.XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = Me.XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The error is logged with its stack trace in resume-next mode, and the caller sees
            ' only the False result.
            Call gErrMsg("clsPrintDocment - PrintXlsC01", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        End Try

    End Function

End Class
