' Fills an Excel form template through the XlsReport1 report object, producing one page per office
' of a company and writing most values one character per numbered cell. Print options come from
' the shared gPrtOption, and clsApplication supplies the margins, company, offices, city names,
' staff counts, servant and chief rows. The order of calls matters: Report.Start and Report.File
' come first, then Page.Start before any cell is written, and each page is ended before the next
' starts. Report.End runs last, and the built document is handed back through objDocument only
' when ErrorNo is zero.
Imports System.IO
Imports GrapeCity.Win.MultiRow
Imports AdvanceSoftware.VBReport8
Imports System.Drawing

Partial Public Class clsPrintDocment


#Region "A3号様式_EXCEL"

    ''' <summary>
    ''' 申請書A-03_EXCEL
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <param name="strFileName"></param>
    ''' <param name="lngID"></param>
    ''' <returns></returns>
    Public Function PrintXlsA03(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        'OLEDBのローカル変数
        Dim connection As New System.Data.OleDb.OleDbConnection
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        Dim strCN As String = String.Empty

        'データセットのローカル変数
        Dim dataSet As New DataSet
        Dim dataSetA As New DataSet
        Dim dataSetB As New DataSet
        Dim dataSetC As New DataSet

        'DataView
        Dim dataView As DataView
        Dim dataViewOffice As DataView
        Dim dataViewBelong As DataView
        Dim dataViewAdmin As DataView
        Dim dataViewTrading As DataView
        Dim dataViewTradings As DataView
        Dim dataViewCityCD As DataView
        Dim dataViewWork As DataView

        'データレコード
        Dim strAddress As String
        Dim strBelongNumber As String
        Dim strBirthday As String
        Dim intCharLen As Integer

        ' Any exception raised below, including from the data lookups, is logged in the Catch and
        ' becomes a False result.
        Try
            Dim lngTradingCount As Integer
            Dim lngTradingRows As Integer

            Dim cardGYOUMU As New ArrayList
            Dim cardSTAFF As New ArrayList
            Dim dataSetSTAFF As DataSet
            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies '印刷部数
            Dim dateAddDate As Date = gPrtOption.dateAddDate '追加日付
            Dim strWorkCD As String = gPrtOption.strWorkCD '業務CD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant '申請者をチェックする
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm '様式をチェックする
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD '都道府県CD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent '手続代行者
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            '代理人・法人区分設定
            If gPrtOption.blnProxyApply = True Then
                ' The flag is cleared on the shared gPrtOption, not on a local copy, so later
                ' print calls that read it see False.
                gPrtOption.blnProxyApply = False
            End If

            'レポート情報設定
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'ユーザー別個別様式設定
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' A per-user layout replaces the default path, and its name is used as stored with
                ' no ".xls" appended. Example: strFileName "A03" with no user layout gives
                ' gstrFromFilePath & "A03.xls".
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            'レポート実行
            XlsReport1.Report.Start()
            ' Both calls must come before Page.Start; the first page on "Sheet1" is opened right
            ' after.
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1")

            '罫線の設定方法
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            ' These drawing settings are made before any oval is added further down.
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            Dim OLD_YMD As String
            Dim dataMargin As DataRow

            Dim clsApp As New clsApplication
            Try
                ' The margins row is looked up by the same strFileName and is applied again after
                ' each later Page.Start in the loop.
                dataMargin = clsApp.GetTBDocData(strFileName)

                ''余白の設定
                setMargin(dataMargin)
                ' Only the first company row is read, for the license number; the office rows
                ' drive the page loop.
                dataView = clsApp.GetCompanyData(lngCompanyCD)
                dataViewOffice = clsApp.GetOfficeInfoData(lngCompanyCD)

                '事務所の数
                Dim intOfficeCount As Integer = dataViewOffice.Count

                'ベースクラスをコール
                '基本情報取得
                If gPrintCancel = True Then
                    ' Cancellation is checked once, before any office is printed; the Finally
                    ' still disposes clsApp.
                    Return False
                End If

                ' One page per office. With three offices the first page comes from the Page.Start
                ' above, and i = 1 and i = 2 each end the previous page and open a new one. With
                ' no offices the loop is skipped and the opened page is simply ended below.
                For i = 0 To intOfficeCount - 1
                    If i > 0 Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        ''余白の設定
                        setMargin(clsApp.GetTBDocData(strFileName))

                    End If

                    '個人の場合に免許証番号を設定
                    If Nz(dataView.Item(0)("LicenseType"), 0) <> 1 Then

                        ' The number is built from parts of 2 + 2 + 6 characters. Example: "5",
                        ' "12", "1234" give "05" + "12" + "001234" = "0512001234", one digit per
                        ' cell 1 to 10. The check below skips printing only when all three parts
                        ' come out as zeros.
                        Dim strLicenseNumber As String
                        '免許証関連修正
                        '個人法人どちらも「知事免許を」表示
                        strLicenseNumber = Nz(dataView.Item(0)("LicenseNumber1"), "  ").PadLeft(2, "0"c) + Nz(dataView.Item(0)("LicenseNumber2"), "  ").PadLeft(2, "0"c) + Nz(dataView.Item(0)("LicenseNumber3"), "      ").PadLeft(6, "0")

                        If strLicenseNumber <> "0000000000" Then

                            For j As Integer = 1 To 10 'ﾌﾞｯｸ
                                XlsReport1.Cell("**申請時の免許証番号" & j).Value = Mid(strLicenseNumber, j, 1)
                            Next

                        End If

                    End If

                    '事務所種別CDは逆
                    '1:国土交通大臣（複数の場合） 2:国土交通大臣（単独の場合）
                    '注意　マスタは逆
                    If Nz(dataViewOffice.Item(i)("CentralOfficeFlg"), False) = True Then
                        ' A true CentralOfficeFlg selects 1; false or a missing value selects 2.
                        XlsReport1.Cell("**事務所の別").Value = 1
                    Else
                        XlsReport1.Cell("**事務所の別").Value = 2
                    End If

                    '主たる事務所　都道府県名　申請事務所別
                    Dim intOFFICENMLen As Integer = Nz(dataViewOffice.Item(i)("OfficeNM"), "").Length
                    Dim intKanaLen As Integer
                    ' The loop count is taken from the unconverted name, and each character of the
                    ' full-width form goes into its own cell.
                    For j As Integer = 1 To intOFFICENMLen
                        XlsReport1.Cell("**事務所の名称" & j).Value = Mid(StrConv(dataViewOffice.Item(i)("OfficeNM"), VbStrConv.Wide, 0), j, 1)
                    Next

                    '郵便番号
                    If IsDBNull(dataViewOffice.Item(i)("ZipCD")) = False Then
                        ' The value is expected as "NNN-NNNN": the first three characters and
                        ' everything from index 4 are joined, dropping index 3. Example:
                        ' "123-4567" becomes "1234567" in cells 1 to 7. A value under four
                        ' characters makes Substring throw, which ends in the outer Catch.
                        If Not dataViewOffice.Item(i)("ZipCD") = "" Then
                            'Viewer用に分割処理
                            strAddress = Nz(dataViewOffice.Item(i)("ZipCD").Substring(0, 3), "")
                            strAddress &= Nz(dataViewOffice.Item(i)("ZipCD").Substring(4), "")
                            For j As Integer = 1 To 7
                                XlsReport1.Cell("**郵便番号" & j).Value = Mid(strAddress, j, 1)
                            Next
                        End If
                    End If

                    '市区町村コード
                    Dim strCityCD As String = mclsCP.CalctCityCD(Nz(dataViewOffice.Item(i)("CityCD"), 0), False)
                    ' Mid returns an empty string past the end, so a code shorter than six
                    ' characters leaves the trailing cells blank.
                    For j As Integer = 1 To 6
                        XlsReport1.Cell("**市区町村コード" & j).Value = Mid(strCityCD, j, 1)
                    Next

                    Dim pos1, code1 As String
                    Dim pos2, code2 As String
                    Dim pos3, code3 As String
                    Dim strName1 As String
                    Dim strName2 As String
                    Dim strName3 As String
                    ' Only the first row of the city lookup is read, so an empty result throws at
                    ' Item(0).
                    dataViewCityCD = clsApp.GetCityCDData(Nz(dataViewOffice.Item(i)("CityCD"), 0))

                    If IsDBNull(dataViewCityCD.Item(0)("PrefName1")) = False Then
                        If Nz(dataViewOffice.Item(i)("CityCD"), 0) = 0 Then '東京23区

                            ' For CityCD 0 the last two characters of PrefName1 are cut and no
                            ' oval is drawn.
                            pos1 = dataViewCityCD.Item(0)("PrefName1").Length
                            strName1 = dataViewCityCD.Item(0)("PrefName1").Substring(0, pos1 - 2)
                            XlsReport1.Cell("**都道府県").Value = strName1

                        Else

                            ' The last character is the suffix that picks the oval in R15, and the
                            ' name is printed without it. Example: "大阪府" prints "大阪" and the "府"
                            ' case draws the third oval.
                            code1 = Right(dataViewCityCD.Item(0)("PrefName1"), 1)
                            pos1 = dataViewCityCD.Item(0)("PrefName1").Length
                            strName1 = dataViewCityCD.Item(0)("PrefName1").Substring(0, pos1 - 1)
                            XlsReport1.Cell("**都道府県").Value = strName1

                            ' From one case to the next, the first and third shape numbers grow by
                            ' 3.5 while the others stay fixed. A suffix matching no case draws
                            ' nothing.
                            Select Case code1
                                Case "都"
                                    XlsReport1.Cell("R15").Drawing.AddShape(ShapeType.Oval, 0.5, 1.5, 5.5, 6.5)
                                Case "道"
                                    XlsReport1.Cell("R15").Drawing.AddShape(ShapeType.Oval, 4, 1.5, 9, 6.5)
                                Case "府"
                                    XlsReport1.Cell("R15").Drawing.AddShape(ShapeType.Oval, 7.5, 1.5, 12.5, 6.5)
                                Case "県"
                                    XlsReport1.Cell("R15").Drawing.AddShape(ShapeType.Oval, 11, 1.5, 16, 6.5)
                            End Select

                        End If

                    End If

                    '市郡区
                    If Not Nz(dataViewCityCD.Item(0)("PrefName2"), "") = "" Then
                        ' PrefName2 follows the same pattern on cell Y15, choosing among the 市, 郡
                        ' and 区 suffixes.
                        code2 = Right(dataViewCityCD.Item(0)("PrefName2"), 1)
                        pos2 = dataViewCityCD.Item(0)("PrefName2").Length
                        strName2 = dataViewCityCD.Item(0)("PrefName2").Substring(0, pos2 - 1)
                        XlsReport1.Cell("**市郡区").Value = strName2

                        Select Case code2
                            Case "市"
                                XlsReport1.Cell("Y15").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                            Case "郡"
                                XlsReport1.Cell("Y15").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                            Case "区"
                                XlsReport1.Cell("Y15").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                        End Select

                    End If

                    '区町村
                    If Not Nz(dataViewCityCD.Item(0)("PrefName3"), "") = "" Then
                        ' PrefName3 follows the same pattern on cell AG15, choosing among the 区, 町
                        ' and 村 suffixes.
                        code3 = Right(dataViewCityCD.Item(0)("PrefName3"), 1)
                        pos3 = dataViewCityCD.Item(0)("PrefName3").Length
                        strName3 = dataViewCityCD.Item(0)("PrefName3").Substring(0, pos3 - 1)
                        XlsReport1.Cell("**区町村").Value = strName3

                        Select Case code3
                            Case "区"
                                XlsReport1.Cell("AG15").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                            Case "町"
                                XlsReport1.Cell("AG15").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                            Case "村"
                                XlsReport1.Cell("AG15").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                        End Select

                    End If

                    '所在地
                    strAddress = Nz(dataViewOffice.Item(i)("Address1"), "") & Nz(dataViewOffice.Item(i)("Address2"), "")
                    ' Address1 and Address2 are joined and written one full-width character per
                    ' cell.
                    intCharLen = strAddress.Length
                    For j As Integer = 1 To intCharLen
                        XlsReport1.Cell("**所在地" & j).Value = Mid(StrConv(strAddress, VbStrConv.Wide, 0), j, 1)
                    Next

                    '電話番号
                    For j As Integer = 1 To 13
                        ' Only the first 13 characters fit, and a shorter number leaves the
                        ' remaining cells blank.
                        XlsReport1.Cell("**電話番号" & j).Value = Mid(Nz(dataViewOffice.Item(i)("Tel"), ""), j, 1)
                    Next

                    '従事者の数
                    dataViewBelong = clsApp.GetOfficeBelongNumData(dataViewOffice.Item(i)("OfficeCD"))
                    ' PadLeft adds spaces and CLng then removes them, giving a plain digit string.
                    ' A blank or non-numeric value makes CLng throw into the outer Catch.
                    strBelongNumber = Nz(dataViewBelong.Item(0)(0), "").PadLeft(4).ToString()
                    strBelongNumber = CStr(CLng(strBelongNumber))
                    intCharLen = strBelongNumber.Length
                    For j As Integer = 1 To intCharLen
                        ' Digits are written from the right: "25" puts "5" in cell 1 and "2" in
                        ' cell 2.
                        XlsReport1.Cell("**従事する者の数" & j).Value = Mid(strBelongNumber, strBelongNumber.Length + 1 - j, 1)
                    Next

                    '使用人●名 ※ここは１名まで
                    dataViewAdmin = clsApp.GetDecreeNo2ServantData(dataViewOffice.Item(i)("OfficeCD"))

                    '使用人に誰もいない場合は空欄
                    Dim iMax As Integer = dataViewAdmin.Count
                    ' Only the first servant row is printed.
                    If iMax <> 0 Then
                        Dim strAdminNo As String
                        ' The number is built from parts of 2 + 6 + 1 characters, and the last
                        ' part is padded with a space rather than a zero. Example: "13", "1234",
                        ' "5" give "130012345".
                        strAdminNo = Nz(dataViewAdmin.Item(0)("RegistNumber1"), "  ").PadLeft(2, "0"c) + Nz(dataViewAdmin.Item(0)("RegistNumber2"), "      ").PadLeft(6, "0"c) + Nz(dataViewAdmin.Item(0)("RegistNumber3"), " ").PadLeft(1, " ")
                        If strAdminNo <> "000000000" Then
                            For j As Integer = 1 To 9
                                XlsReport1.Cell("**使用人_登録番号" & j).Value = Mid(strAdminNo, j, 1)
                            Next
                        End If
                        ' Kana is made narrow here, while the office name and address above are
                        ' made wide.
                        Dim strKana As String = StrConv(Nz(dataViewAdmin.Item(0)("StaffKana"), ""), VbStrConv.Narrow, 0)
                        Dim intCharLen2 As Integer = strKana.Length
                        'ふりがな
                        For j As Integer = 1 To intCharLen2
                            XlsReport1.Cell("**使用人_フリガナ" & j).Value = Mid(strKana, j, 1)
                        Next
                        '氏名
                        Dim intCharLen3 As Integer = Nz(dataViewAdmin.Item(0)("NM"), "").Length
                        For j As Integer = 1 To intCharLen3
                            XlsReport1.Cell("**使用人_氏名" & j).Value = Mid(dataViewAdmin.Item(0)("NM"), j, 1)
                        Next
                        '生年月日
                        For j As Integer = 1 To 7
                            ' The first seven characters of the AdToJc result fill cells 1 to 7. A
                            ' missing birthday is passed as Date.MinValue.
                            XlsReport1.Cell("**使用人_生年月日" & j).Value = Mid(AdToJc(CDate(Nz(dataViewAdmin.Item(0)("Birthday"), Date.MinValue)), 4, 0), j, 1)
                        Next
                    End If

                    ' At most three chiefs are printed. The loop still visits every row, but rows
                    ' past the third change nothing.
                    dataViewTrading = clsApp.GetOfficeTradingChiefData(dataViewOffice.Item(i)("OfficeCD"))
                    lngTradingCount = dataViewTrading.Count
                    lngTradingRows = 1
                    For j As Integer = 0 To lngTradingCount - 1
                        If lngTradingRows <= 3 Then

                            '登録番号
                            Dim strTradingStaffNo As String
                            strTradingStaffNo = Nz(dataViewTrading.Item(j)("RegistNumber1"), "  ").PadLeft(2, "0"c) + Nz(dataViewTrading.Item(j)("RegistNumber2"), "      ").PadLeft(6, "0"c) + Nz(dataViewTrading.Item(j)("RegistNumber3"), " ").PadLeft(1, " ")
                            If strTradingStaffNo <> "000000000" Then
                                For k As Integer = 1 To 9
                                    ' Unlike the servant section, kana and name go into one cell
                                    ' each, while the registration number and birthday are split
                                    ' per character.
                                    XlsReport1.Cell("**専任の宅地建物取引士" & lngTradingRows & "_登録番号" & k).Value = Mid(strTradingStaffNo, k, 1)
                                Next
                            End If
                            'フリガナ
                            XlsReport1.Cell("**専任の宅地建物取引士" & lngTradingRows & "_フリガナ").Value = Nz(dataViewTrading.Item(j)("StaffKana"), "")
                            '氏名
                            XlsReport1.Cell("**専任の宅地建物取引士" & lngTradingRows & "_氏名").Value = Nz(dataViewTrading.Item(j)("NM"), "")
                            '生年月日
                            For k As Integer = 1 To 7
                                XlsReport1.Cell("**専任の宅地建物取引士" & lngTradingRows & "_生年月日" & k).Value = Mid(AdToJc(CDate(Nz(dataViewTrading.Item(j)("Birthday"), Date.MinValue)), 4, 0), k, 1)
                            Next
                            ' The counter advances only after a row is printed, so it numbers the
                            ' form slots from 1 to 3.
                            lngTradingRows += 1
                        End If
                    Next

                Next

            Finally
                '基本情報クラスの破棄
                clsApp.Dispose()
            End Try

            ' This closes the last office page and then the report, after clsApp has already been
            ' disposed.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' On a nonzero ErrorNo, objDocument keeps whatever the caller passed in.
            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False '帳票使用
            End If

        Catch ex As Exception
            ' The stack trace is logged in resume-next mode, and the caller only sees False.
            gErrMsg("clsPrintDocment - PrintXlsA03", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function

#End Region

End Class
