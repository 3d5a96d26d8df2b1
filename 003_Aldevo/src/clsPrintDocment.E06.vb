' Fills a VBReport8 Excel template with a deposit notification form and hands the finished
' document back through objDocument. PrintXlsE06 opens the template and writes the notification
' date. It then loads the license-holder, security-info, prior-deposit and office views and builds
' one page per loop pass. Every page repeats the header and current-deposit fields from row 0 of
' the license-holder and security-info views. Each page then takes up to three prior deposits and
' up to six offices, using counters that carry over from page to page. The result is True only
' when the report ends with no error code.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' 登記事項変更届出処分に州する保証書
    ''' </summary>
    ''' <param name="objDocument">Document</param>
    ''' <param name="lngCompanyCD">企業コード</param>
    ''' <param name="strFileName">ファイル名</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function PrintXlsE06(ByRef objDocument As Document, ByVal lngCompanyCD As Long,
                                ByVal strFileName As String, ByVal lngID As Long) As Boolean

        Dim objOLEDB As New OleDb.OleDbConnection
        Dim objDataAdapter As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty

        Dim ds As New DataSet
        Dim dsCompany As New DataSet
        Dim dsUserInfo As New DataSet
        Dim dsType As New DataSet
        Dim dvCompany As DataView
        Dim dvLicenseHolder As DataView
        Dim dvSecurityInfo As DataView
        Dim dvSecurityDeposit As DataView
        Dim dvOffice As DataView
        Dim dvSecurityOffice As DataView

        ' The page loop stops only when both flags are True, meaning the prior-deposit list and
        ' the office list are both exhausted.
        Dim booSecurityEnd As Boolean = False
        Dim booOfficeEnd As Boolean = False
        Dim strOfficeCurrentCount As Integer = 0
        Dim intSecurityMax As Integer = 0
        Dim intOfficeMax As Integer = 0
        ' These counters persist across pages and index the next unprinted row in
        ' dvSecurityDeposit and dvSecurityOffice.
        Dim intSecurityCurrentCount As Integer = 0
        Dim intOfficeCurrentCount As Integer = 0

        Try
            Dim ArraySendAddresse As New ArrayList
            Dim ArraySendAddresseTanto As New ArrayList

            ' Options come from the shared gPrtOption; of these locals, adteAdd feeds the
            ' notification date below.
            Dim avntCopies As Integer = gPrtOption.intPrintCopies
            Dim adteAdd As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'フォルダ指定
            If Not gPrtOption.strUserLayoutName = String.Empty Then
                ' A user layout name, when set, replaces the default template path entirely and is
                ' resolved under the configured user form folder.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            ' Report.Start, File and Page.Start run in this order before any cell is written.
            ' Sheet1 is also the sheet that each extra page in the loop is started from.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            ' Transparent fill and 1.5 line weight are set here, before any line or mark is drawn
            ' below.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' Margins come from the document data for strFileName. The same call is repeated for
            ' each added page.
            Using clsApp As New clsApplication
                setMargin(clsApp.GetTBDocData(strFileName))
            End Using

            '届出日'
            If IsDBNull(adteAdd) = False Then
                ' Date.MinValue means no date was entered, and the date cells are then left
                ' unwritten. The date is written once, before the page loop.
                If adteAdd <> Date.MinValue Then
                    Dim AddDate As Date = CDate(mclsCP.gvarNullToEmpty(adteAdd))
                    Dim strAddDate As String = String.Empty
                    Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                    ' With the Japanese calendar, gg gives the era name and yy the year within the
                    ' era. CInt drops the leading zero, so a date in 2020 prints era 令和 and year
                    ' 2.
                    ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                    XlsReport1.Cell("**届出日_年号").Value = AddDate.ToString("gg", ci)
                    XlsReport1.Cell("**届出日_年").Value = CInt(AddDate.ToString("yy", ci))
                    XlsReport1.Cell("**届出日_月").Value = CInt(AddDate.ToString("MM", ci))
                    XlsReport1.Cell("**届出日_日").Value = CInt(AddDate.ToString("dd", ci))
                End If
            End If

            Using clsApp As New clsApplication
                '会社情報データ取得()'
                dvCompany = clsApp.GetCompanyData(gCompanyInfo.lngCompanyCD)
                '免許情報データ取得()'
                dvLicenseHolder = clsApp.GetLicenseHolderData(gCompanyInfo.lngCompanyCD)
                '変更（登記）データ取得()'
                dvSecurityInfo = clsApp.GetSecurityInfoData(lngID)
                '供託金データ取得()'
                dvSecurityDeposit = clsApp.GetSecurityDepositData(lngID)
                '営業所データ取得()''
                dvSecurityOffice = clsApp.GetSecurityOfficeData(lngID)

                ' A pending cancel returns False after the data loads and before any page content
                ' is written.
                If gPrintCancel = True Then Return False

                ' These counts drive paging: each page takes at most three prior deposits and six
                ' offices.
                intSecurityMax = dvSecurityDeposit.Count
                intOfficeMax = dvSecurityOffice.Count


                ' Each pass builds one page. For example, 4 prior deposits and 2 offices give page
                ' one with deposits 1 to 3 and both offices, then page two with deposit 4 only.
                Do Until booSecurityEnd And booOfficeEnd

                    '免許者代表者氏名
                    Dim blnSeikyu As Boolean = False

                    '所在地
                    If IsDBNull(dvLicenseHolder(0)("RegionalBureauCD")) = False Then

                        ' A bureau code of null or 0 leaves blnSeikyu False, so the governor
                        ' branch further down is used instead.
                        If Not dvLicenseHolder(0)("RegionalBureauCD") = 0 Then

                            ' Code 1 takes the Else branch: the bureau name is printed as stored,
                            ' with lines on F5 and E7.
                            If Not dvLicenseHolder(0)("RegionalBureauCD") = 1 Then

                                ' Codes other than 1 and 10 get 長 appended to the bureau name,
                                ' while code 10 prints the name as stored. Both draw lines on E6
                                ' and E7.
                                If Not dvLicenseHolder(0)("RegionalBureauCD") = 10 Then
                                    XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHolder(0)("RegionalBureauNM")) & "長"
                                ElseIf dvLicenseHolder(0)("RegionalBureauCD") = 10 Then
                                    XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHolder(0)("RegionalBureauNM"))
                                End If

                                ' Each AddLine pair draws two parallel horizontal lines at heights
                                ' 2.5 and 3.5. Which cells get them depends on the bureau branch.
                                XlsReport1.Cell("E6").Drawing.AddLine(ShapeType.Line1, 0, 2.5, 30, 2.5)
                                XlsReport1.Cell("E6").Drawing.AddLine(ShapeType.Line1, 0, 3.5, 30, 3.5)
                                XlsReport1.Cell("E7").Drawing.AddLine(ShapeType.Line1, 20, 2.5, 30, 2.5)
                                XlsReport1.Cell("E7").Drawing.AddLine(ShapeType.Line1, 20, 3.5, 30, 3.5)

                                blnSeikyu = True
                            Else

                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHolder(0)("RegionalBureauNM"))

                                XlsReport1.Cell("F5").Drawing.AddLine(ShapeType.Line1, 5, 2.5, 30, 2.5)
                                XlsReport1.Cell("F5").Drawing.AddLine(ShapeType.Line1, 5, 3.5, 30, 3.5)
                                XlsReport1.Cell("E7").Drawing.AddLine(ShapeType.Line1, 20, 2.5, 30, 2.5)
                                XlsReport1.Cell("E7").Drawing.AddLine(ShapeType.Line1, 20, 3.5, 30, 3.5)

                                blnSeikyu = True
                            End If

                        End If

                    End If

                    ' With no usable bureau code, the license holder name goes in the governor
                    ' cell and the bureau cell gets the fixed label. The lines go on F5 and E6.
                    If blnSeikyu = False Then
                        XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvLicenseHolder(0)("LicenseHoldersNM"))
                        XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                        XlsReport1.Cell("F5").Drawing.AddLine(ShapeType.Line1, 2, 2.5, 27, 2.5)
                        XlsReport1.Cell("F5").Drawing.AddLine(ShapeType.Line1, 2, 3.5, 27, 3.5)
                        XlsReport1.Cell("E6").Drawing.AddLine(ShapeType.Line1, 0, 2.5, 30, 2.5)
                        XlsReport1.Cell("E6").Drawing.AddLine(ShapeType.Line1, 0, 3.5, 30, 3.5)

                    End If

                    '申請者
                    PrintApplicant(gCompanyInfo.lngCompanyCD)

                    '免許番号'
                    PrintLicenseNumber(gCompanyInfo.lngCompanyCD)

                    '供託の原因
                    XlsReport1.Cell("**供託の原因").Value = Nz(dvSecurityInfo(0)("Reason"), 0) + 1

                    '供託番号'
                    Dim strDepositYear As String = Nz(dvSecurityInfo(0)("DepositYear"), "")
                    ' DepositYear starts with a two-character era name. For example, 平成27年度 gives
                    ' the era 平成 and the remainder 27年度.
                    If strDepositYear <> String.Empty Then

                        Dim strYear As String = Microsoft.VisualBasic.Left(strDepositYear, 2)
                        Dim strNum As String = strDepositYear.Replace(strYear, "")

                        ' A remainder longer than four characters keeps its first two characters.
                        ' A shorter one only loses 年度, so 27年度 gives 27 and 5年度 gives 5.
                        If strNum.Length > 4 Then
                            strNum = Microsoft.VisualBasic.Left(strNum, 2)
                        Else
                            strNum = strNum.Replace("年度", "")
                        End If

                        ' Era names map to one-letter codes, and an unrecognised era writes an
                        ' empty era cell.
                        Select Case strYear
                            Case "明治"
                                strYear = "M"
                            Case "大正"
                                strYear = "T"
                            Case "昭和"
                                strYear = "S"
                            Case "平成"
                                strYear = "H"
                            Case "令和"
                                strYear = "R"
                            Case Else
                                strYear = ""
                        End Select

                        XlsReport1.Cell("**供託番号_年号").Value = strYear

                        ' The year is right-aligned into two single-character cells: 5 gives blank
                        ' and 5, and 27 gives 2 and 7. Any other length leaves both cells
                        ' unwritten.
                        Select Case strNum.Count  '年
                            Case 1
                                XlsReport1.Cell("**供託番号_年1").Value = ""
                                XlsReport1.Cell("**供託番号_年2").Value = strNum
                            Case 2
                                XlsReport1.Cell("**供託番号_年1").Value = strNum.Substring(0, 1)
                                XlsReport1.Cell("**供託番号_年2").Value = strNum.Substring(1, 1)
                        End Select

                    End If
                    ' DepositType 1, 2 or 3 draws a shape at N30, S30 or N31. Any other value,
                    ' including the null default 0, draws nothing.
                    Select Case Nz(dvSecurityInfo(0)("DepositType"), 0)
                        Case CStr(1)
                            XlsReport1.Cell("N30").Drawing.AddShape(ShapeType.Line2, 1, -1, 6, 5)
                        Case CStr(2)
                            XlsReport1.Cell("S30").Drawing.AddShape(ShapeType.Line2, 2, -1, 7, 5)
                        Case CStr(3)
                            XlsReport1.Cell("N31").Drawing.AddShape(ShapeType.Line2, 1, -1, 6, 5)
                    End Select

                    Dim i As Integer
                    Dim intMoneyDigit As Integer
                    ' Digits are right-aligned into cells 番号1 to 番号7. Character i of an
                    ' n-character number goes to cell 8 - n + i, and cells 1 to 7 - n get 0. For
                    ' example, 123 fills cells 5 to 7 and puts 0 in cells 1 to 4.
                    intMoneyDigit = Nz(dvSecurityInfo(0)("DepositNumber"), "").Count
                    'MOD start 2015/08/26 クリアファイル No.11
                    For i = 0 To intMoneyDigit - 1
                        XlsReport1.Cell("**供託番号_" & "番号" & 8 - intMoneyDigit + i).Value = Nz(dvSecurityInfo(0)("DepositNumber"), "").Substring(i, 1)
                    Next
                    'MOD  end  2015/08/26 クリアファイル No.11
                    For i = 1 To 7 - intMoneyDigit 'MOD 2015/08/26 クリアファイル No.11
                        XlsReport1.Cell("**供託番号_" & "番号" & i).Value = "0"
                    Next

                    ' A null deposit date and a Date.MinValue deposit date both count as not
                    ' entered, and the date cells are then left unwritten.
                    If IsDBNull(dvSecurityInfo(0)("DepositDate")) Then '未入力
                    Else

                        If Nz(dvSecurityInfo(0)("DepositDate"), "") = Date.MinValue Then  '未入力
                        Else
                            Dim strDepositDate As Date = CDate(mclsCP.gvarNullToEmpty(dvSecurityInfo(0)("DepositDate")))
                            Dim strAddDate As String = String.Empty
                            Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                            ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                            XlsReport1.Cell("**供託年月日_年号").Value = strDepositDate.ToString("gg", ci)
                            XlsReport1.Cell("**供託年月日_年").Value = CInt(strDepositDate.ToString("yy", ci))
                            XlsReport1.Cell("**供託年月日_月").Value = CInt(strDepositDate.ToString("MM", ci))
                            XlsReport1.Cell("**供託年月日_日").Value = CInt(strDepositDate.ToString("dd", ci))
                        End If

                    End If

                    ' Legal bureau, branch and sub-office names print as stored, or empty when
                    ' null.
                    XlsReport1.Cell("**供託所_法務局").Value = Nz(dvSecurityInfo(0)("LegalBureau"), "")
                    XlsReport1.Cell("**供託所_支局").Value = Nz(dvSecurityInfo(0)("BranchOffice"), "")
                    XlsReport1.Cell("**供託所_出張所").Value = Nz(dvSecurityInfo(0)("BranchPlace"), "")

                    Dim intMoneyDigit2 As Long
                    ' Money digits are right-aligned into 金銭1 to 金銭10 without zero padding.
                    ' Character i goes to cell 11 - n + i, so 50000 fills cells 6 to 10 and cells
                    ' 1 to 5 are not written.
                    intMoneyDigit2 = Nz(dvSecurityInfo(0)("Money"), "").Count
                    'MOD start 2015/08/26 クリアファイル No.11
                    For i = 0 To intMoneyDigit2 - 1
                        XlsReport1.Cell("**金銭" & 11 - intMoneyDigit2 + i).Value = Nz(dvSecurityInfo(0)("Money"), "").Substring(i, 1)
                    Next
                    'MOD  end  2015/08/26 クリアファイル No.11

                    Dim lngSecurities As Long = Nz(dvSecurityInfo(0)("Securities"), 0)
                    ' Unlike the other amounts, securities go into a single cell as a
                    ' thousands-separated number, and null prints 0.
                    XlsReport1.Cell("**有価証券").Value = lngSecurities.ToString("#,0")

                    Dim intMoneyDigit3 As Long
                    intMoneyDigit3 = Nz(dvSecurityInfo(0)("AppropriatedAmount"), "").Count
                    'MOD start 2015/08/26 クリアファイル No.11
                    For i = 0 To intMoneyDigit3 - 1
                        ' Uses the same right-alignment as the money field, into 充当額1 to 充当額10.
                        XlsReport1.Cell("**充当額" & 11 - intMoneyDigit3 + i).Value = Nz(dvSecurityInfo(0)("AppropriatedAmount"), "").Substring(i, 1)
                    Next
                    'MOD  end  2015/08/26 クリアファイル No.11

                    Dim intMoneyDigit4 As Long
                    intMoneyDigit4 = Nz(dvSecurityInfo(0)("TransferGovbonds"), "").Count
                    'MOD start 2015/08/26 クリアファイル No.11
                    For i = 0 To intMoneyDigit4 - 1
                        ' Uses the same right-alignment again, into 振替国債1 to 振替国債10.
                        XlsReport1.Cell("**振替国債" & 11 - intMoneyDigit4 + i).Value = Nz(dvSecurityInfo(0)("TransferGovbonds"), "").Substring(i, 1)
                    Next
                    'MOD  end  2015/08/26 クリアファイル No.11

                    If booSecurityEnd = False Then
                        ' With no prior deposits the flag is set at once, so only offices can add
                        ' pages.
                        If intSecurityMax > 0 Then
                            ' intSecurityCount is the slot on this page, from 0 to 2.
                            ' intSecurityCurrentCount is the dvSecurityDeposit row, which
                            ' continues from the previous page.
                            For intSecurityCount As Integer = 0 To 2 'MOD 2021/03/04 0から2に変更
                                ' After the last row, the remaining slots on this page stay empty
                                ' and the flag is set.
                                If intSecurityCurrentCount <> intSecurityMax Then

                                    '<-入力されている場合のみ出力に変更(300dpi対応)
                                    '前供託番号
                                    Dim strPrevDepositYear As String = Nz(dvSecurityDeposit(intSecurityCurrentCount)("DepositYear"), "")
                                    If strPrevDepositYear <> "" Then

                                        ' Here the first two characters after the era are kept and
                                        ' 年 is removed, so 27年度 gives 27 and 5年度 gives 5.
                                        Dim strYear As String = Microsoft.VisualBasic.Left(strPrevDepositYear, 2)
                                        ' The first two characters after the era name, without the
                                        ' year suffix.
                                        Dim strNum As String = Microsoft.VisualBasic.Left(strPrevDepositYear.Replace(strYear, ""), 2).Replace("年", "")

                                        Select Case strYear
                                            Case "明治"
                                                strYear = "M"
                                            Case "大正"
                                                strYear = "T"
                                            Case "昭和"
                                                strYear = "S"
                                            Case "平成"
                                                strYear = "H"
                                            Case "令和"
                                                strYear = "R"
                                            Case Else
                                                strYear = ""
                                        End Select

                                        ' Slot numbers in cell names are 1-based, so slot 0 writes
                                        ' to 前供託番号1.
                                        XlsReport1.Cell("**前供託番号" & intSecurityCount + 1 & "_年号").Value = strYear

                                        Select Case strNum.Count  '年
                                            Case 1
                                                XlsReport1.Cell("**前供託番号" & intSecurityCount + 1 & "_年1").Value = ""
                                                XlsReport1.Cell("**前供託番号" & intSecurityCount + 1 & "_年2").Value = strNum
                                            Case 2
                                                XlsReport1.Cell("**前供託番号" & intSecurityCount + 1 & "_年1").Value = strNum.Substring(0, 1)
                                                XlsReport1.Cell("**前供託番号" & intSecurityCount + 1 & "_年2").Value = strNum.Substring(1, 1)
                                        End Select

                                    End If
                                    '前供託番号
                                    Select Case Nz(dvSecurityDeposit(intSecurityCurrentCount)("DepositType"), 0)
                                        ' Prior deposits use type codes 0, 1 and 2 for AI37, AN37
                                        ' and AI38. The offset intSecurityCount * 2 places each
                                        ' slot's mark in its own area.
                                        Case CStr(0)
                                            XlsReport1.Cell("AI37", 0, intSecurityCount * 2).Drawing.AddShape(ShapeType.Line2, 1, -1, 6, 5)
                                        Case CStr(1)
                                            XlsReport1.Cell("AN37", 0, intSecurityCount * 2).Drawing.AddShape(ShapeType.Line2, 2, -1, 7, 5)
                                        Case CStr(2)
                                            XlsReport1.Cell("AI38", 0, intSecurityCount * 2).Drawing.AddShape(ShapeType.Line2, 1, -1, 6, 5)
                                    End Select

                                    Dim intMoneyDigit5 As Integer '2015/08/26 追加
                                    ' Uses the same right-alignment into cells 1 to 7 as the
                                    ' current number, but without zero padding.
                                    intMoneyDigit5 = Nz(dvSecurityDeposit(intSecurityCurrentCount)("DepositNumber"), "").Count
                                    For intDepositNum As Integer = 0 To intMoneyDigit5 - 1
                                        XlsReport1.Cell("**前供託番号" & intSecurityCount + 1 & "_" & "番号" & 8 - intMoneyDigit5 + intDepositNum).Value = Nz(dvSecurityDeposit(intSecurityCurrentCount)("DepositNumber"), "").Substring(intDepositNum, 1) 'MOD 2015/08/26 クリアファイル No.11
                                    Next

                                    If IsDBNull(dvSecurityDeposit(intSecurityCurrentCount)("DepositDate")) Then '未入力

                                    Else

                                        If Nz(dvSecurityDeposit(intSecurityCurrentCount)("DepositDate"), "") = Date.MinValue Then  '未入力

                                        Else
                                            Dim strDepositDate As Date = CDate(mclsCP.gvarNullToEmpty(Nz(dvSecurityDeposit(intSecurityCurrentCount)("DepositDate"), "")))
                                            Dim strAddDate As String = String.Empty
                                            Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                                            ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                            XlsReport1.Cell("**前供託年月日" & intSecurityCount + 1 & "_年号").Value = strDepositDate.ToString("gg", ci)
                                            XlsReport1.Cell("**前供託年月日" & intSecurityCount + 1 & "_年").Value = CInt(strDepositDate.ToString("yy", ci))
                                            XlsReport1.Cell("**前供託年月日" & intSecurityCount + 1 & "_月").Value = CInt(strDepositDate.ToString("MM", ci))
                                            XlsReport1.Cell("**前供託年月日" & intSecurityCount + 1 & "_日").Value = CInt(strDepositDate.ToString("dd", ci))
                                        End If

                                    End If

                                    ' Advancing this shared index is what lets the next page
                                    ' resume at the following deposit.
                                    intSecurityCurrentCount = intSecurityCurrentCount + 1
                                Else
                                    booSecurityEnd = True
                                End If
                            Next
                        Else
                            booSecurityEnd = True
                        End If

                        ' Covers a list that exactly fills the third slot, where the Else above is
                        ' never reached. Without it, an extra page with only header fields would
                        ' start.
                        If intSecurityCurrentCount = intSecurityMax Then
                            booSecurityEnd = True
                        End If
                    End If
                    '<-営業所部分ADD(300dpi対応)
                    If booOfficeEnd = False Then
                        If intOfficeMax > 0 Then
                            For intOfficeCount As Integer = 0 To 5
                                If intOfficeCurrentCount <> intOfficeMax Then
                                    ' Each office row supplies only an OfficeCD, so the office
                                    ' record is fetched per slot and only its first row is used.
                                    dvOffice = clsApp.GetOfficeData(Nz(dvSecurityOffice(intOfficeCurrentCount)("OfficeCD"), ""))

                                    '届出時（登記）営業所入力欄３
                                    XlsReport1.Cell("**事務所" & intOfficeCount + 1 & "_名称2").Value = Nz(dvOffice(0)("OfficeNM"), "") '頁指定
                                    ' The address is 〒, then the postal code and two spaces, then
                                    ' the three prefecture parts and two address lines run
                                    ' together. Null parts become empty.
                                    XlsReport1.Cell("**事務所" & intOfficeCount + 1 & "_所在地2").Value =
                                            "〒" & Nz(dvOffice(0)("ZipCD"), "") & "  " &
                                            Nz(dvOffice(0)("PrefName1"), "") &
                                            Nz(dvOffice(0)("PrefName2"), "") &
                                            Nz(dvOffice(0)("PrefName3"), "") &
                                            Nz(dvOffice(0)("Address1"), "") &
                                            Nz(dvOffice(0)("Address2"), "")

                                    intOfficeCurrentCount = intOfficeCurrentCount + 1
                                Else
                                    booOfficeEnd = True
                                End If
                            Next
                        Else
                            booOfficeEnd = True
                        End If

                        ' Works like the deposit check: exactly six offices end the list without
                        ' an extra page.
                        If intOfficeCurrentCount = intOfficeMax Then
                            booOfficeEnd = True
                        End If

                    End If

                    ' This reads as Not booSecurityEnd Or Not booOfficeEnd: a new page starts only
                    ' while either list has rows left.
                    If booSecurityEnd = True = False Or booOfficeEnd = True = False Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        setMargin(clsApp.GetTBDocData(strFileName))
                    End If
                Loop

                ' The loop always leaves its last page open, so that page is closed here before
                ' the report ends.
                XlsReport1.Page.End()
                XlsReport1.Report.End()

            End Using

            ' The component's error code decides the result. Only on success is the document
            ' handed back through the ByRef objDocument.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception is logged with its stack trace and returns False. This includes an
            ' empty license-holder or security-info view, since row 0 is read unchecked.
            gErrMsg("clsPrintDocment - PrintXlsE06", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function

End Class
