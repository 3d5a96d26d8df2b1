' Fills one page of a form through the VBReport8 object XlsReport1. It opens either the default
' template or a user layout, loads company, licence-holder, staff and Get502(lngID) rows through
' clsApplication, and writes them into the named "**" cells. Choices on the form are marked by
' drawing lines and shapes. The shared gPrtOption supplies the submission date and the template
' override, and this method also clears its proxy-apply flag. The finished Document goes back
' through the ByRef argument only when ErrorNo is zero, and an exception, an empty lookup or a
' cancel returns False.
Option Strict Off
Option Explicit On

Imports AdvanceSoftware.VBReport8
Imports System.Data.OleDb
Imports System.Globalization
Partial Public Class clsPrintDocment

#Region "帳票Excel"

#Region "建設"
#Region "知事提出"
#Region "宅建業"
#Region "様式第6号"

    Public Function PrintXlsZ08(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean
        '============================================================================================================
        '　機能：宅建業法第4条第1項の規定に基づく届出の勧告について (回答)
        '　引数：objDocument…プレビュー・印刷するDocumentオブジェクト
        '　　　：lngCompanyCD…企業CD
        '　　　：strFileName…フォーム名
        '　　　：lngID…CA3000.ID
        '　戻値：True:生成成功　False：生成失敗
        '============================================================================================================
        Dim clsDB As New OleDbConnection
        Dim dad As New System.Data.OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dstData1 As New DataSet
        Dim dstData2 As New DataSet
        Dim dstData3 As New DataSet
        Dim dstData4 As New DataSet
        Dim MainDs As System.Data.DataView
        Dim dsLicenseNumberName As System.Data.DataView
        Dim dsApplicant As System.Data.DataView
        Dim dsStaff As System.Data.DataView
        Dim dv502 As System.Data.DataView
        Dim dsChiji As System.Data.DataView
        Dim dsCompany As System.Data.DataView
        Dim strUpperRowTRN As String = String.Empty
        Dim strUnderRowTRN As String = String.Empty

        Try
            Dim arrOfficeName As New ArrayList
            Dim arrBogoText As New ArrayList

            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies    '印刷部数
            Dim dateAddDate As DateTime = gPrtOption.dateAddDate        '作成年月日
            Dim strWorkCD As String = gPrtOption.strWorkCD          '権限CD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant        '申請者印刷有無
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm        '都道府県様式利用有無
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD          '都道府県CD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent '申請代理者印字有無
            Dim intLicenseID As Long = gPrtOption.lngUserInfoID     '免許ID

            '代理申請印刷×はオフにする
            If gPrtOption.blnProxyApply Then
                ' This writes back into the shared gPrtOption, so the proxy-apply flag stays off
                ' for whatever prints after this call, not just for this form.
                gPrtOption.blnProxyApply = False
            End If

            '帳票オープン①
            Me.XlsReport1.FileName = gstrFromFilePath + strFileName + ".xls"

            'フォームファイル変更時
            If Not gPrtOption.strUserLayoutName = String.Empty Then
                ' A non-empty user layout name replaces the default path built from
                ' gstrFromFilePath and strFileName. The name is appended as-is with no ".xls"
                ' added, so it must carry its own extension.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser + gPrtOption.strUserLayoutName
            End If

            ' Report.Start, File and Page.Start on "Sheet1" must run before any Cell write below,
            ' and Page.End and Report.End close them at the end.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            '表示設定
            Me.XlsReport1.Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
            ' Fill colour and line weight are set on Cell("") before every AddLine and AddShape
            ' call below.
            Me.XlsReport1.Cell("").Drawing.LineWeight = 1.5

            Using CA100 As New Aldevo.clsApplication
                'レイアウト設定
                Call setMargin(CA100.GetTBDocData(strFileName))

                Dim jpCulture As CultureInfo = New CultureInfo("ja-JP", True)
                ' With JapaneseCalendar attached, "gg" yields the era name and "yy" the two-digit
                ' era year, which CInt turns into a plain number, e.g. "06" becomes 6.
                jpCulture.DateTimeFormat.Calendar = New JapaneseCalendar()

                With XlsReport1
                    '作成年月日
                    If dateAddDate <> Nothing Then
                        ' Comparing a DateTime with Nothing compares it with DateTime.MinValue, so
                        ' an unset submission date leaves all four cells blank. Month and day are
                        ' written as integers without zero padding.
                        .Cell("**提出日_元号").Value = gPrtOption.dateAddDate.ToString("gg", jpCulture)
                        .Cell("**提出日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", jpCulture))
                        .Cell("**提出日_月").Value = gPrtOption.dateAddDate.Month
                        .Cell("**提出日_日").Value = gPrtOption.dateAddDate.Day
                    End If

                End With

                'データ取得
                MainDs = CA100.GetLicenseHolderData(lngCompanyCD)
                MainDs = CA100.GetLicenseHolderData(lngCompanyCD)
                ' Every view here is read at row 0 without a row check. An empty result throws,
                ' and the Catch turns that into a False return.
                dsCompany = CA100.GetCompanyData(lngCompanyCD)
                dv502 = CA100.Get502(lngID)

                dsApplicant = CA100.GetCentralOfficeData(lngCompanyCD)
                dsChiji = CA100.GetApplicantData(lngCompanyCD, False)
                ' StaffCD falls back to 0 when null, so the staff lookup still runs. An empty
                ' staff view is handled near the end.
                dsStaff = CA100.GetStaffData(Nz(dv502.Item(0)("StaffCD"), 0))

                'キャンセルの場合は、処理を中止
                If gPrintCancel Then
                    ' Cancel is checked only after all lookups, and the method returns before
                    ' anything is assigned to objDocument.
                    Return False
                End If

                Dim blnHantei As Boolean = False

                ' RegionalBureauCD chooses the addressee block. Null or 0 leaves blnHantei False,
                ' and 1 goes to the Else branch. A code of 10 writes the bureau name alone, and
                ' any other value, e.g. 3, writes the name followed by "長". These comparisons on
                ' Object values rely on late binding under Option Strict Off.
                If (Not IsDBNull(MainDs(0)("RegionalBureauCD"))) Then
                    If Not (MainDs(0)("RegionalBureauCD") = 0) Then
                        If Not (MainDs(0)("RegionalBureauCD") = 1) Then
                            If Not (MainDs(0)("RegionalBureauCD") = 10) Then
                                XlsReport1.Cell("**地方整備局長").Value =
                                                                         mclsCP.gvarNullToEmpty(MainDs(0)("RegionalBureauNM")) & "長"
                            ElseIf (MainDs(0)("RegionalBureauCD") = 10) Then
                                XlsReport1.Cell("**地方整備局長").Value =
                                                                         mclsCP.gvarNullToEmpty(MainDs(0)("RegionalBureauNM"))
                            End If
                            ' Each AddLine pair differs only in its third and fifth arguments (2.5
                            ' and 3.5), which gives two parallel lines in the cell. Codes other
                            ' than 0, 1 and null put them in C11 and C12.
                            XlsReport1.Cell("C11").Drawing.AddLine(
                                                 1, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("C11").Drawing.AddLine(
                                                    1, 0, 3.5, 30, 3.5)
                            XlsReport1.Cell("C12").Drawing.AddLine(
                                                      1, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("C12").Drawing.AddLine(
                                                    1, 20, 3.5, 30, 3.5)
                            blnHantei = True
                        Else
                            XlsReport1.Cell("**地方整備局長").Value =
                                                                         mclsCP.gvarNullToEmpty(MainDs(0)("RegionalBureauNM"))
                            ' Code 1 puts the line pairs in C10 and C12, leaving C11 unmarked.
                            XlsReport1.Cell("C10").Drawing.AddLine(
                                                1, 5, 2.5, 30, 2.5)
                            XlsReport1.Cell("C10").Drawing.AddLine(
                                                   1, 5, 3.5, 30, 3.5)
                            XlsReport1.Cell("C12").Drawing.AddLine(
                                                     1, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("C12").Drawing.AddLine(
                                                   1, 20, 3.5, 30, 3.5)
                            blnHantei = True
                        End If
                    End If
                End If

                ' When there is no bureau code, the governor cell gets LicenseHoldersNM and the
                ' bureau cell gets a fixed title. The line pairs then go in C10 and C11.
                If blnHantei = False Then
                    XlsReport1.Cell("**知事").Value =
                                 mclsCP.gvarNullToEmpty(MainDs(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value =
                                                         "地方整備局長"
                    XlsReport1.Cell("C10").Drawing.AddLine(
                                        1, 2, 2.5, 27, 2.5)
                    XlsReport1.Cell("C10").Drawing.AddLine(
                                           1, 2, 3.5, 27, 3.5)
                    XlsReport1.Cell("C11").Drawing.AddLine(
                                        1, 0, 2.5, 30, 2.5)
                    XlsReport1.Cell("C11").Drawing.AddLine(
                                           1, 0, 3.5, 30, 3.5)

                End If

                '商号又は名称
                If Not IsDBNull(dsCompany(0)("CorporatePrivate")) Then
                    ' A CorporatePrivate value of 1 passes TRN and TRNKana through TrnEditAldevo
                    ' with the corporate type and its position (mode 1 and mode 2). Other values
                    ' use the stored text, and a null CorporatePrivate leaves both strings empty.
                    If Nz(dsCompany(0)("CorporatePrivate"), "") = 1 Then
                        strUpperRowTRN = TrnEditAldevo(Nz(dsCompany(0)("TRN"), Nothing), Nz(dsCompany(0)("CorporateType"), 0),
                                                        Nz(dsCompany(0)("CorporateTypePos"), 1), 1)
                        strUnderRowTRN = StrConv(TrnEditAldevo(Nz(dsCompany(0)("TRNKana"), Nothing), Nz(dsCompany(0)("CorporateType"), 0),
                                                                Nz(dsCompany(0)("CorporateTypePos"), 1), 2), VbStrConv.Narrow)
                    Else
                        strUpperRowTRN = Nz(dsCompany(0)("TRN"), "")
                        strUnderRowTRN = StrConv(Nz(dsCompany(0)("TRNKana"), ""), VbStrConv.Narrow)
                    End If
                End If

                XlsReport1.Cell("**商号又は名称").Value = strUpperRowTRN

                '免許証知事
                Dim strLicenseHoldersNM As String

                ' The lookup is keyed on LicenseNumber1 (0 when null) and must return a row, or
                ' the row-0 read throws.
                dsLicenseNumberName = CA100.GetLicenseHoldersNMData(Nz(dsCompany(0)("LicenseNumber1"), 0))
                strLicenseHoldersNM = dsLicenseNumberName(0)("LicenseHoldersNM")

                ' A value from 2 to 49 appends "知事" to LicenseHoldersNM, and above 50 uses PrefNM
                ' plus "知事". Values 0, 1 and exactly 50 keep LicenseHoldersNM unchanged.
                If (1 < dsCompany(0)("LicenseNumber1")) And
                       (dsCompany(0)("LicenseNumber1") < 50) Then
                    strLicenseHoldersNM = strLicenseHoldersNM & "知事"
                ElseIf dsCompany(0)("LicenseNumber1") > 50 Then
                    strLicenseHoldersNM = dsLicenseNumberName(0)("PrefNM") & "知事"
                End If

                '全ての項目が0の場合何もしない
                If dsCompany(0)("LicenseNumber1") = 0 And
                   dsCompany(0)("LicenseNumber2") = 0 And
                   dsCompany(0)("LicenseNumber3") = 0 Then
                Else
                    '国土交通大臣はなしにする
                    If strLicenseHoldersNM = "国土交通大臣" Then
                        strLicenseHoldersNM = ""
                    End If

                    ' This branch runs only when at least one of the three licence numbers is
                    ' nonzero, and a holder name of "国土交通大臣" has already been blanked.
                    XlsReport1.Cell("**免許証番号_知事").Value = strLicenseHoldersNM
                    ' Padding to 2 and 6 digits turns 3 into "03" and 1234 into "001234". A null
                    ' gives a blank string already at full width, which PadLeft leaves as blanks.
                    XlsReport1.Cell("**免許証番号_1").Value = Nz(dsCompany(0)("LicenseNumber2"), "  ").PadLeft(2, "0"c)
                    XlsReport1.Cell("**免許証番号_2").Value = Nz(dsCompany(0)("LicenseNumber3"), "      ").PadLeft(6, "0"c)
                End If


                '役職
                XlsReport1.Cell("**役職").Value = Nz(dsCompany(0)("DaihyouExecutive"), "")

                '代表者氏名
                XlsReport1.Cell("**代表者氏名").Value = Nz(dsCompany(0)("DaihyouNM"), "")

                If Nz(dv502(0)("ExhibitionName"), "").Length <= 20 Then
                    XlsReport1.Cell("**対象_名称1").Value = Nz(dv502(0)("ExhibitionName"), "")
                Else
                    XlsReport1.Cell("**対象_名称1").Value = Nz(dv502(0)("ExhibitionName"), "").Substring(0, 20)
                    XlsReport1.Cell("**対象_名称2").Value = Nz(dv502(0)("ExhibitionName"), "").Substring(20)
                End If

                ' The address follows the same 20-character split as the name.
                If Nz(dv502(0)("ExhibitionAddress"), "").Length <= 20 Then
                    XlsReport1.Cell("**対象_所在地1").Value = Nz(dv502(0)("ExhibitionAddress"), "")
                Else
                    XlsReport1.Cell("**対象_所在地1").Value = Nz(dv502(0)("ExhibitionAddress"), "").Substring(0, 20)
                    XlsReport1.Cell("**対象_所在地2").Value = Nz(dv502(0)("ExhibitionAddress"), "").Substring(20)
                End If

                XlsReport1.Cell("**対象_TEL").Value = Nz(dv502(0)("ExhibitionTel"), "")
                '待機場所のあり-なし

                Dim strType As String = Nz(dv502(0)("Type"), 0)
                ' strType is a String compared with Integer cases, and under Option Strict Off it
                ' is converted to a number, so "2" matches Case 2. Values 1 to 4 draw shape type
                ' 35 in K24, O24, S24 or W24 with per-cell offsets. Value 0 or anything outside 0
                ' to 4 draws nothing.
                Select Case strType
                    Case 0
                        '展示場及び案内所-有
                    Case 1
                        '展示場及び案内所-無
                        Me.XlsReport1.Cell("K24").Drawing.AddShape(35, 3, 3, 8, 9)

                    Case 2
                        '案内所
                        Me.XlsReport1.Cell("O24").Drawing.AddShape(35, 4, 3, 9, 9)

                    Case 3
                        '事務所及び当該物件
                        Me.XlsReport1.Cell("S24").Drawing.AddShape(35, 6, 3, 11, 9)
                    Case 4
                        '案内所
                        Me.XlsReport1.Cell("W24").Drawing.AddShape(35, 5, 3, 10, 9)
                End Select


                Dim strAspects As String = Nz(dv502(0)("Aspects"), 0)
                ' Aspects follows the same pattern on row 26: 1 marks K26, 2 marks S26, and any
                ' other value draws nothing.
                Select Case strAspects
                    Case 0
                        '展示場及び案内所-有
                    Case 1
                        '展示場及び案内所-無
                        Me.XlsReport1.Cell("K26").Drawing.AddShape(35, 3, 3, 8, 9)

                    Case 2
                        '案内所
                        Me.XlsReport1.Cell("S26").Drawing.AddShape(35, 5, 3, 10, 9)
                End Select

                '売主_商号又は名称
                XlsReport1.Cell("**売主_商号又は名称").Value = Nz(dv502(0)("SellerName"), "")

                '売主免許証
                dsLicenseNumberName = CA100.GetLicenseHoldersNMData(Nz(dv502(0)("SellerLicenseNumber1"), ""))
                ' The seller lookup falls back to "" when SellerLicenseNumber1 is null. If it
                ' returns no row, this read throws.
                strLicenseHoldersNM = dsLicenseNumberName(0)("LicenseHoldersNM")

                ' Unlike the company licence, a value above 50 uses PrefNM with no "知事" suffix. A
                ' value of 50 or less keeps LicenseHoldersNM, including "国土交通大臣".
                If dv502(0)("SellerLicenseNumber1") > 50 Then
                    strLicenseHoldersNM = dsLicenseNumberName(0)("PrefNM")
                End If

                '全ての項目が0の場合何もしない
                If dv502(0)("SellerLicenseNumber1") = 0 And
                   dv502(0)("SellerLicenseNumber2") = 0 And
                   dv502(0)("SellerLicenseNumber3") = 0 Then
                Else

                    ' This is skipped when all three seller numbers are 0, and the padding follows
                    ' the same 2- and 6-digit rule as the company licence.
                    XlsReport1.Cell("**売主_知事").Value = strLicenseHoldersNM
                    XlsReport1.Cell("**売主_登録番号1").Value = Nz(dv502(0)("SellerLicenseNumber2"), "  ").PadLeft(2, "0"c)
                    XlsReport1.Cell("**売主_登録番号2").Value = Nz(dv502(0)("SellerLicenseNumber3"), "      ").PadLeft(6, "0"c)
                End If


                '物件_名称
                XlsReport1.Cell("**物件_名称").Value = Nz(dv502(0)("ArticleName"), "")
                '物件_所在地
                XlsReport1.Cell("**物件_所在地").Value = Nz(dv502(0)("ArticleAddress"), "")
                '物件_宅地
                XlsReport1.Cell("**物件_宅地").Value = Nz(dv502(0)("ArticleTakuchi"), "")
                '敷地面積
                XlsReport1.Cell("**物件_敷地面積").Value = Nz(dv502(0)("ArticleTakuchiArea"), "")
                '物件_戸建住宅
                XlsReport1.Cell("**物件_戸建住宅").Value = Nz(dv502(0)("ArticleTodate"), "")
                '戸建_延べ面積
                XlsReport1.Cell("**物件_戸建_延べ面積").Value = Nz(dv502(0)("ArticleTodateArea"), "")
                '区分所有建物
                XlsReport1.Cell("**物件_区分所有建物").Value = Nz(dv502(0)("ArticleShoyu"), "")
                '区分_延べ面積
                XlsReport1.Cell("**物件_区分_延べ面積").Value = Nz(dv502(0)("ArticleShoyuArea"), "")
                '■業務開始年月
                Dim datDay As Date
                ' The null check comes before the implicit conversion of gvarNullToEmpty's result
                ' into datDay. Unlike the submission date, month and day here are zero-padded
                ' strings, e.g. "04".
                If Not IsDBNull(dv502(0)("BusinessStartDate")) Then
                    datDay = mclsCP.gvarNullToEmpty(dv502(0)("BusinessStartDate"))
                    XlsReport1.Cell("**業務開始_元号").Value = datDay.ToString("gg", jpCulture)
                    XlsReport1.Cell("**業務開始_年").Value = CInt(datDay.ToString("yy", jpCulture))
                    XlsReport1.Cell("**業務開始_月").Value = datDay.ToString("MM", jpCulture)
                    XlsReport1.Cell("**業務開始_日").Value = datDay.ToString("dd", jpCulture)
                End If
                '■業務終了年月
                If Not IsDBNull(dv502(0)("BusinessEndDate")) Then
                    datDay = mclsCP.gvarNullToEmpty(dv502(0)("BusinessEndDate"))
                    XlsReport1.Cell("**業務終了_元号").Value = datDay.ToString("gg", jpCulture)
                    XlsReport1.Cell("**業務終了_年").Value = CInt(datDay.ToString("yy", jpCulture))
                    XlsReport1.Cell("**業務終了_月").Value = datDay.ToString("MM", jpCulture)
                    XlsReport1.Cell("**業務終了_日").Value = datDay.ToString("dd", jpCulture)
                End If

                '取引士_氏名
                If dsStaff.Count = 0 Then
                Else
                    ' With no staff row, both the name and the registration number are skipped,
                    ' even though the number is read from dv502.
                    XlsReport1.Cell("**取引士_氏名").Value = Nz(dsStaff(0)("NM"), "")
                    '取引士_登録番号
                    XlsReport1.Cell("**取引士_登録番号").Value = Nz(dv502(0)("RegistNumber"), "")

                End If

            End Using

            'レポートエンド
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' objDocument is replaced only when the report finished with ErrorNo 0. Otherwise the
            ' caller's Document stays as it was passed in.
            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' The stack trace is passed to gErrMsg with errResumeNext, and the method then returns
            ' False instead of rethrowing.
            gErrMsg("clsPrintDocment - PrintXlsZ08", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try
    End Function
#End Region

#End Region
#End Region
#End Region
#End Region
End Class
