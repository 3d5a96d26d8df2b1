' Builds the Form No. 1 (様式第1号) report from an Excel template and hands the finished document back
' through objDocument. It opens the template, starts a single sheet, reads company, applicant,
' central-office, side-business, group and license-holder data through one clsApplication
' instance, and writes them into named template cells. It also draws line shapes depending on the
' licensing authority and the company's unit setting. Calls on XlsReport1 must run in this order:
' Report.Start, Report.File and Page.Start before any cell is written, then Page.End and
' Report.End before ErrorNo is checked. Many fields are spread one character per cell over
' numbered cells such as "**商号又は名称1", "**商号又は名称2" and so on.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.IO
Imports AdvanceSoftware.VBReport8


Partial Public Class clsPrintDocment


#Region " 定義 "

#End Region

    ''' <summary>
    ''' A01(様式第1号)をXlsファイルに設定する。
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <returns></returns>
    ''' <remarks>罫線のみ帳票から取得し罫線なしデータを雛形とする。</remarks>
    Public Function PrintXlsA01(ByRef objDocument As AdvanceSoftware.VBReport8.Document,
                                lngCompanyCD As Long,
                                strFileName As String,
                                lngID As Long) As Boolean
        Dim cnSQL As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim daSQL As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim strMsg As String = String.Empty
        Dim objCompanySet As DataSet = New DataSet
        Dim objApplicantSet As DataSet = New DataSet
        Dim objJobSet As DataSet = New DataSet
        Dim objBusinessSet As DataSet = New DataSet
        Dim objGROUPSet As DataSet = New DataSet

        Try
            Dim objCompanyTable, objApplicantTable, objBusinessTable, objGROUPTable, objLicenseTable, objJobTable As DataView
            Dim strPrintTypeArr As New ArrayList
            Dim intPageArr As New ArrayList
            Dim lngRow As Integer
            Dim lngRecCnt As Integer
            ' Every print setting is read once from the shared gPrtOption at the start, so changes
            ' to it during the run do not affect this report.
            Dim intPrtCount As Integer = gPrtOption.intPrintCopies
            Dim datePrtDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngLineNum As Integer
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            Dim strCorporateName As String = String.Empty
            Dim strCorporateKana As String = String.Empty

            ' blnProxyApply is a global flag, and this report clears it, so any code that reads it
            ' later sees False.
            If gPrtOption.blnProxyApply Then
                gPrtOption.blnProxyApply = False
            End If

            ' VBへのパス設定
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' A non-empty user layout name replaces the default template path built on the line
            ' above, so a user-supplied layout always wins.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' The template must be opened and a page started before any Cell call, because the
            ' values and drawings go onto this sheet.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1") ' 新しいシートを作成して印刷を開始。

            '透過色設定
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            ' Setting an empty cell reference changes the default fill and line weight, so the
            ' lines added below are transparent-filled and 1.5 wide.
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' The Using block disposes cApp after all the data reads, including the job lookup
            ' near the end.
            Using cApp As New clsApplication

                'マージンをVBに適応
                setMargin(cApp.GetTBDocData(strFileName))

                ' 総括表の取得
                PrintFormalityAgent(strFileName, 1, True)

                ' 会社情報の取得(必須)
                objCompanyTable = cApp.GetCompanyData(lngCompanyCD)
                ' 申請者情報の取得
                objApplicantTable = cApp.GetApplicantData(lngCompanyCD, True)
                '事業所情報の取得
                Dim Publicinfo As DataView = cApp.GetCentralOfficeInfo(lngCompanyCD)
                ' 兼業情報の取得
                objBusinessTable = cApp.GetBussinessData(lngCompanyCD)
                ' 所属団体情報の取得
                objGROUPTable = cApp.GetGROUPData(lngCompanyCD)

                ' A ja-JP culture with the Japanese calendar lets the "gg" and "yy" formats used
                ' for group join dates produce an era name and the year within that era.
                Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP", True)
                cultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                'データ設定

                ' 作成年月日 日付
                If datePrtDate <> Date.MinValue Then
                    ' With no creation date set, the cell gets a blank year-month-day mask so it
                    ' can be filled in by hand.
                    XlsReport1.Cell("**作成年月日").Value = AdToJc(Nz(datePrtDate, Date.MinValue), 2, 0)
                Else
                    XlsReport1.Cell("**作成年月日").Value = "年　　月　　日"
                End If

                '免許証
                objLicenseTable = cApp.GetLicenseHolderData(lngCompanyCD)

                ' Returning here on cancellation skips Page.End and Report.End and leaves
                ' objDocument unchanged.
                If gPrintCancel Then
                    Return False
                End If

                '管区機構を判定
                Dim blnOrgType As Boolean

                ' blnOrgType records whether a regional-bureau authority was written. If it stays
                ' False, the governor branch below writes the license holder's name instead.
                blnOrgType = False
                ' The code is read from the first license-holder row only. Null or 0 falls through
                ' to the governor case, 1 goes to the inner Else, 10 uses the bureau name
                ' unchanged, and any other code gets "長" appended.
                If IsDBNull(objLicenseTable(0)("RegionalBureauCD")) = False Then
                    If Not objLicenseTable(0)("RegionalBureauCD") = 0 Then
                        If Not objLicenseTable(0)("RegionalBureauCD") = 1 Then
                            If Not objLicenseTable(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(objLicenseTable(0)("RegionalBureauNM")) & "長"
                            ElseIf objLicenseTable(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(objLicenseTable(0)("RegionalBureauNM"))
                            End If

                            ' Each AddLine pair draws two parallel horizontal lines, at vertical
                            ' offsets 2.5 and 3.5, across part of the named cell. Which cells
                            ' receive them depends on the authority case.
                            XlsReport1.Cell("E13").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("E13").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)

                            XlsReport1.Cell("E14").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                            ''右上横 
                            XlsReport1.Cell("E14").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)

                            blnOrgType = True
                        Else
                            ' Code 1 writes the bureau name unchanged and marks F12 and E14
                            ' instead of E13 and E14.
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(objLicenseTable(0)("RegionalBureauNM"))

                            XlsReport1.Cell("F12").Drawing.AddLine(ShapeType.Line, 5, 2.5, 30, 2.5)
                            ''横
                            XlsReport1.Cell("F12").Drawing.AddLine(ShapeType.Line, 5, 3.5, 30, 3.5)


                            XlsReport1.Cell("E14").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("E14").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                            blnOrgType = True
                        End If
                    End If
                End If
                ' In the governor case the license holder's name fills "**知事" and the bureau cell
                ' gets its fixed caption. F12 and E13 then receive the double lines.
                If blnOrgType = False Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(objLicenseTable(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                    XlsReport1.Cell("F12").Drawing.AddLine(ShapeType.Line, 2, 2.5, 27, 2.5)
                    ''横
                    XlsReport1.Cell("F12").Drawing.AddLine(ShapeType.Line, 2, 3.5, 27, 3.5)

                    XlsReport1.Cell("E13").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                    XlsReport1.Cell("E13").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                End If


                ' 事業所－事業所詳細－商号又は名称
                ' 事業所－事業所詳細－商号又は名称（フリガナ）
                ' 事業所－事業所詳細－法人個人の別
                If IsDBNull(objCompanyTable(0)("CorporatePrivate")) = False Then
                    ' For a corporation (CorporatePrivate = 1), the name and kana are passed
                    ' through TrnEditAldevo with the corporate type and position, defaulting to 0
                    ' and 1. Otherwise the raw TRN values are used. The kana is always narrowed to
                    ' half-width.
                    If Nz(objCompanyTable(0)("CorporatePrivate"), "") = 1 Then
                        strCorporateName = TrnEditAldevo(Nz(objCompanyTable(0)("TRN"), Nothing), Nz(objCompanyTable(0)("CorporateType"), 0), Nz(objCompanyTable(0)("CorporateTypePos"), 1), 1)
                        strCorporateKana = StrConv(TrnEditAldevo(Nz(objCompanyTable(0)("TRNKana"), Nothing), Nz(objCompanyTable(0)("CorporateType"), 0), Nz(objCompanyTable(0)("CorporateTypePos"), 1), 2), VbStrConv.Narrow)
                    Else
                        strCorporateName = Nz(objCompanyTable(0)("TRN"), "")
                        strCorporateKana = StrConv(Nz(objCompanyTable(0)("TRNKana"), ""), VbStrConv.Narrow)
                    End If
                End If

                ' The applicant block (name, address, phone, officer) is written only when the
                ' blnApplicant print option is on.
                If blnApplicant Then

                    '商号又は名称１２必要なら分割
                    If strCorporateName.Length <= 20 Then  '20文字以下なら1行
                        XlsReport1.Cell("**申請者_商号又は名称1").Value = strCorporateName
                    Else                                                            '20文字超なら2行
                        XlsReport1.Cell("**申請者_商号又は名称1").Value = strCorporateName.Substring(0, 20)
                        XlsReport1.Cell("**申請者_商号又は名称2").Value = strCorporateName.Substring(20)
                    End If

                    ' All central-office fields depend on the view having at least one row. The
                    ' address lines are also skipped when CityCD or Address1 is null, though the
                    ' postal code, phone and fax are still written.
                    If Publicinfo.Count <> 0 Then
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(Publicinfo(0)("ApplicantZipCD"), "")
                        Dim sPrefInfo As String = Nz(Publicinfo(0)("PrefName1"), "") & Nz(Publicinfo(0)("PrefName2"), "") & Nz(Publicinfo(0)("PrefName3"), "") & Nz(Publicinfo(0)("ApplicantAddress"), "")
                        If IsDBNull(Publicinfo(0)("CityCD")) Or IsDBNull(Publicinfo(0)("Address1")) Then

                        Else
                            ' 事業所－事業所詳細－所在地－ 住所
                            '1行：全角20文字(下限)　2行：全角20文字(上限)
                            '3行：全角20文字(上限)　4行：全角20文字(上限)
                            If sPrefInfo.Length <= 20 Then
                                XlsReport1.Cell("**申請者_所在地1").Value = sPrefInfo.Substring(0, sPrefInfo.Length)
                            ElseIf sPrefInfo.Length > 20 And sPrefInfo.Length <= 40 Then
                                XlsReport1.Cell("**申請者_所在地1").Value = sPrefInfo.Substring(0, 20)
                                XlsReport1.Cell("**申請者_所在地2").Value = sPrefInfo.Substring(20, sPrefInfo.Length - 20)
                            ElseIf sPrefInfo.Length > 40 And sPrefInfo.Length <= 60 Then
                                XlsReport1.Cell("**申請者_所在地1").Value = sPrefInfo.Substring(0, 20)
                                XlsReport1.Cell("**申請者_所在地2").Value = sPrefInfo.Substring(20, 20)
                                XlsReport1.Cell("**申請者_所在地3").Value = sPrefInfo.Substring(40, sPrefInfo.Length - 40)
                            ElseIf sPrefInfo.Length > 60 Then
                                XlsReport1.Cell("**申請者_所在地1").Value = sPrefInfo.Substring(0, 20)
                                XlsReport1.Cell("**申請者_所在地2").Value = sPrefInfo.Substring(20, 20)
                                XlsReport1.Cell("**申請者_所在地3").Value = sPrefInfo.Substring(40, 20)
                                XlsReport1.Cell("**申請者_所在地4").Value = sPrefInfo.Substring(60, sPrefInfo.Length - 60)
                            End If
                        End If
                        XlsReport1.Cell("**申請者_電話番号").Value = Nz(Publicinfo(0)("Tel"), "")
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(Publicinfo(0)("Fax"), "")
                    End If
                    '申請者データ
                    If objApplicantTable.Count <> 0 Then
                        XlsReport1.Cell("**申請者_役職").Value = Nz(objApplicantTable(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(objApplicantTable(0)("NM"), "")
                    End If
                End If

                ' 会社－法人情報－登録番号・有効期間
                If Nz(objCompanyTable(0)("LicenseType"), 0) <> 1 Then
                    ' The license number is built from three parts padded to 2, 2 and 6 digits,
                    ' giving 10 characters that are written one digit per cell. LicenseType 1 goes
                    ' to the Else branch, where blank date masks are written instead.
                    Dim objLicenseNumber As String = Nz(objCompanyTable(0)("LicenseNumber1"), "  ").PadLeft(2, "0") & Nz(objCompanyTable(0)("LicenseNumber2"), "  ").PadLeft(2, "0") & Nz(objCompanyTable(0)("LicenseNumber3"), "      ").PadLeft(6, "0")
                    '免許
                    If objLicenseNumber <> "0000000000" Then '"0000000000"(10byte)
                        For lngRecCnt = 1 To 10
                            XlsReport1.Cell("**申請時の免許証番号" & lngRecCnt).Value = Mid(objLicenseNumber, lngRecCnt, 1)
                        Next lngRecCnt
                    End If
                    ' 会社－マスタ一般－有効期間開始
                    If Not IsDBNull(objCompanyTable(0)("ExpirationDate")) Then
                        XlsReport1.Cell("**有効期間_開始").Value = AdToJc(Nz(objCompanyTable(0)("ExpirationDate"), Date.MinValue), 2, 0)
                        ' The end of the validity period is the start date plus
                        ' EXPIRATION_DATE_INTERVAL years, minus one day. With an interval of N
                        ' years, a start of April 1 ends on March 31 N years later.
                        Dim dTmp1 = CDate(Nz(objCompanyTable(0)("ExpirationDate"), Nothing))
                        dTmp1 = dTmp1.AddYears(mdlPublicDefinition.EXPIRATION_DATE_INTERVAL)
                        dTmp1 = dTmp1.AddDays(-1)
                        XlsReport1.Cell("**有効期間_終了").Value = mclsCP.DatetoJpDateStr(dTmp1)
                    End If
                    '知事免許
                    If objCompanyTable(0)("LicenseType") = 2 Then
                        ' Only LicenseType 2 writes the two-digit authority code. For example,
                        ' code 7 becomes "07" and fills cells 1 and 2 with "0" and "7".
                        Dim objCommage As String = Nz(objCompanyTable(0)("AfterLicenseHoldersCD"), "  ").ToString.PadLeft(2, "0")
                        '都道府県コード
                        For lngRecCnt = 1 To 2
                            XlsReport1.Cell("**免許権者コード" & lngRecCnt).Value = Mid(objCommage, lngRecCnt, 1)
                        Next lngRecCnt
                    End If
                Else
                    '初回 DBにデータが無い場合
                    XlsReport1.Cell("**有効期間_開始").Value = "    年　　月　　日"
                    XlsReport1.Cell("**有効期間_終了").Value = "    年　　月　　日"
                End If

                '免許の種類
                XlsReport1.Cell("**免許の種類").Value = Nz(objCompanyTable(0)("LicenseType"), "")

                ' 会社－法人情報－商号又は名称_フリガナ

                For lngRecCnt = 1 To strCorporateKana.Length
                    XlsReport1.Cell("**商号フリガナ" & lngRecCnt).Value = Mid(strCorporateKana, lngRecCnt, 1)
                Next lngRecCnt

                ' 会社－マスタ一般－商号又は名称
                For lngRecCnt = 1 To strCorporateName.Length
                    ' The name is widened to full-width and then split one character per cell. The
                    ' kana above keeps its half-width form.
                    XlsReport1.Cell("**商号又は名称" & lngRecCnt).Value = Mid(StrConv(strCorporateName, VbStrConv.Wide), lngRecCnt, 1)
                Next lngRecCnt

                ' 法人・個人別
                XlsReport1.Cell("**法人個人の別").Value = Nz(objCompanyTable(0)("CorporatePrivate"), Nothing)


                ''登録番号の設定
                If objApplicantTable.Count <> 0 Then
                    ' The job code comes from the applicant's StaffCD and is padded to two digits.
                    ' "00" is treated as unset, so the role-code cells stay empty.
                    objJobTable = cApp.GetJoBData(Nz(objApplicantTable(0)("StaffCD"), ""))
                    Dim objJobNMCD As String = CStr(objJobTable(0)("JobNMCD").ToString.PadLeft(2, "0"))
                    '役名

                    If objJobNMCD <> "00" Then
                        For lngRecCnt = 1 To 2
                            XlsReport1.Cell("**役名コード" & lngRecCnt).Value = Mid(objJobNMCD, lngRecCnt, 1)
                        Next lngRecCnt
                    End If

                    ' The registration number joins parts padded to 2 and 6 digits with a
                    ' one-character suffix, then is written one character per cell.
                    Dim objLicenseNumber As String = Nz(objApplicantTable(0)("RegistNumber1"), "  ").PadLeft(2, "0") & Nz(objApplicantTable(0)("RegistNumber2"), "      ").PadLeft(6, "0") & Nz(objApplicantTable(0)("RegistNumber3"), " ").PadLeft(1, " ")
                    '登録番号
                    If objLicenseNumber <> "000000000" Then '"000000000"(9byte)
                        For lngRecCnt = 1 To 10
                            XlsReport1.Cell("**登録番号" & lngRecCnt).Value = Mid(objLicenseNumber, lngRecCnt, 1)
                        Next lngRecCnt
                    End If
                    '生年月日
                    If Not IsDBNull(objApplicantTable(0)("Birthday")) Then
                        ' Only the first seven characters of the birthday text, as formatted by
                        ' AdToJc with mode 4, are written, one per cell.
                        For lngRecCnt = 1 To 7
                            XlsReport1.Cell("**代表_生年月日" & lngRecCnt).Value = Mid(AdToJc(Nz(objApplicantTable(0)("Birthday"), Date.MinValue), 4, 0), lngRecCnt, 1)
                        Next lngRecCnt
                    End If
                    'カナ氏名
                    Dim strStaffKana As String = StrConv(Nz(objApplicantTable(0)("StaffKana"), ""), VbStrConv.Narrow)
                    ' The staff kana is narrowed to half-width before splitting, so each
                    ' half-width character gets its own cell.
                    For lngRecCnt = 1 To strStaffKana.Length
                        XlsReport1.Cell("**代表_フリガナ" & lngRecCnt).Value = Mid(strStaffKana, lngRecCnt, 1)
                    Next lngRecCnt
                    '漢字氏名
                    For lngRecCnt = 1 To Nz(objApplicantTable(0)("NM"), "").Length
                        XlsReport1.Cell("**代表_氏名" & lngRecCnt).Value = Mid(CStr(objApplicantTable(0)("NM")), lngRecCnt, 1)
                    Next lngRecCnt

                End If

                ' 兼業の種類

                If objBusinessTable.Count > 0 Then
                    ' Side-business rows are numbered from 1 in the cell names. Row 0 fills
                    ' "**兼業1コード1", "**兼業1コード2" and so on, so the template must have a cell set for
                    ' each row returned.
                    For lngRow = 0 To objBusinessTable.Count - 1
                        lngLineNum = lngRow + 1

                        Dim objBusinessCode As String = objBusinessTable(lngRow)("BusinessCode").ToString.PadLeft(2, "0")
                        For lngRecCnt = 1 To 2
                            XlsReport1.Cell("**兼業" & lngLineNum & "コード" & lngRecCnt).Value = Mid(objBusinessCode, lngRecCnt, 1)
                        Next lngRecCnt

                        Dim strBusinessName As String = Nz(objBusinessTable(lngRow)("Name"), "")
                        ' A short name goes into the second slot ("種類2"), leaving "種類1" empty. A
                        ' 20-character name puts 15 characters in 種類1 and 5 in 種類2.
                        If strBusinessName.Length <= 15 Then
                            XlsReport1.Cell("**兼業" & lngLineNum & "種類2").Value = strBusinessName
                        Else
                            XlsReport1.Cell("**兼業" & lngLineNum & "種類1").Value = strBusinessName.Substring(0, 15)
                            XlsReport1.Cell("**兼業" & lngLineNum & "種類2").Value = strBusinessName.Substring(15)
                        End If
                    Next lngRow
                End If

                ' 所属団体

                For lngRow = 0 To objGROUPTable.Count - 1
                    lngLineNum = lngRow + 1
                    ' Group codes are padded to two digits and written one digit per cell, in the
                    ' same way as the side-business codes.
                    Dim objGROUPCode As String = objGROUPTable(lngRow)("GroupCD").ToString.PadLeft(2, "0")
                    For lngRecCnt = 1 To 2
                        XlsReport1.Cell("**所属団体" & lngLineNum & "コード" & lngRecCnt).Value = Mid(objGROUPCode, lngRecCnt, 1)
                    Next lngRecCnt

                    Dim strGroupName As String = Nz(objGROUPTable(lngRow)("Name"), "")
                    ' This follows the same split as side businesses but at 12 characters, and a
                    ' short name likewise goes into "名称2".
                    If strGroupName.Length <= 12 Then
                        XlsReport1.Cell("**所属団体" & lngLineNum & "名称2").Value = strGroupName
                    Else
                        XlsReport1.Cell("**所属団体" & lngLineNum & "名称1").Value = strGroupName.Substring(0, 12)
                        XlsReport1.Cell("**所属団体" & lngLineNum & "名称2").Value = strGroupName.Substring(12)
                    End If
                    '所属加入日
                    If Not IsDBNull(objGROUPTable(lngRow)("SubscribeDate")) Then
                        Dim datFrom As Date
                        ' Join dates are split into era, year, month and day cells using the
                        ' Japanese-calendar culture above.
                        datFrom = mclsCP.gvarNullToEmpty(objGROUPTable(lngRow)("SubscribeDate"))  '発効日

                        XlsReport1.Cell("**所属団体" & lngLineNum & "加入日_年号").Value = datFrom.ToString("gg", cultureInfo)
                        ' CInt drops the leading zero from the two-digit era year, so year 5 shows
                        ' as "5", while month and day keep "05" style padding.
                        XlsReport1.Cell("**所属団体" & lngLineNum & "加入日_年").Value = CInt(datFrom.ToString("yy", cultureInfo))
                        XlsReport1.Cell("**所属団体" & lngLineNum & "加入日_月").Value = datFrom.ToString("MM", cultureInfo)
                        XlsReport1.Cell("**所属団体" & lngLineNum & "加入日_日").Value = datFrom.ToString("dd", cultureInfo)

                    End If

                Next lngRow

                ' 従たる・公共事務所を持つ単位
                If Not objCompanyTable(0)("CurUnit") = 0 Then

                    ' Any nonzero CurUnit draws a double line on G54 and a single line at offset
                    ' 1.5 across S56.
                    XlsReport1.Cell("G54").Drawing.AddLine(ShapeType.Line, 20, 2.5, 24, 2.5)
                    XlsReport1.Cell("G54").Drawing.AddLine(ShapeType.Line, 20, 3.5, 24, 3.5)
                    XlsReport1.Cell("S56").Drawing.AddLine(ShapeType.Line, 3, 1.5, 37.5, 1.5)

                End If

                Dim strCapital As String
                ' A null capital leaves strCapital empty, so the loop below writes no digits.
                If IsDBNull(objCompanyTable(0)("Shihonkin")) Then
                    strCapital = String.Empty
                Else
                    strCapital = objCompanyTable(0)("Shihonkin").ToString
                    ' The round trip through Long turns the stored capital into plain integer
                    ' text. A value with a decimal part is rounded, and a value outside the Long
                    ' range throws and ends in the Catch.
                    strCapital = CStr(CLng(strCapital))
                End If
                For lngRecCnt = 1 To strCapital.Length
                    ' Digits are written from the right: cell 1 gets the ones digit. For 5000,
                    ' cells 1–3 get "0" and cell 4 gets "5", so the number is right-aligned in the
                    ' template.
                    XlsReport1.Cell("**資本金" & lngRecCnt).Value = Mid(strCapital, strCapital.Length + 1 - lngRecCnt, 1)
                Next lngRecCnt


            End Using
            ' The page and report must be ended before ErrorNo reflects the whole run and before
            ' Document is read.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' objDocument is replaced only when the report finished without an error. On False the
            ' caller's reference keeps its previous value.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                ' ドキュメントを参照渡し
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' Any exception is logged with its stack trace through gErrMsg in resume-next mode,
            ' and the function returns False instead of throwing.
            gErrMsg("clsPrintDocment - PrintXlsA01", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function


End Class
