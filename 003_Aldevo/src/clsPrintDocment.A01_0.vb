' Builds the A01-0 form for one company from an Excel template with the VBReport8 library and
' returns the finished document through objDocument. Company, applicant, office, business, group
' and license-holder rows come from clsApplication. They are written into named template cells,
' and horizontal strike lines are drawn over some cells. The report calls must run in order:
' Report.Start, Report.File, Page.Start, then the cell writes, then Page.End and Report.End. Print
' options are read from the shared gPrtOption, and the cancel flag gPrintCancel is checked once
' after most data is loaded. Option Strict Off lets raw DataView field values be compared with
' numbers and assigned to cells without casts.
Option Strict Off
Option Explicit On

Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

#Region "メンバー変数宣言"

#End Region

#Region "各帳票出力処理"

    ''' <summary>
    ''' A01-0帳票の出力
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <returns>True:正常、False：異常終了</returns>
    ''' <remarks></remarks>
    Public Function PrintXlsA01_0(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long, strFileName As String, lngID As Long) As Boolean

        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim strSql As String = String.Empty

        ''申請会社
        Dim ds_01_Com As New DataSet
        ''申請者
        Dim ds_01_App As New DataSet
        ''申請者属性(その他)
        Dim ds_04_Other As New DataSet
        ''事業所名称
        Dim ds_01_Bz As New DataSet
        ''兼業
        Dim ds_01_Group As New DataSet


        ' Any exception is logged and turned into a False result, and objDocument is left as the
        ' caller passed it.
        Try

            ' Every .Cell, .Page and .Report call below goes to XlsReport1, which also holds the
            ' built document and the ErrorNo checked at the end.
            With XlsReport1

                Dim dv_Corporate As DataView
                Dim dv_Applicant As DataView
                Dim dv_Other As DataView
                Dim dv_Bussiness As DataView
                Dim dv_Group As DataView
                Dim dv_Office_Info As DataView
                Dim dv_Staff As DataView
                Dim dv_Expert As DataView

                Dim cs_Sheet As New System.Collections.ArrayList
                Dim cs_Size As New System.Collections.ArrayList
                '部数
                Dim lngCopies As Integer = gPrtOption.intPrintCopies
                '作成日付
                Dim adddate As Date = gPrtOption.dateAddDate
                '部課名 -20170404
                Dim strWorkCD As String = gPrtOption.strWorkCD
                '申請会社出力（True:印字する False:印字しない）
                Dim blnApplicant As Boolean = gPrtOption.blnApplicant
                '申請者出力（True:申請者 False:代理人）
                Dim blnApplyAgent As Boolean = gPrtOption.blnApplyAgent
                '登録のみ印刷（True:登録申請のみ印刷 False:両方印刷）
                Dim blnNMOnlyPrt As Boolean = gPrtOption.blnNMOnlyPrt
                '（True:前回参照する False:前回参照しない）
                Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
                '前回行政庁コード
                Dim lngPrefCD As Long = gPrtOption.lngPrefCD
                ''（True:形式審査者を印字する False:印字しない）
                Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
                '選択されたユーザー情報
                Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
                Dim strkessantext As String = String.Empty
                Dim strkessankana As String = String.Empty

                ' Clears the shared flag before printing. This method does not read it anywhere
                ' else, so the reset only matters to code that reads gPrtOption later.
                If gPrtOption.blnProxyApply = True Then

                    gPrtOption.blnProxyApply = False
                End If

                '----------------------
                'テンプレートファイル(エクセル)
                '----------------------
                XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
                ' A user layout replaces the default template completely. The layout name is used
                ' as given, from the user form folder, and no ".xls" is added to it.
                If gPrtOption.strUserLayoutName <> System.String.Empty Then
                    XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
                End If

                'レポートスタート
                .Report.Start()

                ''ドキュメントスタート
                .Report.File()

                '----------------------
                ' シートスタート (sheet1)
                '----------------------
                .Page.Start("Sheet1", "1")

                ' These drawing settings are made before any AddLine call below, so they are in
                ' place for every strike line this method draws.
                .Cell("").Drawing.FillColor = Color.Transparent

                .Cell("").Drawing.LineWeight = 1.5

                ' All data access goes through cls_app, which is disposed when the Using block
                ' ends, before the page and report are closed.
                Using cls_app As New clsApplication

                    ''テンプレート位置データのセット
                    setMargin(cls_app.GetTBDocData(strFileName))

                    '形式者の情報印刷
                    PrintFormalityAgent(strFileName, 1, True)

                    '----------------------
                    '会社情報データ取得
                    '----------------------
                    dv_Corporate = cls_app.GetCompanyData(lngCompanyCD)
                    '----------------------
                    '申請情報取得
                    '----------------------
                    dv_Applicant = cls_app.GetApplicantData(lngCompanyCD, True)
                    '----------------------
                    '事務所情報取得
                    '----------------------
                    dv_Office_Info = cls_app.GetCentralOfficeInfo(lngCompanyCD)
                    '----------------------
                    '事業所情報取得
                    '----------------------
                    dv_Bussiness = cls_app.GetBussinessData(lngCompanyCD)
                    ''----------------------
                    ''所属団体情報取得
                    ''----------------------
                    dv_Group = cls_app.GetGROUPData(lngCompanyCD)

                    '作成年月日
                    Dim japan As New System.Globalization.CultureInfo("ja-JP", True)
                    ' This culture with the Japanese calendar is used only for the group join
                    ' dates further down, where "gg" gives the era name and "yy" the year within
                    ' the era.
                    japan.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                    '作成年月日
                    If adddate <> Date.MinValue Then
                        ' Date.MinValue means no creation date was chosen, and in that case a
                        ' blank date frame is printed instead of a converted date.
                        .Cell("**作成年月日").Value = AdToJc(Nz(adddate, Date.MinValue), 2, 0)
                    Else
                        .Cell("**作成年月日").Value = "年　　月　　日"
                    End If

                    ' The code below reads row 0 of this view with no count check, so
                    ' GetLicenseHolderData must return at least one row.
                    dv_Staff = cls_app.GetLicenseHolderData(lngCompanyCD)

                    'キャンセル判定
                    If gPrintCancel = True Then
                        ' A cancel returns False before the page and report are ended, and
                        ' objDocument is not set.
                        Return False
                    End If


                    ' blnCenter stays False only when RegionalBureauCD is null or 0. In that case
                    ' the governor block below fills the authority cells instead.
                    Dim blnCenter As Boolean = False
                    '局名（先頭文字が土木を出力する）
                    If IsDBNull(dv_Staff(0)("RegionalBureauCD")) = False Then
                        ''地方整備局以外
                        If Not dv_Staff(0)("RegionalBureauCD") = 0 Then
                            ' The code splits the cases by value. A value of 1 prints the bureau
                            ' name unchanged and strikes E11 and D13. A value of 10 prints the
                            ' name without "長". Any other nonzero value prints the name plus "長",
                            ' so "○○" becomes "○○長", and strikes D12 and D13.
                            If Not dv_Staff(0)("RegionalBureauCD") = 1 Then
                                ''海上保安部以外
                                If Not dv_Staff(0)("RegionalBureauCD") = 10 Then
                                    .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dv_Staff(0)("RegionalBureauNM")) & "長"
                                ElseIf dv_Staff(0)("RegionalBureauCD") = 10 Then
                                    .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dv_Staff(0)("RegionalBureauNM"))
                                End If

                                ' Each pair of lines at heights 2.5 and 3.5 forms a double strike
                                ' across part of the cell. The coordinates are relative to the
                                ' cell, so the same numbers move with the template.
                                .Cell("D12").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                                .Cell("D12").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 0.0, 3.5, 30.0, 3.5)

                                .Cell("D13").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                                .Cell("D13").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 20.0, 3.5, 30.0, 3.5)

                                blnCenter = True
                            Else
                                .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dv_Staff(0)("RegionalBureauNM"))
                                .Cell("E11").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 5.0, 2.5, 30.0, 2.5)
                                .Cell("E11").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 5.0, 3.5, 30.0, 3.5)

                                .Cell("D13").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                                .Cell("D13").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 20.0, 3.5, 30.0, 3.5)

                                blnCenter = True
                            End If
                        End If
                    End If
                    ' The governor case prints LicenseHoldersNM in the governor cell, replaces the
                    ' bureau cell with generic text, and strikes E11 and D12. This is the opposite
                    ' pair to the bureau cases.
                    If blnCenter = False Then
                        .Cell("**知事").Value = mclsCP.gvarNullToEmpty(dv_Staff(0)("LicenseHoldersNM"))
                        .Cell("**地方整備局長").Value = "地方整備局長"
                        .Cell("E11").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 2.0, 2.5, 27.0, 2.5)
                        .Cell("E11").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 2.0, 3.5, 27.0, 3.5)
                        .Cell("D12").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                        .Cell("D12").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                    End If

                    ''TRN
                    If IsDBNull(dv_Corporate(0)("CorporatePrivate")) = False Then
                        ''法人の場合
                        If Nz(dv_Corporate(0)("CorporatePrivate"), "") = 1 Then
                            ' Only CorporatePrivate = 1 builds the name through TrnEditAldevo
                            ' with the corporate type and position. When CorporatePrivate is null,
                            ' both strings stay empty.
                            strkessantext = TrnEditAldevo(Nz(dv_Corporate(0)("TRN"), Nothing), Nz(dv_Corporate(0)("CorporateType"), 0), Nz(dv_Corporate(0)("CorporateTypePos"), 1), 1)
                            ' The kana name is converted to narrow (half-width) characters after
                            ' editing, and the per-character kana cells below print it in that
                            ' form.
                            strkessankana = StrConv(TrnEditAldevo(Nz(dv_Corporate(0)("TRNKana"), Nothing), Nz(dv_Corporate(0)("CorporateType"), 0), Nz(dv_Corporate(0)("CorporateTypePos"), 1), 2), vbNarrow, 0)
                        Else
                            '個人
                            strkessantext = Nz(dv_Corporate(0)("TRN"), "")
                            ' An individual's name is used as stored, without the corporate-type
                            ' editing.
                            strkessankana = StrConv(Nz(dv_Corporate(0)("TRNKana"), ""), vbNarrow, 0)
                        End If
                    End If

                    ''申請者が申請者（申請会社）の場合
                    If blnApplicant = True Then

                        ''商号又は名称（全角６０文字迄）
                        If strkessantext.Length <= 20 Then
                            .Cell("**申請者_商号又は名称1").Value = strkessantext
                        Else
                            .Cell("**申請者_商号又は名称1").Value = strkessantext.Substring(0, 20)
                            .Cell("**申請者_商号又は名称2").Value = strkessantext.Substring(20)
                        End If

                        ''営業所在地が設定されている場合
                        If Not dv_Office_Info.Count = 0 Then


                            '郵便番号
                            .Cell("**申請者_郵便番号").Value = Nz(dv_Office_Info(0)("ApplicantZipCD"), "")
                            ' Null parts become empty strings, so the address is the prefecture
                            ' and city names followed by the street address, joined with no
                            ' separators.
                            Dim c_Add As String = Nz(dv_Office_Info(0)("PrefName1"), "") & Nz(dv_Office_Info(0)("PrefName2"), "") & Nz(dv_Office_Info(0)("PrefName3"), "") & Nz(dv_Office_Info(0)("ApplicantAddress"), "")
                            ''所在地
                            If Not (IsDBNull(dv_Office_Info(0)("CityCD"))) Or (IsDBNull(dv_Office_Info(0)("ApplicantAddress"))) Then
                                ' The address is cut into 20-character pieces over up to four
                                ' cells. A 45-character address prints as 20, 20 and 5, and
                                ' anything past character 60 goes entirely into cell 4.
                                If c_Add.Length <= 20 Then
                                    .Cell("**申請者_所在地1").Value = c_Add.Substring(0, c_Add.Length)
                                ElseIf c_Add.Length > 20 And c_Add.Length <= 40 Then
                                    .Cell("**申請者_所在地1").Value = c_Add.Substring(0, 20)
                                    .Cell("**申請者_所在地2").Value = c_Add.Substring(20, c_Add.Length - 20)
                                ElseIf c_Add.Length > 40 And c_Add.Length <= 60 Then
                                    .Cell("**申請者_所在地1").Value = c_Add.Substring(0, 20)
                                    .Cell("**申請者_所在地2").Value = c_Add.Substring(20, 20)
                                    .Cell("**申請者_所在地3").Value = c_Add.Substring(40, c_Add.Length - 40)
                                ElseIf c_Add.Length > 60 Then
                                    .Cell("**申請者_所在地1").Value = c_Add.Substring(0, 20)
                                    .Cell("**申請者_所在地2").Value = c_Add.Substring(20, 20)
                                    .Cell("**申請者_所在地3").Value = c_Add.Substring(40, 20)
                                    .Cell("**申請者_所在地4").Value = c_Add.Substring(60, c_Add.Length - 60)
                                End If

                            End If

                            ' Phone and fax are printed only when an office row exists, because
                            ' they share its count check.
                            .Cell("**申請者_電話番号").Value = Nz(dv_Office_Info(0)("Tel"), "")
                            .Cell("**申請者_FAX").Value = Nz(dv_Office_Info(0)("Fax"), "")
                        End If

                        ''申請者情報がある場合
                        If Not dv_Applicant.Count = 0 Then
                            ' Only the first applicant row is used for title and name.
                            .Cell("**申請者_役職").Value = Nz(dv_Applicant(0)("ExecutiveNM"), "")
                            .Cell("**申請者_氏名").Value = Nz(dv_Applicant(0)("NM"), "")

                        End If
                    End If
                    ''代理人が申請書を印字する場合
                    If blnApplyAgent = True Then
                        ''代理人情報
                        dv_Other = cls_app.GetUserData(gPrtOption.lngUserInfoID)

                        ''登録・更新のみ印刷の場合
                        If blnNMOnlyPrt = True Then
                            ' The agent row 0 is read without a count check. Its fields go to the
                            ' cells as raw values, without the Nz defaults used for the applicant.
                            ' When only the name is to be printed, the address and contact cells
                            ' stay untouched.
                            .Cell("**代理人氏名").Value = dv_Other(0)("DaihyouNM")
                        Else
                            .Cell("**代理人郵便番号").Value = dv_Other(0)("ZipCD")
                            .Cell("**代理人事務所所在地1").Value = dv_Other(0)("Address1")
                            .Cell("**代理人事務所所在地2").Value = dv_Other(0)("Address2")
                            .Cell("**代理人氏名").Value = dv_Other(0)("DaihyouNM")
                            .Cell("**代理人電話番号").Value = dv_Other(0)("Tel")
                            .Cell("**代理人ファクシミリ番号").Value = dv_Other(0)("Fax")
                        End If
                    End If

                    ''大臣・知事区分が1（新規の許可）の場合、免許証番号及び有効期間を印刷しないように修正
                    If Not Nz(dv_Corporate(0)("LicenseType"), 0) = 1 Then
                        ''初期値が0の場合、"  "が設定されるため、6桁・10桁両方未印字
                        If dv_Corporate(0)("LicenseNumber1") = 0 And dv_Corporate(0)("LicenseNumber2") = 0 And dv_Corporate(0)("LicenseNumber3") = 0 Then

                            ''何も行わない
                        Else
                            ' The parts are padded to 2 + 2 + 6 = 10 characters and written one
                            ' per cell. For example, 1, 5 and 1234 give "0105001234", so cell 1
                            ' gets "0" and cell 10 gets "4".
                            Dim strLicense As String = Nz(dv_Corporate(0)("LicenseNumber1"), "  ").PadLeft(2, "0") & Nz(dv_Corporate(0)("LicenseNumber2"), "  ").PadLeft(2, "0") & Nz(dv_Corporate(0)("LicenseNumber3"), "      ").PadLeft(6, "0")

                            ''免許証番号の印字
                            For i As Integer = 1 To 10
                                .Cell("**申請時の免許証番号" & i).Value = Mid(strLicense, i, 1)
                            Next
                        End If

                        ''有効期限
                        If Not IsDBNull(dv_Corporate(0)("ExpirationDate")) Then
                            ' The start date is printed with AdToJc, but the end date with
                            ' DatetoJpDateStr. That end date is the start plus
                            ' EXPIRATION_DATE_INTERVAL years minus one day, so a period of N years
                            ' starting April 1 ends on March 31, N years later.
                            .Cell("**有効期間_開始").Value = AdToJc(Nz(dv_Corporate(0)("ExpirationDate"), Date.MinValue), 2, 0)
                            Dim startDate As Date = Nz(dv_Corporate(0)("ExpirationDate"), Nothing)
                            startDate = startDate.AddYears(EXPIRATION_DATE_INTERVAL)
                            startDate = startDate.AddDays(-1)
                            .Cell("**有効期間_終了").Value = mclsCP.DatetoJpDateStr(startDate)
                        End If
                        ''知事の場合、36条2号で判定する
                        If dv_Corporate(0)("LicenseType") = 2 Then
                            ''行政庁コードの印字
                            Dim strCityCode As String = dv_Corporate(0)("AfterLicenseHoldersCD").ToString.PadLeft(2, "0")
                            ' The authority code is padded to two digits, so 7 becomes "07" and
                            ' prints as "0" and "7". This happens only when LicenseType is 2.
                            For i As Integer = 1 To 2
                                .Cell("**免許権者コード" & i).Value = Mid(strCityCode, i, 1)
                            Next
                        End If
                    Else
                        ' When LicenseType is 1, no license number or authority code is printed,
                        ' and both period cells get blank date frames.
                        .Cell("**有効期間_開始").Value = "    年　　月　　日"
                        .Cell("**有効期間_終了").Value = "    年　　月　　日"
                    End If

                    ' The license type is printed as stored, and a null prints as an empty string.
                    .Cell("**免許の種類").Value = Nz(dv_Corporate(0)("LicenseType"), "")
                    '商号フリガナ
                    For i = 1 To strkessankana.Length
                        ' Each kana character goes to its own numbered cell. The template has to
                        ' provide as many numbered cells as the name has characters.
                        .Cell("**商号フリガナ" & i).Value = Mid(strkessankana, i, 1)
                    Next
                    '商号又は名称
                    For i = 1 To strkessantext.Length
                        ' The loop runs to the length before widening. Where widening to
                        ' full-width joins characters and shortens the text, Mid past the end
                        ' returns an empty string, so those trailing cells are written blank.
                        .Cell("**商号又は名称" & i).Value = Mid(StrConv(strkessantext, vbWide, 0), i, 1)
                    Next
                    '個人・法人区分
                    .Cell("**法人個人の別").Value = Nz(dv_Corporate(0)("CorporatePrivate"), Nothing)

                    ' The job code, registration number, birthday and per-character name fields
                    ' are printed only when an applicant row exists.
                    If Not dv_Applicant.Count = 0 Then

                        ' -------------------
                        ' 役名CD(2桁)
                        ' -------------------
                        dv_Expert = cls_app.GetJoBData(Nz(dv_Applicant(0)("StaffCD"), ""))
                        ' The job code is padded to two digits, so 3 becomes "03". A value that
                        ' pads to "00" leaves both code cells untouched.
                        Dim strJobNMCD As String = dv_Expert(0)("JobNMCD").ToString.PadLeft(2, "0")
                        If Not strJobNMCD = "00" Then
                            For i As Integer = 1 To 2
                                .Cell("**役名コード" & i).Value = Mid(strJobNMCD, i, 1)
                            Next
                        End If

                        '登録番号
                        If Not IsDBNull(dv_Applicant(0)("RegistNumber1")) Or IsDBNull(dv_Applicant(0)("RegistNumber2")) Or IsDBNull(dv_Applicant(0)("RegistNumber3")) Then
                            ''初期値が0の場合、"  "が設定されるため、6桁・10桁両方未印字
                            If Nz(dv_Applicant(0)("RegistNumber1"), 0) = 0 And Nz(dv_Applicant(0)("RegistNumber2"), "0") = "0" And Nz(dv_Applicant(0)("RegistNumber3"), "0") = "0" Then

                                ''何も行わない
                            Else
                                ' The result is 2 + 6 characters plus RegistNumber3 as stored. For
                                ' example, 13, 456 and "A" give "13000456A", which has 9
                                ' characters, so the 10th cell receives an empty string from Mid.
                                Dim strRegist As String = Nz(dv_Applicant(0)("RegistNumber1"), "  ").PadLeft(2, "0") & Nz(dv_Applicant(0)("RegistNumber2"), "      ").PadLeft(6, "0") & Nz(dv_Applicant(0)("RegistNumber3"), " ").PadLeft(1, " ")

                                ''登録番号の印字
                                For i As Integer = 1 To 10
                                    .Cell("**登録番号" & i).Value = Mid(strRegist, i, 1)
                                Next
                            End If
                        End If

                        ''生年月日
                        If Not IsDBNull(dv_Applicant(0)("Birthday")) Then
                            For i As Integer = 1 To 7
                                ' The birthday is converted with AdToJc and its first seven
                                ' characters are written one per cell.
                                .Cell("**代表_生年月日" & i).Value = Mid(AdToJc(Nz(dv_Applicant(0)("Birthday"), Date.MinValue), 4, 0), i, 1)
                            Next
                        End If
                        ' The reading of the representative's name is narrowed to half-width
                        ' before it is split into one character per cell.
                        Dim strStaffKana As String = StrConv(Nz(dv_Applicant(0)("StaffKana"), ""), vbNarrow, 0)
                        ''フリガナ
                        For i As Integer = 1 To strStaffKana.Length()
                            .Cell("**代表_フリガナ" & i).Value = Mid(strStaffKana, i, 1)
                        Next
                        '氏名
                        For i As Integer = 1 To Nz(dv_Applicant(0)("NM"), "").Length()
                            ' The loop bound uses Nz, so a null name runs zero times and Mid is
                            ' never called on the null value.
                            .Cell("**代表_氏名" & i).Value = Mid(dv_Applicant(0)("NM"), i, 1)
                        Next
                    End If

                    '兼業（建築一式を1とした時の順番）
                    If dv_Bussiness.Count > 0 Then
                        ''兼業印字
                        For i As Integer = 0 To dv_Bussiness.Count - 1

                            ' The 1-based row number is built into cell names such as "**兼業1コード1",
                            ' so the template sets how many business rows can be printed.
                            Dim cntKengyo As Integer = i + 1
                            Dim strKengyoCode As String = dv_Bussiness(i)("BusinessCode").ToString.PadLeft(2, "0")
                            For ii As Integer = 1 To 2
                                .Cell("**兼業" & cntKengyo & "コード" & ii).Value = Mid(strKengyoCode, ii, 1)
                            Next

                            Dim strKengyoName As String = Nz(dv_Bussiness(i)("Name"), "")
                            ' A name of 15 characters or fewer goes only into the second line,
                            ' 種類2. A longer name is split as 15 + the rest, so an 18-character
                            ' name prints as 15 in 種類1 and 3 in 種類2.
                            If strKengyoName.Length <= 15 Then
                                .Cell("**兼業" & cntKengyo & "種類2").Value = strKengyoName
                            Else
                                .Cell("**兼業" & cntKengyo & "種類1").Value = strKengyoName.Substring(0, 15)
                                .Cell("**兼業" & cntKengyo & "種類2").Value = strKengyoName.Substring(15)
                            End If
                        Next
                    End If

                    '所属団体印字
                    For i As Integer = 0 To dv_Group.Count - 1

                        Dim cntDantai As Integer = i + 1
                        ' Group rows follow the same pattern as business rows: a two-digit code
                        ' with one digit per cell, and the name split at 12 characters, with short
                        ' names in the second line.
                        Dim strDantaiCode As String = dv_Group(i)("GroupCD").ToString.PadLeft(2, "0")
                        For ii As Integer = 1 To 2
                            .Cell("**所属団体" & cntDantai & "コード" & ii).Value = Mid(strDantaiCode, ii, 1)
                        Next

                        Dim strDantaiName As String = Nz(dv_Group(i)("Name"), "")
                        If strDantaiName.Length <= 12 Then
                            .Cell("**所属団体" & cntDantai & "名称2").Value = strDantaiName
                        Else
                            .Cell("**所属団体" & cntDantai & "名称1").Value = strDantaiName.Substring(0, 12)
                            .Cell("**所属団体" & cntDantai & "名称2").Value = strDantaiName.Substring(12)
                        End If

                        ''加入日の設定があるとき印字
                        If Not IsDBNull(dv_Group(i)("SubscribeDate")) Then
                            ' The join date is split into era name, era year, month and day using
                            ' the Japanese-calendar culture. CInt removes the leading zero of the
                            ' era year, so "05" prints as 5, while month and day keep two digits.
                            Dim dtSubscribe As Date = mclsCP.gvarNullToEmpty(dv_Group(i)("SubscribeDate"))

                            .Cell("**所属団体" & cntDantai & "加入日_年号").Value = dtSubscribe.ToString("gg", japan)
                            .Cell("**所属団体" & cntDantai & "加入日_年").Value = CInt(dtSubscribe.ToString("yy", japan))
                            .Cell("**所属団体" & cntDantai & "加入日_月").Value = dtSubscribe.ToString("MM", japan)
                            .Cell("**所属団体" & cntDantai & "加入日_日").Value = dtSubscribe.ToString("dd", japan)
                        End If
                    Next

                    ''資本金が千円の場合及び空白の場合
                    If Not dv_Corporate(0)("CurUnit") = 0 Then
                        ' A nonzero CurUnit strikes part of G59 with a double line and part of S61
                        ' with a single line. A zero value leaves both cells unmarked.
                        .Cell("G59").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 20.0, 2.5, 24.0, 2.5)
                        .Cell("G59").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 20.0, 3.5, 24.0, 3.5)
                        .Cell("S61").Drawing.AddLine(AdvanceSoftware.VBReport8.ShapeType.Line, 3.0, 1.5, 37.5, 1.5)
                    End If

                    '資本金
                    Dim strShihonkin As String
                    ' A null capital produces an empty string, so no capital cells are written.
                    If IsDBNull(dv_Corporate(0)("Shihonkin")) Then
                        strShihonkin = ""
                    Else
                        strShihonkin = dv_Corporate(0)("Shihonkin").ToString
                        ' The text goes through CLng and back to a string, so the printed digits
                        ' are those of a whole number. For example, "001500" becomes "1500".
                        strShihonkin = CLng(strShihonkin)  ''2015/04/03データ移行不具合検討
                    End If
                    For i As Integer = 1 To strShihonkin.Length
                        ' The digits are written right to left, so cell 1 holds the last digit.
                        ' For example, "1500" fills cells 1 to 4 with "0", "0", "5" and "1".
                        .Cell("**資本金" & i).Value = Mid(strShihonkin, strShihonkin.Length + 1 - i, 1)
                    Next

                End Using

                '
                ' シートエンド
                '
                .Page.End()

                '
                ' レポート・エンド
                '
                .Report.End()

                ''================================================================ 出力 END

                ' レポート・ドキュメント取得
                If .ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NoError Then
                    ' The document is handed back through the ByRef parameter only when the report
                    ' finished with no error. Otherwise the result is False and objDocument is
                    ' left as passed.
                    objDocument = .Document
                    Return True
                Else
                    Return False
                End If
            End With

        Catch ex As Exception
            ' The stack trace is logged under this method's name, and the method returns False.
            mdlMassage.gErrMsg("clsPrintDocment - PrintXlsA01_0", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function

#End Region

End Class
