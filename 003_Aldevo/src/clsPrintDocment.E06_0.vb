' Builds a paged deposit report in the XlsReport1 engine. It opens an Excel template or the user's
' own layout, loads the license holder, the current deposit, a list of earlier deposits and a list
' of offices through clsApplication, and writes them into named template cells. Each pass of the
' main loop fills one page. The addressee, applicant and current-deposit fields are rewritten on
' every page, while two cursors, intMax1 and intMax2, move through the earlier deposits three rows
' at a time and the offices six rows at a time. Pages are added until both lists are used up, and
' the finished Document is returned through objDocument only when the engine reports success.
Imports System.Data.OleDb
Imports AdvanceSoftware.VBReport8
Imports System.Globalization
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class clsPrintDocment


#Region " PrintReportE06 "
    ''' <summary>
    ''' 供託金の保全状況報告書
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <param name="strFileName"></param>
    ''' <param name="lngID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PrintXlsE06_0(ByRef objDocument As Document,
                                  ByVal lngCompanyCD As Long,
                                  ByVal strFileName As String,
                                  ByVal lngID As Long) As Boolean
        Dim odbConnection As New OleDbConnection
        Dim odaAdapter As New OleDbDataAdapter
        Dim mstrSQL As String = String.Empty

        Dim DataSet1 As New DataSet
        Dim DataSet2 As New DataSet
        Dim DataSet3 As New DataSet
        Dim DataSet4 As New DataSet
        Dim dv As DataView
        Dim dv1 As DataView
        Dim dv2 As DataView
        Dim dv3 As DataView
        Dim dv4 As DataView
        Dim dv5 As DataView
        Dim dv6 As DataView
        ' Set once the matching list has been fully written; the page loop ends only when both
        ' flags are True.
        Dim bolEndAmount As Boolean = False
        Dim bolEndOffice As Boolean = False
        ' Cursors into dv3 (earlier deposits) and dv6 (offices). They keep their values across
        ' pages, so each page continues where the previous one stopped.
        Dim intMax1 As Integer = 0
        Dim intMax2 As Integer = 0

        ' Row counts of dv3 and dv6, taken once after loading and compared against the cursors to
        ' detect the end of each list.
        Dim SecurityDeposit As Integer = 0
        Dim SecurityOffice As Integer = 0

        Try
            Dim olstFile As New ArrayList
            Dim olstFileName As New ArrayList
            Dim intCopies As Integer = CInt(gPrtOption.intPrintCopies)
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            ' CLng of a Boolean gives -1 for True and 0 for False; the proxy block later compares
            ' this value with False (0).
            Dim lngProxyApply As Long = CLng(gPrtOption.blnProxyApply)
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            'テンプレートファイル設定
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            '   個人設定のフォームがある場合、そちらを使う
            If Not gPrtOption.strUserLayoutName = String.Empty Then
                ' A non-empty user layout name replaces the standard template entirely; the name
                ' is appended to the user form folder as given, with no extension added.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            'レポート開始
            XlsReport1.Report.Start()
            ' Report.Start and Report.File must come before Page.Start; both the cancel branch and
            ' the normal end close the page and then the report in that order.
            XlsReport1.Report.File()

            'ページ設定 ------------------------------
            XlsReport1.Page.Start("Sheet1", "1")
            ' 余白の設定
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            ' Fill and line weight are set on the drawing object before any of the strike lines
            ' and marks below are added.
            XlsReport1.Cell("").Drawing.LineWeight = 1.5
            '------------------------------------------

            Using clsApplication As New clsApplication
                ' Margins come from the document-settings data for this document name and are
                ' applied again on every new page.
                setMargin(clsApplication.GetTBDocData(strFileName))
            End Using

            ' Date.MinValue means no filing date was given, so the era cells keep their template
            ' content; the date is written before the page loop begins.
            If Not IsDBNull(dateAddDate) AndAlso dateAddDate <> Date.MinValue Then
                '届出日
                Dim strDate As Date = CDate(mclsCP.gvarNullToEmpty(dateAddDate))
                Dim strAdminDate As String = String.Empty
                Dim strJapanEraDate As CultureInfo
                strJapanEraDate = New CultureInfo("ja-JP", True)
                ' With JapaneseCalendar assigned, "gg" gives the era name and "yy" the year within
                ' that era; for 1 May 2020 the cells get 令和, 2, 5 and 1, because CInt drops the
                ' leading zeros of 02, 05 and 01.
                strJapanEraDate.DateTimeFormat.Calendar = New JapaneseCalendar()
                XlsReport1.Cell("**届出日_年号").Value = strDate.ToString("gg", strJapanEraDate)
                XlsReport1.Cell("**届出日_年").Value = CInt(strDate.ToString("yy", strJapanEraDate))
                XlsReport1.Cell("**届出日_月").Value = CInt(strDate.ToString("MM", strJapanEraDate))
                XlsReport1.Cell("**届出日_日").Value = CInt(strDate.ToString("dd", strJapanEraDate))

            End If

            ' データの取得
            Using clsApplication As New clsApplication
                ' dv1, dv2, dv4 and dv5 are read only at row 0. If one of them is empty, that
                ' indexing throws, and the Catch turns it into a False result.
                dv = clsApplication.GetCompanyData(CInt(gCompanyInfo.lngCompanyCD))
                dv1 = clsApplication.GetLicenseHolderData(CInt(gCompanyInfo.lngCompanyCD))
                dv2 = clsApplication.GetSecurityInfoData(CInt(lngID))
                dv3 = clsApplication.GetSecurityDepositData(CInt(lngID))
                dv6 = clsApplication.GetSecurityOfficeData(CInt(lngID))


                'キャンセル判定
                If gPrintCancel Then
                    XlsReport1.Page.End()
                    XlsReport1.Report.End()
                    Return False
                End If

                ' These counts drive the paging. A count of 0 marks that list as done on the first
                ' pass.
                SecurityDeposit = dv3.Count
                SecurityOffice = dv6.Count


                ' One pass produces one page. If there are no earlier deposits and no offices,
                ' both flags are set on the first pass and exactly one page is printed.
                While Not (bolEndAmount And bolEndOffice)

                    Dim blRegional As Boolean = False


                    ' Addressee chosen by RegionalBureauCD. Null or 0 falls through to the
                    ' governor branch, 1 and 10 print the bureau name as stored, and any other
                    ' code appends 長. The null test comes first so DBNull never reaches the
                    ' numeric comparisons.
                    If Not IsDBNull(dv1(0)("RegionalBureauCD")) Then
                        If Not dv1(0)("RegionalBureauCD") = 0 Then
                            If Not dv1(0)("RegionalBureauCD") = 1 Then
                                If Not dv1(0)("RegionalBureauCD") = 10 Then
                                    ' 申請先部署名
                                    XlsReport1.Cell("**地方整備局長").Value = _
                                        mclsCP.gvarNullToEmpty(dv1(0)("RegionalBureauNM")) & "長"
                                ElseIf dv1(0)("RegionalBureauCD") = 10 Then
                                    ' 申請先部署名
                                    XlsReport1.Cell("**地方整備局長").Value = _
                                        mclsCP.gvarNullToEmpty(dv1(0)("RegionalBureauNM"))
                                End If

                                ' Bureau branches draw double horizontal lines at heights 2.5 and
                                ' 3.5 through the template cells of the unused alternatives. Codes
                                ' other than 1 strike E5 and part of E6, while code 1 strikes F4
                                ' and E6. blRegional then skips the governor branch.
                                XlsReport1.Cell("E5").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                                XlsReport1.Cell("E5").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                                XlsReport1.Cell("E6").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                                XlsReport1.Cell("E6").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                                blRegional = True
                            Else
                                ' 申請先部署名
                                XlsReport1.Cell("**地方整備局長").Value = _
                                    mclsCP.gvarNullToEmpty(dv1(0)("RegionalBureauNM"))

                                XlsReport1.Cell("F4").Drawing.AddLine(ShapeType.Line, 5, 2.5, 30, 2.5)
                                XlsReport1.Cell("F4").Drawing.AddLine(ShapeType.Line, 5, 3.5, 30, 3.5)
                                XlsReport1.Cell("E6").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                                XlsReport1.Cell("E6").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                                blRegional = True
                            End If
                        End If
                    End If
                    ' Governor branch: the license holder's name goes into the governor cell, the
                    ' bureau cell gets the fixed text 地方整備局長, and F4 and E5 are struck through.
                    If Not blRegional Then
                        ' 申請先部署名
                        XlsReport1.Cell("**知事").Value = _
                            mclsCP.gvarNullToEmpty(dv1(0)("LicenseHoldersNM"))

                        ' 申請先部署名
                        XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                        XlsReport1.Cell("F4").Drawing.AddLine(ShapeType.Line, 2, 2.5, 27, 2.5)
                        XlsReport1.Cell("F4").Drawing.AddLine(ShapeType.Line, 2, 3.5, 27, 3.5)
                        XlsReport1.Cell("E5").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                        XlsReport1.Cell("E5").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)

                    End If
                    '提出者
                    PrintApplicant(CInt(gCompanyInfo.lngCompanyCD))

                    ' Fetched on every pass even when no proxy is set; its row 0 is read only
                    ' inside the proxy branch.
                    dv4 = clsApplication.GetUserData(gPrtOption.lngUserInfoID)

                    '代理人の氏名などを設定(共通処理)
                    If Not lngProxyApply = False Then
                        XlsReport1.Cell("**代理人_郵便番号").Value = dv4(0)("ZipCD")
                        XlsReport1.Cell("**代理人_所在地1").Value = dv4(0)("Address1")
                        XlsReport1.Cell("**代理人_所在地2").Value = dv4(0)("Address2")
                        XlsReport1.Cell("**代理人_氏名").Value = dv4(0)("DaihyouNM")
                        XlsReport1.Cell("**代理人_TEL").Value = dv4(0)("TEL")
                        XlsReport1.Cell("**代理人_FAX").Value = dv4(0)("FAX")

                    End If

                    PrintLicenseNumber(CInt(gCompanyInfo.lngCompanyCD))

                    ' Reason is stored zero-based and printed one-based: 0 prints 1, and a null
                    ' Reason also prints 1.
                    XlsReport1.Cell("**供託の原因").Value = Nz(dv2(0)("Reason"), 0) + 1

                    '供託番号_年号_年
                    Dim strDepositYear As String = Nz(dv2(0)("DepositYear"), "")
                    If strDepositYear <> String.Empty Then
                        '最初の2文字取得
                        Dim strJapan As String = Left(strDepositYear, 2)

                        '残りの文字列取得
                        Dim strYear = strDepositYear.Replace(strJapan, "")

                        ' A remainder longer than four characters is cut to its first two;
                        ' otherwise 年度 is stripped. 平成30年度 gives 30 and 令和3年度 gives 3.
                        If strYear.Length > 4 Then
                            strYear = Left(strYear, 2)
                        Else
                            strYear = strYear.Replace("年度", "")
                        End If

                        Select Case strJapan
                            Case "明治"
                                strJapan = "M"
                            Case "大正"
                                strJapan = "T"
                            Case "昭和"
                                strJapan = "S"
                            Case "平成"
                                strJapan = "H"
                            Case "令和"
                                strJapan = "R"
                            Case Else
                                strJapan = ""
                        End Select

                        '供託番号_年号
                        XlsReport1.Cell("**供託番号_年号").Value = strJapan

                        '供託番号_年
                        Select Case strYear.Count
                            ' A single digit goes to the second year cell and the first is
                            ' blanked, while two digits are split across both cells. Any other
                            ' length writes neither cell.
                            Case 1      '1桁の場合
                                XlsReport1.Cell("**供託番号_年1").Value = ""
                                XlsReport1.Cell("**供託番号_年2").Value = strYear
                            Case 2      '2桁の場合
                                XlsReport1.Cell("**供託番号_年1").Value = strYear.Substring(0, 1)
                                XlsReport1.Cell("**供託番号_年2").Value = strYear.Substring(1, 1)
                        End Select
                    End If

                    ' DepositType is held as a string and compared with integer cases through late
                    ' binding, so "1" matches Case 1. Types 1, 2 and 3 place one mark on N36, S36
                    ' or N37; other values place none.
                    Dim strType As String = Nz(dv2(0)("DepositType"), 0)

                    Select Case strType
                        Case 1
                            XlsReport1.Cell("N36").Drawing.AddShape(ShapeType.ChangePoint, 1, -1, 6, 5)
                        Case 2
                            XlsReport1.Cell("S36").Drawing.AddShape(ShapeType.ChangePoint, 2, -1, 7, 5)
                        Case 3
                            XlsReport1.Cell("N37").Drawing.AddShape(ShapeType.ChangePoint, 1, -1, 6, 5)
                    End Select

                    '供託番号_番号
                    Dim DepositNumber As String = Nz(dv2(0)("DepositNumber"), "")
                    ' The deposit number is right-aligned in seven digit cells, with character i
                    ' going to cell 8 - length + i. For 12345, cells 3 to 7 receive 1 to 5.
                    Dim lenDepositNumber As Integer = DepositNumber.Count
                    For i As Integer = 0 To lenDepositNumber - 1
                        XlsReport1.Cell("**供託番号_番号" & 8 - lenDepositNumber + i).Value = Nz(dv2(0)("DepositNumber"), 0).Substring(i, 1)
                    Next

                    ' The cells to the left of the number get 0. A five-digit number zero-fills
                    ' cells 1 and 2, and a seven-digit number skips this loop.
                    For i As Integer = 1 To 7 - lenDepositNumber
                        XlsReport1.Cell("**供託番号_番号" & i).Value = "0"
                    Next

                    'DepositDate
                    If Not IsDBNull(dv2(0)("DepositDate")) Then
                        '届出日
                        If CDate(Nz(dv2(0)("DepositDate"), "")) <> Date.MinValue Then
                            ' Same era conversion as the filing date, applied to the deposit date;
                            ' a null date or Date.MinValue leaves these cells untouched.
                            Dim varDepositDate As Date = CDate(mclsCP.gvarNullToEmpty(dv2(0)("DepositDate")))

                            Dim strDeposit As String = String.Empty
                            Dim strJapanDateDeposit As CultureInfo

                            strJapanDateDeposit = New CultureInfo("ja-JP", True)
                            strJapanDateDeposit.DateTimeFormat.Calendar = New JapaneseCalendar()

                            '供託年月日_年号
                            XlsReport1.Cell("**供託年月日_年号").Value = varDepositDate.ToString("gg", strJapanDateDeposit)
                            '供託年月日_年
                            XlsReport1.Cell("**供託年月日_年").Value = CInt(varDepositDate.ToString("yy", strJapanDateDeposit))
                            '供託年月日_月
                            XlsReport1.Cell("**供託年月日_月").Value = CInt(varDepositDate.ToString("MM", strJapanDateDeposit))
                            '供託年月日_日
                            XlsReport1.Cell("**供託年月日_日").Value = CInt(varDepositDate.ToString("dd", strJapanDateDeposit))

                        End If
                    End If


                    '供託所_法務局
                    XlsReport1.Cell("**供託所_法務局").Value = Nz(dv2(0)("LegalBureau"), "")

                    '供託所_支局
                    XlsReport1.Cell("**供託所_支局").Value = Nz(dv2(0)("BranchOffice"), "")

                    '供託所_出張所
                    XlsReport1.Cell("**供託所_出張所").Value = Nz(dv2(0)("BranchPlace"), "")

                    '金銭
                    Dim lenMoney As Integer = Nz(dv2(0)("Money"), "").Count
                    ' Money, appropriated amount and transfer bonds are each right-aligned one
                    ' character per cell across ten cells, with character i going to cell 11 -
                    ' length + i. For example, 50000 fills cells 6 to 10. The leading cells are
                    ' not zero-filled.
                    For i As Integer = 0 To lenMoney - 1
                        XlsReport1.Cell("**金銭" & 11 - lenMoney + i).Value = Nz(dv2(0)("Money"), "").Substring(i, 1)
                    Next

                    '有価証券
                    Dim Securities As Integer = CInt(Nz(dv2(0)("Securities"), 0))
                    ' Securities goes into one cell with group separators: 1234567 prints
                    ' 1,234,567, and null prints 0.
                    XlsReport1.Cell("**有価証券").Value = Securities.ToString("#,0")

                    '充当額
                    Dim lenAppropriatedAmount As Integer = Nz(dv2(0)("AppropriatedAmount"), "").Count
                    For i As Integer = 0 To lenAppropriatedAmount - 1
                        XlsReport1.Cell("**充当額" & 11 - lenAppropriatedAmount + i).Value = Nz(dv2(0)("AppropriatedAmount"), "").Substring(i, 1)
                    Next

                    '振替国債
                    Dim lenTransferGovbonds As Integer = Nz(dv2(0)("TransferGovbonds"), "").Count
                    For i As Integer = 0 To lenTransferGovbonds - 1
                        XlsReport1.Cell("**振替国債" & 11 - lenTransferGovbonds + i).Value = Nz(dv2(0)("TransferGovbonds"), "").Substring(i, 1)
                    Next

                    '前供託番号_１-3
                    If Not bolEndAmount Then
                        ' Up to three earlier deposits per page, starting at intMax1. When the
                        ' cursor reaches the count partway through a page, the remaining slots
                        ' stay empty and the list is marked done. With five deposits, page one
                        ' shows rows 0 to 2 and page two shows rows 3 and 4.
                        If SecurityDeposit > 0 Then
                            For DepositNumber1 As Integer = 0 To 2
                                '前回までに既に出力済みの保全額を回避
                                If Not intMax1 = SecurityDeposit Then
                                    '前供託番号_年号
                                    Dim strDepositYear1 As String = Nz(dv3(intMax1)("DepositYear"), "")
                                    If strDepositYear1 <> String.Empty Then
                                        '最初の2文字取得
                                        Dim strJapan1 As String = Left(strDepositYear1, 2)

                                        '残りの文字列取得
                                        Dim strYear1 = strDepositYear1.Replace(strJapan1, "")
                                        ' Same era and year parsing as the current deposit.
                                        ' DepositNumber1 + 1 picks the cell group for slot 1, 2 or
                                        ' 3.
                                        If strYear1.Length > 4 Then
                                            strYear1 = Left(strYear1, 2)
                                        Else
                                            strYear1 = strYear1.Replace("年度", "")
                                        End If

                                        Select Case strJapan1
                                            Case "明治"
                                                strJapan1 = "M"
                                            Case "大正"
                                                strJapan1 = "T"
                                            Case "昭和"
                                                strJapan1 = "S"
                                            Case "平成"
                                                strJapan1 = "H"
                                            Case "令和"
                                                strJapan1 = "R"
                                            Case Else
                                                strJapan1 = ""
                                        End Select

                                        '前供託番号_年号
                                        XlsReport1.Cell("**前供託番号" & DepositNumber1 + 1 & "_年号").Value = strJapan1

                                        '前供託番号_年
                                        Select Case strYear1.Count
                                            Case 1      '1桁の場合
                                                XlsReport1.Cell("**前供託番号" & DepositNumber1 + 1 & "_年1").Value = ""
                                                XlsReport1.Cell("**前供託番号" & DepositNumber1 + 1 & "_年2").Value = strYear1
                                            Case 2      '2桁の場合
                                                XlsReport1.Cell("**前供託番号" & DepositNumber1 + 1 & "_年1").Value = strYear1.Substring(0, 1)
                                                XlsReport1.Cell("**前供託番号" & DepositNumber1 + 1 & "_年2").Value = strYear1.Substring(1, 1)
                                        End Select

                                    End If

                                    '前供託番号_供託の種類
                                    Dim strType1 As String = Nz(dv3(intMax1)("DepositType"), 0)

                                    ' Earlier deposits use type codes 0, 1 and 2, whereas the
                                    ' current deposit uses 1 to 3. The mark's cell is offset by
                                    ' twice the slot index, so each slot's mark lands in its own
                                    ' block.
                                    Select Case strType1
                                        Case 0
                                            XlsReport1.Cell("AI43", 0, DepositNumber1 * 2).Drawing.AddShape(ShapeType.ChangePoint, 1, -1, 6, 5)
                                        Case 1
                                            XlsReport1.Cell("AN43", 0, DepositNumber1 * 2).Drawing.AddShape(ShapeType.ChangePoint, 2, -1, 7, 5)
                                        Case 2
                                            XlsReport1.Cell("AI44", 0, DepositNumber1 * 2).Drawing.AddShape(ShapeType.ChangePoint, 1, -1, 6, 5)
                                    End Select

                                    '前供託番号_供託番号
                                    Dim strDepositNumber1 As String = Nz(dv3(intMax1)("DepositNumber"), "")
                                    ' Right-aligned into seven digit cells per slot, like the
                                    ' current deposit number, but the leading cells are not
                                    ' zero-filled.
                                    Dim lenDepositNumber1 As Integer = strDepositNumber1.Count
                                    For i As Integer = 0 To lenDepositNumber1 - 1
                                        XlsReport1.Cell("**前供託番号" & DepositNumber1 + 1 & "_番号" & 8 - lenDepositNumber1 + i).Value = Nz(dv3(intMax1)("DepositNumber"), "").Substring(i, 1)
                                    Next
                                    'DepositDate
                                    If Not IsDBNull(dv3(intMax1)("DepositDate")) Then
                                        '届出日
                                        If CDate(Nz(dv3(intMax1)("DepositDate"), "")) <> Date.MinValue Then
                                            ' Same era conversion again, written into the date
                                            ' cells of this slot.
                                            Dim varDepositDate As Date = CDate(mclsCP.gvarNullToEmpty(Nz(dv3(intMax1)("DepositDate"), "")))

                                            Dim strDeposit As String = String.Empty
                                            Dim strJapanDateDeposit As CultureInfo
                                            strJapanDateDeposit = New CultureInfo("ja-JP", True)
                                            strJapanDateDeposit.DateTimeFormat.Calendar = New JapaneseCalendar()

                                            XlsReport1.Cell("**前供託年月日" & DepositNumber1 + 1 & "_年号").Value = varDepositDate.ToString("gg", strJapanDateDeposit)
                                            XlsReport1.Cell("**前供託年月日" & DepositNumber1 + 1 & "_年").Value = CInt(varDepositDate.ToString("yy", strJapanDateDeposit))
                                            XlsReport1.Cell("**前供託年月日" & DepositNumber1 + 1 & "_月").Value = CInt(varDepositDate.ToString("MM", strJapanDateDeposit))
                                            XlsReport1.Cell("**前供託年月日" & DepositNumber1 + 1 & "_日").Value = CInt(varDepositDate.ToString("dd", strJapanDateDeposit))

                                        End If
                                    End If
                                    ' The cursor advances only after a row has been written, and
                                    ' the value carries over to the next page.
                                    intMax1 += 1
                                Else
                                    bolEndAmount = True
                                End If
                            Next
                        Else
                            bolEndAmount = True
                        End If
                        ' Marks the list done when the last row landed exactly in the third slot,
                        ' so no extra page is started only to find it empty. With three deposits,
                        ' intMax1 is 3 after page one.
                        If intMax1 = SecurityDeposit Then bolEndAmount = True
                    End If

                    '事務所_1-6
                    If Not bolEndOffice Then
                        ' Offices fill up to six slots per page from intMax2. Each slot shows the
                        ' office name and a one-line address: postal mark, zip code, two spaces,
                        ' the three prefecture-name parts and both address lines.
                        If SecurityOffice > 0 Then
                            For i As Integer = 0 To 5

                                If Not intMax2 = SecurityOffice Then

                                    ' Office details come from a separate query for each office,
                                    ' made while this Using block's clsApplication is still open.
                                    dv5 = clsApplication.GetOfficeData(CInt(Nz(dv6(intMax2)("OfficeCD"), "")))

                                    '事務所_名称2
                                    XlsReport1.Cell("**事務所" & i + 1 & "_名称2").Value = Nz(dv5(0)("OfficeNM"), "")

                                    '事務所_所在地2
                                    XlsReport1.Cell("**事務所" & i + 1 & "_所在地2").Value = "〒" & Nz(dv5(0)("ZipCD"), "") & "  " &
                                        Nz(dv5(0)("PrefName1"), "") & Nz(dv5(0)("PrefName2"), "") &
                                        Nz(dv5(0)("PrefName3"), "") & Nz(dv5(0)("Address1"), "") & Nz(dv5(0)("Address2"), "")

                                    intMax2 += 1
                                Else
                                    bolEndOffice = True
                                End If

                            Next
                        Else
                            bolEndOffice = True
                        End If
                        ' Same end test as for deposits. With exactly six offices, one page is
                        ' enough.
                        If intMax2 = SecurityOffice Then bolEndOffice = True
                    End If

                    ' If either list still has rows, this page is closed and a new one is opened
                    ' on the same template sheet with margins applied again. A list that is
                    ' already done leaves its area empty. For example, two deposits and eight
                    ' offices give two pages, and the second shows only offices 7 and 8.
                    If Not bolEndAmount Or Not bolEndOffice Then
                        XlsReport1.Page.End()

                        'ページ設定 ------------------------------
                        XlsReport1.Page.Start("Sheet1", "1")
                        ' 余白の設定

                        setMargin(clsApplication.GetTBDocData(strFileName))
                        '------------------------------------------

                    End If
                End While

                ' 終了処理
                XlsReport1.Page.End()

                '帳票終了
                XlsReport1.Report.End()
            End Using


            ' The document goes back through objDocument only on engine success; otherwise
            ' objDocument keeps the value the caller passed in.
            If XlsReport1.ErrorNo = ErrorNo.Success Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception, such as an empty data view or a value that cannot be converted, is
            ' logged with its stack trace, and the function returns False.
            gErrMsg("clsPrintDocment - PrintXlsE06_0", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False

        Finally

        End Try
    End Function

#End Region

End Class
