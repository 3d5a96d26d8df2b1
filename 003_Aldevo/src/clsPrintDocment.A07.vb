' Fills an Excel report template through the AdvanceSoftware VBReport component: it writes a
' company's history dates and license entries from one work-history record, then one row per
' mediation record with its period dates, counts, prices, fees and row totals for land, buildings
' and the two combined. The work is one method of the partial class clsPrintDocment, which
' provides the shared XlsReport1 report object and setMargin, and reads the global print settings
' in gPrtOption and gConfigOption. The report must be started, bound to its file and given a page
' before any cell is written, and the page and report must be ended before ErrorNo and Document
' are read. On success the finished document is handed back through the ByRef argument.
Imports GrapeCity.Win.MultiRow   'ADD 2008/11/10
Imports AdvanceSoftware

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Returns True and sets objDocument only when the report finishes with
    ''' VBReport8.ErrorNo.NoError; cancellation, a report error or any exception returns False and
    ''' leaves objDocument as passed in. blnTemp chooses the layout: when True, every mediation
    ''' record is printed, five per page; when False and there are more than five, only the last
    ''' five are printed on one page.
    ''' </summary>
    Public Function PrintXlsA07(ByRef objDocument As VBReport8.Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long, ByVal blnTemp As Boolean) As Boolean
        Dim conConnection As New System.Data.OleDb.OleDbConnection
        Dim daAdapter As New System.Data.OleDb.OleDbDataAdapter
        Dim strKey As String = String.Empty
        Dim ds1 As New DataSet
        Dim ds2 As New DataSet
        Dim ds3 As New DataSet
        Dim ds4 As New DataSet

        Try
            '宣言
            '**********************************************************************************
            Dim objWorkData As DataView
            Dim objWork As DataView
            Dim intPeriodFromNengo As New ArrayList
            Dim intPeriodToNengo As New ArrayList

            'その他の設定
            '**********************************************************************************
            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            Dim iCount As Integer = 1

            ' Clears the shared proxy-apply flag on the global print options before any output is
            ' built, so the flag is already reset even if the method later returns False.
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If


            ''Excelレポート
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            ' A non-empty user layout name replaces the default template path built from
            ' strFileName, and the user form folder comes from gConfigOption instead of
            ' gstrFromFilePath.
            If Not gPrtOption.strUserLayoutName = String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' Start, File and Page.Start must run in this order before any Cell assignment; every
            ' cell below is written into the page opened here or into one opened after a page
            ' break.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            ' objDoc supplies both the form's document data and the two data views; it is disposed
            ' when the Using block ends, after all cells are written.
            Using objDoc As New clsApplication
                ''帳票タイトル情報設定
                setMargin(objDoc.GetTBDocData(strFileName))

                'データ取得 
                ''********************************************************************************
                objWorkData = objDoc.GetWorkHistoryData(lngCompanyCD)
                ' objWorkData supplies the single history record (row 0, with columns Date1..Date7
                ' and History1..History7), and objWork supplies one row per mediation record for
                ' the company.
                objWork = objDoc.GetMediationInfoData(lngCompanyCD) '変更 4/11/28

                ' Checked after the data fetch and before any cell is filled, so a cancel
                ' requested while loading returns False without producing a document.
                If gPrintCancel = True Then Return False

                '**事業部分
                If (blnTemp = True) Or (objWork.Count <= 5) Then
                    '事業の記録
                    If objWorkData.Count > 0 Then
                        ' Seven history date slots are always filled: a non-null date is formatted
                        ' by AdToJc, and a null one gets a blank placeholder with spaced year,
                        ' month and day markers.
                        For i As Integer = 1 To 7
                            If Not IsDBNull(objWorkData(0)("Date" & i)) Then
                                ' The CDate(Nothing) fallback of Nz is never used here because the
                                ' IsDBNull test has already excluded null.
                                XlsReport1.Cell("**事業の沿革" & i).Value = AdToJc(Nz(objWorkData(0)("Date" & i), CDate(Nothing)), 5, 0)
                            Else
                                XlsReport1.Cell("**事業の沿革" & i).Value = "    年   月   日"
                            End If
                        Next i
                    End If

                    ' The mediation loop sits inside this test, so when the company has no history
                    ' record, no mediation rows are written in this branch either.
                    If objWorkData.Count > 0 Then
                        For i As Integer = 1 To 7
                            If Not IsDBNull(objWorkData(0)("History" & i)) Then
                                ' License slots are only written when the field is non-null; a
                                ' null field leaves the cell as it is in the template.
                                XlsReport1.Cell("**免許" & i).Value = Nz(objWorkData(0)("History" & i), "")
                            End If
                        Next i

                        ' iCount is the row slot on the current page (1 to 5), while i walks every
                        ' mediation record. For example, with 12 records, records 0-4 fill page 1,
                        ' 5-9 fill page 2 and 10-11 fill slots 1-2 of page 3.
                        For i As Integer = 0 To objWork.Count - 1
                            Dim Nengo1 As String = String.Empty
                            Dim Nengo2 As String = String.Empty

                            ' A sixth record on the same page ends that page and opens a fresh one
                            ' from the same template sheet, reapplies setMargin and restarts the
                            ' slot counter at 1.
                            If iCount >= 6 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                setMargin(objDoc.GetTBDocData(strFileName))
                                iCount = 1
                                ' On each continuation page the history date slots are reset to
                                ' the blank placeholder, so the dated history is written only on
                                ' the first page.
                                For j As Integer = 1 To 7
                                    XlsReport1.Cell("**事業の沿革" & j).Value = "    年   月   日"
                                Next

                            End If

                            ''添付ファイル開始日
                            Select Case Nz(objWork(i)("PeriodNengo1"), "")
                                ' An explicit era name gives the prefix "H". Otherwise the prefix
                                ' is decided from the year alone, and an empty year gives no
                                ' prefix at all.
                                Case "平成" : Nengo1 = "H"
                                Case Else
                                    If Not Nz(objWork(i)("PeriodYear1"), "") = "" Then
                                        ' The year string is compared with 21 and 31 numerically
                                        ' through VB's implicit conversion. For example, year "30"
                                        ' gives "H30年…", while "3" or "5" gives "R".
                                        If Nz(objWork(i)("PeriodYear1"), "") >= 21 AndAlso Nz(objWork(i)("PeriodYear1"), "") <= 31 Then
                                            Nengo1 = "H"
                                        Else
                                            Nengo1 = "R"
                                        End If
                                    End If
                            End Select

                            ''添付ファイル終了日
                            Select Case Nz(objWork(i)("PeriodNengo2"), "")
                                ' Same prefix rule as for the start date, applied to the
                                ' end-of-period era and year.
                                Case "平成" : Nengo2 = "H"
                                Case Else
                                    If Not Nz(objWork(i)("PeriodYear2"), "") = "" Then
                                        If Nz(objWork(i)("PeriodYear2"), "") >= 21 AndAlso Nz(objWork(i)("PeriodYear2"), "") <= 31 Then
                                            Nengo2 = "H"
                                        Else
                                            Nengo2 = "R"
                                        End If
                                    End If
                            End Select

                            ' A date cell is built by concatenation, so missing parts simply
                            ' disappear. For example, prefix "R", year 3, month 4 and day 1 give
                            ' "R3年4月1日", and an all-null row gives "年月日".
                            XlsReport1.Cell("**実績_期間始め" & iCount).Value = Nengo1 & Nz(objWork(i)("PeriodYear1"), "") & "年" &
                                                                                Nz(objWork(i)("PeriodMonth1"), "") & "月" &
                                                                                Nz(objWork(i)("PeriodDay1"), "") & "日"
                            XlsReport1.Cell("**実績_期間終わり" & iCount).Value = Nengo2 & Nz(objWork(i)("PeriodYear2"), "") & "年" &
                                                                                Nz(objWork(i)("PeriodMonth2"), "") & "月" &
                                                                                Nz(objWork(i)("PeriodDay2"), "") & "日"

                            ' Each count, price and fee cell takes the field through Int, which
                            ' drops any fractional part; the slot suffix iCount selects the row on
                            ' the sheet.
                            XlsReport1.Cell("**宅地_売買件数" & iCount).Value = Int(Nz(objWork(i)("LandNumberTrade"), ""))
                            XlsReport1.Cell("**宅地_交換件数" & iCount).Value = Int(Nz(objWork(i)("LandNumberExchange"), ""))
                            XlsReport1.Cell("**宅地_貸借件数" & iCount).Value = Int(Nz(objWork(i)("LandNumberLendBorrow"), ""))
                            XlsReport1.Cell("**宅地_価格" & iCount).Value = Int(Nz(objWork(i)("LandPrice"), ""))
                            XlsReport1.Cell("**宅地_売買手数料" & iCount).Value = Int(Nz(objWork(i)("LandFeeTrade"), ""))
                            XlsReport1.Cell("**宅地_交換手数料" & iCount).Value = Int(Nz(objWork(i)("LandFeeExchange"), ""))
                            XlsReport1.Cell("**宅地_貸借手数料" & iCount).Value = Int(Nz(objWork(i)("LandFeeLendBorrow"), ""))
                            XlsReport1.Cell("**建物_売買件数" & iCount).Value = Int(Nz(objWork(i)("BuildNumberTrade"), ""))
                            XlsReport1.Cell("**建物_交換件数" & iCount).Value = Int(Nz(objWork(i)("BuildNumberExchange"), ""))
                            XlsReport1.Cell("**建物_貸借件数" & iCount).Value = Int(Nz(objWork(i)("BuildNumberLendBorrow"), ""))
                            XlsReport1.Cell("**建物_価格" & iCount).Value = Int(Nz(objWork(i)("BuildPrice"), ""))
                            XlsReport1.Cell("**建物_売買手数料" & iCount).Value = Int(Nz(objWork(i)("BuildFeeTrade"), ""))
                            XlsReport1.Cell("**建物_交換手数料" & iCount).Value = Int(Nz(objWork(i)("BuildFeeExchange"), ""))
                            XlsReport1.Cell("**建物_貸借手数料" & iCount).Value = Int(Nz(objWork(i)("BuildFeeLendBorrow"), ""))
                            XlsReport1.Cell("**宅建_売買件数" & iCount).Value = Int(Nz(objWork(i)("LandBuildNumberTrade"), ""))
                            XlsReport1.Cell("**宅建_交換件数" & iCount).Value = Int(Nz(objWork(i)("LandBuildNumberExchange"), ""))
                            XlsReport1.Cell("**宅建_貸借件数" & iCount).Value = Int(Nz(objWork(i)("LandBuildNumberLendBorrow"), ""))
                            XlsReport1.Cell("**宅建_価格" & iCount).Value = Int(Nz(objWork(i)("LandBuildPrice"), ""))
                            XlsReport1.Cell("**宅建_売買手数料" & iCount).Value = Int(Nz(objWork(i)("LandBuildFeeTrade"), ""))
                            XlsReport1.Cell("**宅建_交換手数料" & iCount).Value = Int(Nz(objWork(i)("LandBuildFeeExchange"), ""))
                            XlsReport1.Cell("**宅建_貸借手数料" & iCount).Value = Int(Nz(objWork(i)("LandBuildFeeLendBorrow"), ""))

                            ' Each total is the sum of the land, building and land-building fields
                            ' for one category, taken directly from the row rather than from the
                            ' cells above. For example, trade counts of 2, 1 and 0 give 3.
                            Dim intL As Integer = objWork(i)("LandNumberTrade") + objWork(i)("BuildNumberTrade") + objWork(i)("LandBuildNumberTrade")
                            XlsReport1.Cell("**合計_売買件数" & iCount).Value = intL
                            Dim intH As Integer = objWork(i)("LandNumberExchange") + objWork(i)("BuildNumberExchange") + objWork(i)("LandBuildNumberExchange")
                            XlsReport1.Cell("**合計_交換件数" & iCount).Value = intH
                            Dim intR As Integer = objWork(i)("LandNumberLendBorrow") + objWork(i)("BuildNumberLendBorrow") + objWork(i)("LandBuildNumberLendBorrow")
                            XlsReport1.Cell("**合計_貸借件数" & iCount).Value = intR
                            ' The price total follows the same three-column rule as the counts,
                            ' and the next three totals apply it to the trade, exchange and
                            ' lend-borrow fees.
                            Dim intP As Integer = objWork(i)("LandPrice") + objWork(i)("BuildPrice") + objWork(i)("LandBuildPrice")
                            XlsReport1.Cell("**合計_価格" & iCount).Value = intP
                            Dim intT As Integer = objWork(i)("LandFeeTrade") + objWork(i)("BuildFeeTrade") + objWork(i)("LandBuildFeeTrade")
                            XlsReport1.Cell("**合計_売買手数料" & iCount).Value = intT
                            Dim intE As Integer = objWork(i)("LandFeeExchange") + objWork(i)("BuildFeeExchange") + objWork(i)("LandBuildFeeExchange")
                            XlsReport1.Cell("**合計_交換手数料" & iCount).Value = intE
                            Dim intF As Integer = objWork(i)("LandFeeLendBorrow") + objWork(i)("BuildFeeLendBorrow") + objWork(i)("LandBuildFeeLendBorrow")
                            XlsReport1.Cell("**合計_貸借手数料" & iCount).Value = intF

                            ' Incremented after each record, so when the loop ends iCount is the
                            ' first unused slot on the last page.
                            iCount += 1
                        Next

                        '沿革の記載の後に実績一覧の記載が4件以上あると２つのシートにわたってしまう場合があるため
                        If iCount <= 5 Then
                            ' Slots left unused on the last page get blank period-date
                            ' placeholders so the form still shows empty date lines. For example,
                            ' iCount = 3 pads slots 3, 4 and 5. Only the two date cells are
                            ' padded; numeric cells keep their template content.
                            For j As Integer = iCount To 5
                                XlsReport1.Cell("**実績_期間始め" & j).Value = "     年     月     日"
                                XlsReport1.Cell("**実績_期間終わり" & j).Value = "     年     月     日"
                            Next
                        End If
                    End If

                End If

                ' This condition is the exact complement of the earlier test, so only one of the
                ' two blocks runs. This block writes a single page with no page breaks.
                If (blnTemp = False) And (objWork.Count > 5) Then
                    For i As Integer = 1 To 7
                        ' The history date and license slots are filled by the same rules as in
                        ' the first branch.
                        If Not IsDBNull(objWorkData(0)("Date" & i)) Then
                            XlsReport1.Cell("**事業の沿革" & i).Value = AdToJc(Nz(objWorkData(0)("Date" & i), CDate(Nothing)), 5, 0)
                        Else
                            XlsReport1.Cell("**事業の沿革" & i).Value = "    年   月   日"
                        End If
                    Next

                    For i As Integer = 1 To 7
                        If Not IsDBNull(objWorkData(0)("History" & i)) Then
                            XlsReport1.Cell("**免許" & i).Value = Nz(objWorkData(0)("History" & i), "")
                        End If
                    Next i

                    ' Takes only the last five records in view order and puts them in slots 1 to
                    ' 5. For example, with 8 records, rows 3 to 7 are printed, and rows 0 to 2 are
                    ' left out.
                    For intStart As Integer = objWork.Count - 5 To objWork.Count - 1
                        Dim Nengo1 As String = String.Empty
                        Dim Nengo2 As String = String.Empty
                        ''添付ファイル開始日
                        Select Case Nz(objWork(intStart)("PeriodNengo1"), "")
                            ' Era prefix rules are the same as in the first branch: "H" for an
                            ' explicit era name, otherwise chosen from the numeric range of the
                            ' year, and none for an empty year.
                            Case "平成" : Nengo1 = "H"
                            Case Else
                                If Not Nz(objWork(intStart)("PeriodYear1"), "") = "" Then
                                    If Nz(objWork(intStart)("PeriodYear1"), "") >= 21 AndAlso Nz(objWork(intStart)("PeriodYear1"), "") <= 31 Then
                                        Nengo1 = "H"
                                    Else
                                        Nengo1 = "R"
                                    End If
                                End If
                        End Select

                        ''添付ファイル終了日
                        Select Case Nz(objWork(intStart)("PeriodNengo2"), "")
                            Case "平成" : Nengo2 = "H"
                            Case Else
                                If Not Nz(objWork(intStart)("PeriodYear2"), "") = "" Then
                                    If Nz(objWork(intStart)("PeriodYear2"), "") >= 21 AndAlso Nz(objWork(intStart)("PeriodYear2"), "") <= 31 Then
                                        Nengo2 = "H"
                                    Else
                                        Nengo2 = "R"
                                    End If
                                End If
                        End Select

                        ' Date cells, the per-category cells and the totals below follow the same
                        ' formatting and summing rules as in the first branch, indexed by intStart
                        ' instead of i.
                        XlsReport1.Cell("**実績_期間始め" & iCount).Value = Nengo1 & Nz(objWork(intStart)("PeriodYear1"), "") & "年" &
                                                                            Nz(objWork(intStart)("PeriodMonth1"), "") & "月" &
                                                                            Nz(objWork(intStart)("PeriodDay1"), "") & "日"
                        XlsReport1.Cell("**実績_期間終わり" & iCount).Value = Nengo2 & Nz(objWork(intStart)("PeriodYear2"), "") & "年" &
                                                                                Nz(objWork(intStart)("PeriodMonth2"), "") & "月" &
                                                                                Nz(objWork(intStart)("PeriodDay2"), "") & "日"
                        XlsReport1.Cell("**宅地_売買件数" & iCount).Value = Int(Nz(objWork(intStart)("LandNumberTrade"), ""))
                        XlsReport1.Cell("**宅地_交換件数" & iCount).Value = Int(Nz(objWork(intStart)("LandNumberExchange"), ""))
                        XlsReport1.Cell("**宅地_貸借件数" & iCount).Value = Int(Nz(objWork(intStart)("LandNumberLendBorrow"), ""))
                        XlsReport1.Cell("**宅地_価格" & iCount).Value = Int(Nz(objWork(intStart)("LandPrice"), ""))
                        XlsReport1.Cell("**宅地_売買手数料" & iCount).Value = Int(Nz(objWork(intStart)("LandFeeTrade"), ""))
                        XlsReport1.Cell("**宅地_交換手数料" & iCount).Value = Int(Nz(objWork(intStart)("LandFeeExchange"), ""))
                        XlsReport1.Cell("**宅地_貸借手数料" & iCount).Value = Int(Nz(objWork(intStart)("LandFeeLendBorrow"), ""))
                        XlsReport1.Cell("**建物_売買件数" & iCount).Value = Int(Nz(objWork(intStart)("BuildNumberTrade"), ""))
                        XlsReport1.Cell("**建物_交換件数" & iCount).Value = Int(Nz(objWork(intStart)("BuildNumberExchange"), ""))
                        XlsReport1.Cell("**建物_貸借件数" & iCount).Value = Int(Nz(objWork(intStart)("BuildNumberLendBorrow"), ""))
                        XlsReport1.Cell("**建物_価格" & iCount).Value = Int(Nz(objWork(intStart)("BuildPrice"), ""))
                        XlsReport1.Cell("**建物_売買手数料" & iCount).Value = Int(Nz(objWork(intStart)("BuildFeeTrade"), ""))
                        XlsReport1.Cell("**建物_交換手数料" & iCount).Value = Int(Nz(objWork(intStart)("BuildFeeExchange"), ""))
                        XlsReport1.Cell("**建物_貸借手数料" & iCount).Value = Int(Nz(objWork(intStart)("BuildFeeLendBorrow"), ""))
                        XlsReport1.Cell("**宅建_売買件数" & iCount).Value = Int(Nz(objWork(intStart)("LandBuildNumberTrade"), ""))
                        XlsReport1.Cell("**宅建_交換件数" & iCount).Value = Int(Nz(objWork(intStart)("LandBuildNumberExchange"), ""))
                        XlsReport1.Cell("**宅建_貸借件数" & iCount).Value = Int(Nz(objWork(intStart)("LandBuildNumberLendBorrow"), ""))
                        XlsReport1.Cell("**宅建_価格" & iCount).Value = Int(Nz(objWork(intStart)("LandBuildPrice"), ""))
                        XlsReport1.Cell("**宅建_売買手数料" & iCount).Value = Int(Nz(objWork(intStart)("LandBuildFeeTrade"), ""))
                        XlsReport1.Cell("**宅建_交換手数料" & iCount).Value = Int(Nz(objWork(intStart)("LandBuildFeeExchange"), ""))
                        XlsReport1.Cell("**宅建_貸借手数料" & iCount).Value = Int(Nz(objWork(intStart)("LandBuildFeeLendBorrow"), ""))

                        ' Totals are again the sums of the three raw fields per category for this
                        ' record.
                        Dim intL As Integer = objWork(intStart)("LandNumberTrade") + objWork(intStart)("BuildNumberTrade") + objWork(intStart)("LandBuildNumberTrade")
                        XlsReport1.Cell("**合計_売買件数" & iCount).Value = intL
                        Dim intH As Integer = objWork(intStart)("LandNumberExchange") + objWork(intStart)("BuildNumberExchange") + objWork(intStart)("LandBuildNumberExchange")
                        XlsReport1.Cell("**合計_交換件数" & iCount).Value = intH
                        Dim intR As Integer = objWork(intStart)("LandNumberLendBorrow") + objWork(intStart)("BuildNumberLendBorrow") + objWork(intStart)("LandBuildNumberLendBorrow")
                        XlsReport1.Cell("**合計_貸借件数" & iCount).Value = intR
                        Dim intP As Integer = objWork(intStart)("LandPrice") + objWork(intStart)("BuildPrice") + objWork(intStart)("LandBuildPrice")
                        XlsReport1.Cell("**合計_価格" & iCount).Value = intP
                        Dim intT As Integer = objWork(intStart)("LandFeeTrade") + objWork(intStart)("BuildFeeTrade") + objWork(intStart)("LandBuildFeeTrade")
                        XlsReport1.Cell("**合計_売買手数料" & iCount).Value = intT
                        Dim intE As Integer = objWork(intStart)("LandFeeExchange") + objWork(intStart)("BuildFeeExchange") + objWork(intStart)("LandBuildFeeExchange")
                        XlsReport1.Cell("**合計_交換手数料" & iCount).Value = intE
                        Dim intF As Integer = objWork(intStart)("LandFeeLendBorrow") + objWork(intStart)("BuildFeeLendBorrow") + objWork(intStart)("LandBuildFeeLendBorrow")
                        XlsReport1.Cell("**合計_貸借手数料" & iCount).Value = intF

                        ' Advances the slot so the five selected records fill slots 1 through 5 in
                        ' order.
                        iCount += 1
                    Next

                    '沿革の記載の後に実績一覧の記載が4件以上あると２つのシートにわたってしまう場合があるため
                    If iCount <= 5 Then
                        For j As Integer = iCount To 5
                            XlsReport1.Cell("**実績_期間始め" & j).Value = "     年     月     日"
                            XlsReport1.Cell("**実績_期間終わり" & j).Value = "     年     月     日"
                        Next
                    End If
                End If
            End Using

            ' Closes the last open page and the report. This must happen before ErrorNo and
            ' Document are read below.
            XlsReport1.Page.End()
            XlsReport1.Report.End()
            ' Rendering problems are reported through ErrorNo rather than exceptions, so the
            ' result is decided here, and objDocument is assigned only on NoError.
            If XlsReport1.ErrorNo = VBReport8.ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception during setup, data access or cell writing is logged with its stack
            ' trace through gErrMsg and turned into a False return instead of propagating to the
            ' caller.
            gErrMsg("clsPrintDocment - PrintXlsA07", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function

End Class
