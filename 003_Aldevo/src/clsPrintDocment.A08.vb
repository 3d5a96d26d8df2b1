' Fills an Excel report template through the VBReport8 XlsReport1 object with a company's trade
' records. For each record period it writes the start and end dates, then the count and price of
' sales, purchases and exchanges for land (宅地), buildings (建物) and both (宅建), with a total for
' each kind. Rows come from a DataView returned by clsApplication.GetTradeInfoData. Each sheet
' page holds five row slots, and every cell name ends in a slot number from 1 to 5. Global options
' in gPrtOption and gConfigOption pick the template file, and GetTBDocData supplies the margins,
' which are applied again on each new page. The report must be opened with Report.Start, File and
' Page.Start before any cell is written, and closed with Page.End and Report.End before the
' document is taken.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

#Region "宅建H18改正用"

#Region "土地売却状況（売却・購入・交換）"

    ''' <summary>
    ''' Returns True only when the report engine ends with ERROR_SUCCESS, and only then hands the
    ''' built document back through objDocument; on failure or any exception objDocument is left as
    ''' it was and False is returned. strFileName names both the default template and the margin
    ''' record. blnTemp True prints every record, starting a new page every five. When blnTemp is
    ''' False and there are more than five records, only the last five are printed, on one page.
    ''' lngCompanyCD is narrowed with CInt, so a code above the Integer range throws
    ''' OverflowException, which the Catch turns into False.
    ''' </summary>
    Public Function PrintXlsA08(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long, ByVal blnTemp As Boolean) As Boolean
        Dim cnn As New OleDb.OleDbConnection
        Dim adp As New OleDb.OleDbDataAdapter
        Dim SQL As String = String.Empty
        Dim dst As New DataSet
        Dim dst1 As New DataSet
        Dim dst2 As New DataSet
        Dim dst3 As New DataSet
        Dim DtTableName As String
        Dim i As Integer
        Dim c As Integer
        Dim y As Integer

        Dim lngPageCnt As Integer
        Dim lngPage As Integer
        Dim lngArrayCnt As Integer
        Dim strPrtMidSmuCD As String
        Dim strPrtMidSmuName As String
        Dim strPrtName As String
        Dim strPrtCD As String
        Dim strWork As String

        Dim arrPint As New ArrayList
        Dim arrLine As New ArrayList
        Dim objJoutaiCmn02 As clsApplication
        Dim objJoutai As DataView

        Dim intPrtPos As Integer ' 印刷位置
        Dim intPrtPage As Integer
        Dim intPrtCopies As Integer
        Dim intPageCnt As Integer

        Dim dateAddDate As Date
        Dim strWorkCD As String
        Dim blnApplicant As Boolean

        Dim blnPrefForm As Boolean
        Dim lngPrefCD As Long

        Dim blnFormalityAgent As Boolean
        Dim blnProxyApply As Boolean

        Dim lngUserInfoID As Long
        Dim intCnt As Integer

        Dim strArray As String

        Dim intSaleLandNumber As Integer
        Dim intSaleLandPrice As Integer
        Dim intSaleBuildNumber As Integer
        Dim intSaleBuildPrice As Integer
        Dim intSaleLandBuildNumber As Integer
        Dim intSaleLandBuildPrice As Integer
        Dim intSaleGokeiNumber As Integer
        Dim intSaleGokeiPrice As Long

        Dim intPurchaseLandNumber As Integer
        Dim intPurchaseLandPrice As Integer
        Dim intPurchaseBuildNumber As Integer
        Dim intPurchaseBuildPrice As Integer
        Dim intPurchaseLandBuildNumber As Integer
        Dim intPurchaseLandBuildPrice As Integer
        Dim intPurchaseGokeiNumber As Integer
        Dim intPurchaseGokeiPrice As Long

        Dim intExchangeLandNumber As Integer
        Dim intExchangeLandPrice As Integer
        Dim intExchangeBuildNumber As Integer
        Dim intExchangeBuildPrice As Integer
        Dim intExchangeLandBuildNumber As Integer
        Dim intExchangeLandBuildPrice As Integer
        Dim intExchangeGokeiNumber As Integer
        Dim intExchangeGokeiPrice As Long

        Try
            ' データ取得

            ' 印刷オプション取得
            intPrtCopies = gPrtOption.intPrintCopies
            dateAddDate = gPrtOption.dateAddDate
            strWorkCD = gPrtOption.strWorkCD
            blnApplicant = gPrtOption.blnApplicant
            blnPrefForm = gPrtOption.blnPrefForm
            lngPrefCD = gPrtOption.lngPrefCD
            blnFormalityAgent = gPrtOption.blnFormalityAgent
            lngUserInfoID = gPrtOption.lngUserInfoID

            ' intCnt is the 1-based row slot on the current page; slots run 1 to 5 and form the
            ' suffix of every cell name written below.
            intCnt = 1

            ' The flag is cleared on the shared option object itself, not just in a local copy, so
            ' anything that reads gPrtOption after this call sees False.
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            ' レポートオブジェクト
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'ユーザー帳票レイアウトパスセット
            If gPrtOption.strUserLayoutName = String.Empty Then
            Else
                ' A non-empty user layout name replaces the default template path. It is appended
                ' to the user form folder exactly as given, with no .xls added, so it must carry
                ' its own extension.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            '== 201409 ADD START =================================================================================

            XlsReport1.Report.Start()       ' シートが複数ある時、必要（Startを２度つくり、最後でEndを2度つくる）
            XlsReport1.Report.File()
            ' Every later page is started on this same Sheet1 template, so the cell names with
            ' slot suffixes 1 to 5 repeat on each page.
            XlsReport1.Page.Start("Sheet1", "1") ' 一個のシートを意味します。

            Dim clsApplication As New clsApplication

            ' The Using block disposes clsApplication once the data calls and all cell writing are
            ' done. Inside it, the trade view is fetched by company code, and if gPrintCancel is
            ' already set the method returns False before any row is written.
            Using clsApplication

                ' 印刷データを取得する
                '余白設定
                setMargin(clsApplication.GetTBDocData(strFileName))

                '== 201409 ADD E N D =================================================================================

                '　会社コードで取引実績データを抽出
                objJoutai = clsApplication.GetTradeInfoData(CInt(lngCompanyCD))

                ' 全レポートで行う処理(共通の業務処理)
                If gPrintCancel Then Return False

                ' 目的  ：記事の設定
                ' 解説  ：
                '            Print
                ' 機能  ：なし
                ' 備考  ：なし

                If blnTemp = True Or objJoutai.Count <= 5 Then

                    ' The two branches have exactly complementary conditions, so exactly one runs.
                    ' This one prints every record when blnTemp is True or there are at most five
                    ' records; the later one prints only the last five. With zero records this
                    ' branch runs, the loop does nothing and all five slots get blank date
                    ' placeholders.
                    For y = 0 To objJoutai.Count - 1
                        ' The page break is checked at the start of a row, not after it, so a
                        ' fifth row leaves intCnt at 6 without opening an empty page. Example:
                        ' with seven records, slots 1 to 5 fill page one, the sixth record opens
                        ' page two and resets to slot 1, so records six and seven land in slots 1
                        ' and 2.
                        If intCnt >= 6 Then
                            XlsReport1.Page.End()
                            XlsReport1.Page.Start("Sheet1", "1") ' 一個のシートを意味します。

                            'ページが変わるとき用紙の余白を判断して配置
                            setMargin(clsApplication.GetTBDocData(strFileName))

                            intCnt = 1

                        End If
                        ' 空文字を設定
                        Dim strPeriodNengo1 As String = String.Empty
                        Dim strPeriodNengo2 As String = String.Empty

                        ' Era prefix for the start date: an explicit 平成 in PeriodNengo1 gives H
                        ' and skips the year test; any other era value is ignored and the year
                        ' alone decides.
                        Dim Period1 As String = Nz(objJoutai.Item(y)("PeriodNengo1"), "")

                        Select Case Period1
                            Case "平成"
                                strPeriodNengo1 = "H"
                                ' The jump skips the year test, so an explicit 平成 is never
                                ' overridden by the numeric rule below.
                                GoTo Period1
                            Case Else
                        End Select

                        ' An empty year leaves the prefix empty, so the cell shows only the parts
                        ' that are stored, e.g. 年4月1日 when only month and day exist.
                        If Nz(objJoutai.Item(y)("PeriodYear1"), "") <> "" Then
                            ' With Option Strict Off the year string is converted to a number for
                            ' the comparison: year 25 gives H25, while year 3 or 32 gives R. A
                            ' non-numeric year throws InvalidCastException, which ends in the
                            ' Catch and a False result.
                            If Nz(objJoutai.Item(y)("PeriodYear1"), "") >= 21 AndAlso Nz(objJoutai.Item(y)("PeriodYear1"), "") <= 31 Then
                                strPeriodNengo1 = "H"
                            Else
                                strPeriodNengo1 = "R"
                            End If
                        End If
Period1:

                        ' The end date follows the same rule, using PeriodNengo2 and PeriodYear2
                        ' and its own label.
                        Dim Period2 As String = Nz(objJoutai.Item(y)("PeriodNengo2"), "")

                        Select Case Period2
                            Case "平成"
                                strPeriodNengo2 = "H"
                                GoTo Period2
                            Case Else
                        End Select

                        If Nz(objJoutai.Item(y)("PeriodYear2"), "") <> "" Then
                            If Nz(objJoutai.Item(y)("PeriodYear2"), "") >= 21 AndAlso Nz(objJoutai.Item(y)("PeriodYear2"), "") <= 31 Then
                                strPeriodNengo2 = "H"
                            Else
                                strPeriodNengo2 = "R"
                            End If
                        End If

Period2:

                        '== 201409 ADD START ==================================================================
                        '== 新様式
                        XlsReport1.Cell("**実績_期間始め" & CStr(intCnt)).Value = strPeriodNengo1 & Nz(objJoutai.Item(y)("PeriodYear1"), "") & "年" & Nz(objJoutai.Item(y)("PeriodMonth1"), "") & "月" & Nz(objJoutai.Item(y)("PeriodDay1"), "") & "日"

                        ' Month and day are written as stored, with no zero padding. Example:
                        ' prefix H, year 30, month 4, day 1 gives H30年4月1日.
                        XlsReport1.Cell("**実績_期間終わり" & CStr(intCnt)).Value = strPeriodNengo2 & Nz(objJoutai.Item(y)("PeriodYear2"), "") & "年" & Nz(objJoutai.Item(y)("PeriodMonth2"), "") & "月" & Nz(objJoutai.Item(y)("PeriodDay2"), "") & "日"
                        '== 201409 ADD E N D ==================================================================

                        'MAX5行に達するまでの行数分回し以下の処理を行う
                        '**売却の場合   ①**売却_宅地_件数  ②**売却_宅地_価格   ③**売却_建物_件数　④**売却_建物_価格
                        '               ⑤**売却_宅建_件数  ⑥**売却_宅建_価格   ⑦**売却_合計_件数　⑧**売却_合計_価格
                        XlsReport1.Cell("**売却_宅地_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleLandNumber"), 0))
                        ' Int floors rather than rounds, so a stored 1500.9 shows as 1500 and -2.5
                        ' shows as -3; a null column shows 0.
                        XlsReport1.Cell("**売却_宅地_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleLandPrice"), 0))

                        XlsReport1.Cell("**売却_建物_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleBuildNumber"), 0))
                        XlsReport1.Cell("**売却_建物_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleBuildPrice"), 0))

                        XlsReport1.Cell("**売却_宅建_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleLandBuildNumber"), 0))
                        XlsReport1.Cell("**売却_宅建_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleLandBuildPrice"), 0))

                        ' The total takes a null column as 0, as the cells above do. The count
                        ' total goes into an Integer.
                        intSaleGokeiNumber = CInt(DBNullToInt(objJoutai.Item(y)("SaleLandNumber")) + DBNullToInt(objJoutai.Item(y)("SaleBuildNumber")) + DBNullToInt(objJoutai.Item(y)("SaleLandBuildNumber")))
                        ' Both totals read the raw columns again through DBNullToInt and
                        ' DBNullToDec, rather than reusing the Int-floored values written to the
                        ' cells above.
                        XlsReport1.Cell("**売却_合計_件数" & CStr(intCnt)).Value = intSaleGokeiNumber

                        ' The price total is summed the same way into a Long, as prices pass the
                        ' Integer limit (2,147,483,647) long before counts do.
                        intSaleGokeiPrice = CLng(DBNullToDec(objJoutai.Item(y)("SaleLandPrice")) + DBNullToDec(objJoutai.Item(y)("SaleBuildPrice")) + DBNullToDec(objJoutai.Item(y)("SaleLandBuildPrice")))
                        XlsReport1.Cell("**売却_合計_価格" & CStr(intCnt)).Value = intSaleGokeiPrice

                        '**購入の場合　　①**購入_宅地_件数  ②**購入_宅地_価格   ③**購入_建物_件数　④**購入_建物_価格
                        '               　　　⑤**購入_宅建_件数  ⑥**購入_宅建_価格   ⑦**購入_合計_件数　⑧**購入_合計_価格
                        XlsReport1.Cell("**購入_宅地_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseLandNumber"), 0))
                        ' Purchases go into the same slot number as the sales above, so one record
                        ' fills one printed row across all three trade kinds.
                        XlsReport1.Cell("**購入_宅地_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseLandPrice"), 0))

                        XlsReport1.Cell("**購入_建物_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseBuildNumber"), 0))
                        XlsReport1.Cell("**購入_建物_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseBuildPrice"), 0))

                        XlsReport1.Cell("**購入_宅建_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseLandBuildNumber"), 0))
                        XlsReport1.Cell("**購入_宅建_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseLandBuildPrice"), 0))

                        ' A count total beyond the Integer range makes CInt throw
                        ' OverflowException, which ends the whole print in the Catch.
                        intPurchaseGokeiNumber = CInt(DBNullToInt(objJoutai.Item(y)("PurchaseLandNumber")) + DBNullToInt(objJoutai.Item(y)("PurchaseBuildNumber")) + DBNullToInt(objJoutai.Item(y)("PurchaseLandBuildNumber")))
                        XlsReport1.Cell("**購入_合計_件数" & CStr(intCnt)).Value = intPurchaseGokeiNumber

                        intPurchaseGokeiPrice = CLng(DBNullToDec(objJoutai.Item(y)("PurchaseLandPrice")) + DBNullToDec(objJoutai.Item(y)("PurchaseBuildPrice")) + DBNullToDec(objJoutai.Item(y)("PurchaseLandBuildPrice")))
                        XlsReport1.Cell("**購入_合計_価格" & CStr(intCnt)).Value = intPurchaseGokeiPrice

                        '**交換の場合　　①**交換_宅地_件数  ②**交換_宅地_価格   ③**交換_建物_件数　④**交換_建物_価格
                        '               　　　⑤**交換_宅建_件数  ⑥**交換_宅建_価格   ⑦**交換_合計_件数　⑧**交換_合計_価格
                        XlsReport1.Cell("**交換_宅地_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeLandNumber"), 0))
                        ' Exchanges follow the same layout: three categories, then a count total
                        ' in an Integer and a price total in a Long.
                        XlsReport1.Cell("**交換_宅地_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeLandPrice"), 0))

                        XlsReport1.Cell("**交換_建物_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeBuildNumber"), 0))
                        XlsReport1.Cell("**交換_建物_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeBuildPrice"), 0))

                        XlsReport1.Cell("**交換_宅建_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeLandBuildNumber"), 0))
                        XlsReport1.Cell("**交換_宅建_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeLandBuildPrice"), 0))

                        intExchangeGokeiNumber = CInt(DBNullToInt(objJoutai.Item(y)("ExchangeLandNumber")) + DBNullToInt(objJoutai.Item(y)("ExchangeBuildNumber")) + DBNullToInt(objJoutai.Item(y)("ExchangeLandBuildNumber")))
                        XlsReport1.Cell("**交換_合計_件数" & CStr(intCnt)).Value = intExchangeGokeiNumber

                        intExchangeGokeiPrice = CLng(DBNullToDec(objJoutai.Item(y)("ExchangeLandPrice")) + DBNullToDec(objJoutai.Item(y)("ExchangeBuildPrice")) + DBNullToDec(objJoutai.Item(y)("ExchangeLandBuildPrice")))
                        XlsReport1.Cell("**交換_合計_価格" & CStr(intCnt)).Value = intExchangeGokeiPrice

                        ' The slot advances only after all three trade kinds are written. After
                        ' the loop, intCnt is one past the last filled slot.
                        intCnt = intCnt + 1
                    Next

                    'MAX５行に達するまでデータがない場合、空白行を作る
                    If intCnt <= 5 Then
                        ' Only the two date cells of the remaining slots get a blank 年 月 日
                        ' placeholder; their count and price cells keep whatever the template
                        ' holds. Example: three records leave intCnt at 4, so slots 4 and 5 are
                        ' padded. With seven records in the paged case, slots 3 to 5 of page two
                        ' are padded.
                        For intCnt = intCnt To 5
                            '年(from)
                            XlsReport1.Cell("**実績_期間始め" & CStr(intCnt)).Value = "     年     月     日"

                            '年(to)
                            XlsReport1.Cell("**実績_期間終わり" & CStr(intCnt)).Value = "     年     月     日"

                        Next
                    End If
                End If

                '再印刷時
                If blnTemp = False And objJoutai.Count > 5 Then

                    ' Count minus 5 through Count minus 1 selects the last five records of the
                    ' view, in view order, into slots 1 to 5 of one page; earlier records are not
                    ' printed, and no page break is needed. Example: with eight records,
                    ' zero-based indexes 3 to 7 are printed.
                    For y = objJoutai.Count - 5 To objJoutai.Count - 1
                        ' The era prefixes are reset for each record, so a value from the previous
                        ' record never carries over.
                        Dim strPeriodNengo1 As String = String.Empty
                        Dim strPeriodNengo2 As String = String.Empty

                        Dim Period1 As String = Nz(objJoutai.Item(y)("PeriodNengo1"), "")

                        Select Case Period1
                            Case "平成"
                                strPeriodNengo1 = "H"
                                GoTo Period3
                            Case Else
                        End Select

                        If Nz(objJoutai.Item(y)("PeriodYear1"), "") <> "" Then
                            If Nz(objJoutai.Item(y)("PeriodYear1"), "") >= 21 AndAlso Nz(objJoutai.Item(y)("PeriodYear1"), "") <= 31 Then
                                strPeriodNengo1 = "H"
                            Else
                                strPeriodNengo1 = "R"
                            End If
                        End If
' Labels in Visual Basic are scoped to the whole method, so this loop needs its own names, Period3
' and Period4, for the same jumps.
Period3:

                        Dim Period2 As String = Nz(objJoutai.Item(y)("PeriodNengo2"), "")

                        Select Case Period2
                            Case "平成"
                                strPeriodNengo2 = "H"
                                GoTo Period4
                            Case Else
                        End Select

                        If Nz(objJoutai.Item(y)("PeriodYear2"), "") <> "" Then
                            If Nz(objJoutai.Item(y)("PeriodYear2"), "") >= 21 AndAlso Nz(objJoutai.Item(y)("PeriodYear2"), "") <= 31 Then
                                strPeriodNengo2 = "H"
                            Else
                                strPeriodNengo2 = "R"
                            End If
                        End If
Period4:

                        'MAX5行に達するまでの行数分回し以下の処理を行う
                        '**売却の場合   ①**売却_宅地_件数  ②**売却_宅地_価格   ③**売却_建物_件数　④**売却_建物_価格	
                        '               ⑤**売却_宅建_件数  ⑥**売却_宅建_価格   ⑦**売却_合計_件数　⑧**売却_合計_価格	
                        XlsReport1.Cell("**実績_期間始め" & CStr(intCnt)).Value = strPeriodNengo1 & Nz(objJoutai.Item(y)("PeriodYear1"), "") & "年" & Nz(objJoutai.Item(y)("PeriodMonth1"), "") & "月" & Nz(objJoutai.Item(y)("PeriodDay1"), "") & "日"

                        ' The date cells are filled from the same columns and with the same format
                        ' as in the first branch, using intCnt, which starts here at 1.
                        XlsReport1.Cell("**実績_期間終わり" & CStr(intCnt)).Value = strPeriodNengo2 & Nz(objJoutai.Item(y)("PeriodYear2"), "") & "年" & Nz(objJoutai.Item(y)("PeriodMonth2"), "") & "月" & Nz(objJoutai.Item(y)("PeriodDay2"), "") & "日"


                        XlsReport1.Cell("**売却_宅地_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleLandNumber"), 0))
                        XlsReport1.Cell("**売却_宅地_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleLandPrice"), 0))

                        XlsReport1.Cell("**売却_建物_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleBuildNumber"), 0))
                        XlsReport1.Cell("**売却_建物_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleBuildPrice"), 0))

                        XlsReport1.Cell("**売却_宅建_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleLandBuildNumber"), 0))
                        XlsReport1.Cell("**売却_宅建_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("SaleLandBuildPrice"), 0))

                        intSaleGokeiNumber = CInt(DBNullToInt(objJoutai.Item(y)("SaleLandNumber")) + DBNullToInt(objJoutai.Item(y)("SaleBuildNumber")) + DBNullToInt(objJoutai.Item(y)("SaleLandBuildNumber")))
                        XlsReport1.Cell("**売却_合計_件数" & CStr(intCnt)).Value = intSaleGokeiNumber

                        intSaleGokeiPrice = CLng(DBNullToDec(objJoutai.Item(y)("SaleLandPrice")) + DBNullToDec(objJoutai.Item(y)("SaleBuildPrice")) + DBNullToDec(objJoutai.Item(y)("SaleLandBuildPrice")))
                        XlsReport1.Cell("**売却_合計_価格" & CStr(intCnt)).Value = intSaleGokeiPrice

                        '**購入の場合　　①**購入_宅地_件数  ②**購入_宅地_価格   ③**購入_建物_件数　④**購入_建物_価格
                        '               　　　⑤**購入_宅建_件数  ⑥**購入_宅建_価格   ⑦**購入_合計_件数　⑧**購入_合計_価格
                        XlsReport1.Cell("**購入_宅地_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseLandNumber"), 0))
                        XlsReport1.Cell("**購入_宅地_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseLandPrice"), 0))

                        XlsReport1.Cell("**購入_建物_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseBuildNumber"), 0))
                        XlsReport1.Cell("**購入_建物_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseBuildPrice"), 0))

                        XlsReport1.Cell("**購入_宅建_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseLandBuildNumber"), 0))
                        XlsReport1.Cell("**購入_宅建_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("PurchaseLandBuildPrice"), 0))

                        intPurchaseGokeiNumber = CInt(DBNullToInt(objJoutai.Item(y)("PurchaseLandNumber")) + DBNullToInt(objJoutai.Item(y)("PurchaseBuildNumber")) + DBNullToInt(objJoutai.Item(y)("PurchaseLandBuildNumber")))
                        XlsReport1.Cell("**購入_合計_件数" & CStr(intCnt)).Value = intPurchaseGokeiNumber

                        intPurchaseGokeiPrice = CLng(DBNullToDec(objJoutai.Item(y)("PurchaseLandPrice")) + DBNullToDec(objJoutai.Item(y)("PurchaseBuildPrice")) + DBNullToDec(objJoutai.Item(y)("PurchaseLandBuildPrice")))
                        XlsReport1.Cell("**購入_合計_価格" & CStr(intCnt)).Value = intPurchaseGokeiPrice

                        '**交換の場合　　①**交換_宅地_件数  ②**交換_宅地_価格   ③**交換_建物_件数　④**交換_建物_価格
                        '               　　　⑤**交換_宅建_件数  ⑥**交換_宅建_価格   ⑦**交換_合計_件数　⑧**交換_合計_価格
                        XlsReport1.Cell("**交換_宅地_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeLandNumber"), 0))
                        XlsReport1.Cell("**交換_宅地_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeLandPrice"), 0))

                        XlsReport1.Cell("**交換_建物_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeBuildNumber"), 0))
                        XlsReport1.Cell("**交換_建物_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeBuildPrice"), 0))

                        XlsReport1.Cell("**交換_宅建_件数" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeLandBuildNumber"), 0))
                        XlsReport1.Cell("**交換_宅建_価格" & CStr(intCnt)).Value = Int(Nz(objJoutai.Item(y)("ExchangeLandBuildPrice"), 0))

                        intExchangeGokeiNumber = CInt(DBNullToInt(objJoutai.Item(y)("ExchangeLandNumber")) + DBNullToInt(objJoutai.Item(y)("ExchangeBuildNumber")) + DBNullToInt(objJoutai.Item(y)("ExchangeLandBuildNumber")))
                        XlsReport1.Cell("**交換_合計_件数" & CStr(intCnt)).Value = intExchangeGokeiNumber

                        intExchangeGokeiPrice = CLng(DBNullToDec(objJoutai.Item(y)("ExchangeLandPrice")) + DBNullToDec(objJoutai.Item(y)("ExchangeBuildPrice")) + DBNullToDec(objJoutai.Item(y)("ExchangeLandBuildPrice")))
                        XlsReport1.Cell("**交換_合計_価格" & CStr(intCnt)).Value = intExchangeGokeiPrice

                        ' The slot advances once per record, so the five selected records end in
                        ' slots 1 through 5 and intCnt ends at 6.
                        intCnt = intCnt + 1
                    Next
                    'MAX５行に達するまでデータがない場合、空白行を作る
                    If intCnt <= 5 Then
                        For intCnt = intCnt To 5
                            XlsReport1.Cell("**実績_期間始め" & CStr(intCnt)).Value = "     年     月     日"
                            XlsReport1.Cell("**実績_期間終わり" & CStr(intCnt)).Value = "     年     月     日"
                        Next
                    End If

                End If

            End Using

            '== 201409 ADD START =================================================================================
            '== Ｎ終わったら改ページ
            XlsReport1.Page.End()
            '== 201409 ADD E N D =================================================================================
            XlsReport1.Report.End()

            ' ErrorNo is checked only after both the page and the report are closed. objDocument
            ' is assigned only on ERROR_SUCCESS, so callers should read it only when True is
            ' returned.
            If XlsReport1.ErrorNo = ErrorNo.ERROR_SUCCESS Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' Any exception is logged with its stack trace under this method's name and turns into
            ' False. This includes a non-numeric year, a company code or total beyond its numeric
            ' range, or a failure in the report engine or data calls.
            gErrMsg("clsPrintDocment - PrintXlsA08", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        End Try
    End Function


#End Region

#End Region

End Class
