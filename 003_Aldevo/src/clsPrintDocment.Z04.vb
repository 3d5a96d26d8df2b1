' Fills an Excel form for one company and one business-regain record (lngID) through XlsReport1,
' and hands the finished Document back to the caller. Print options come from the shared
' gPrtOption, and a template path is chosen. The report and page are then started. Several
' DataViews are fetched through clsApplication. The code writes named cells and draws lines and
' ellipses to mark printed choices, then closes the page and report. The report must be started
' before any cell is written, and ended before Document is read. Any exception is passed to
' gErrMsg and the function returns False.
Option Strict Off
Option Explicit On

Imports Microsoft.SqlServer.Management.Smo.Agent
Imports System.Data.SqlClient
Imports AdvanceSoftware.VBReport8

Imports GrapeCity.Framework.MultiRow.v24
Imports GrapeCity.Win.MultiRow.v100
Imports GrapeCity.Framework.MultiRow.v24.Toolkit

Partial Public Class clsPrintDocment

#Region " ˅˅˅˅˅˅˅˅˅˅ Z04 ドキュメント印刷処理 ˅˅˅˅˅˅˅˅˅ "
    ''' <summary>
    ''' Returns True and sets objDocument only when the report ends with ErrorNo.NoError. A cancel,
    ''' a component error or any exception returns False and leaves objDocument as it was.
    ''' </summary>
    Public Function PrintXlsZ04(ByRef objDocument As Document, _
                           ByVal lngCompanyCD As Long, _
                           ByVal strFileName As String, _
                           ByVal lngID As Long) As Boolean

        Dim synConnection As New OleDb.OleDbConnection()             ' コネクション情報格納用要素
        Dim syncDataAdapter As New OleDb.OleDbDataAdapter()
        Dim SqlStatement As String = String.Empty                ' SQL文 
        Dim ds As New DataSet
        Dim CorporateDs As New DataSet
        Dim dsApplicant As New DataSet
        Dim dsPref As New DataSet

        Dim dv As DataView       '免許所持者
        Dim dvLicense As DataView
        Dim dvNotifier As DataView  '届出者　氏名
        Dim dvApplicant As DataView '代表者
        Dim ofDv As DataView        '主たる営業所の所在地
        Dim dvBusinessRegain As DataView  '取戻し額　失効年月日
        Dim dvCentralOffice As DataView   '申請者　所属
        Dim dvOffice1 As DataView         '
        Dim dvOffice2 As DataView         '
        Dim dvOffice3 As DataView         '
        Dim dvCorporateInfo As DataView   '会社情報
        Dim str商号 As String = String.Empty
        Dim str商号ふりがな As String = String.Empty

        Try

            Dim arryTDFK As New ArrayList
            Dim arryTDSK As New ArrayList

            '印刷オプションから各種設定を取得
            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies   '印刷枚数
            Dim dateAddDate As Date = gPrtOption.dateAddDate            '完了予定日
            Dim strWorkCD As String = gPrtOption.strWorkCD              '作成者
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant       '資本金記入欄有無
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm         '都道府県名表記有無
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD                '都道府県CD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent '名
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID        'ユーザー印ID

            '代理人状態の解除
            If gPrtOption.blnProxyApply = True Then
                ' The proxy flag is cleared on the shared option object, so it stays off for any
                ' code that reads gPrtOption after this call, whether or not printing succeeds.
                gPrtOption.blnProxyApply = False
            End If

            '帳票テンプレートパスの設定
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'ユーザー帳票が設定されている場合はファイルパスを上書き
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' The user layout name is appended to the configured folder as given, with no
                ' ".xls" added, unlike the default template path above.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            'レポートスタート　ドキュメントスタート　シートの指定　セルの初期化
            XlsReport1.Report.Start()
            ' Every cell write below lands on the page opened here. Page.End and Report.End near
            ' the end close these in reverse order.
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")
            XlsReport1.Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            Using clsApp As New clsApplication

                ' Margins are looked up by strFileName, so they come from the default form's
                ' settings even when a user layout replaced the template file.
                Call setMargin(clsApp.GetTBDocData(strFileName))

                Dim dtiFormat As New System.Globalization.CultureInfo("ja-JP", True)
                ' With the Japanese calendar, "gg" yields the era name and "yy" the two-digit year
                ' within the era. For example, 2020-05-01 gives the Reiwa era and "02", which CInt
                ' turns into 2.
                dtiFormat.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                ' A Date compared with Nothing is its default value, so an unset completion date
                ' leaves all four submission-date cells blank.
                If dateAddDate <> Nothing Then
                    XlsReport1.Cell("**提出日_元号").Value = gPrtOption.dateAddDate.ToString("gg", dtiFormat) '元号の取得
                    XlsReport1.Cell("**提出日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", dtiFormat))
                    XlsReport1.Cell("**提出日_月").Value = gPrtOption.dateAddDate.Month
                    XlsReport1.Cell("**提出日_日").Value = gPrtOption.dateAddDate.Day
                End If

                ' The row 0 of dvLicense, dvCorporateInfo, dvBusinessRegain, dvCentralOffice and
                ' dvApplicant is read below without a count check. An empty result therefore
                ' raises an exception, which the Catch turns into a False return.
                dvLicense = clsApp.GetLicenseHolderData(lngCompanyCD) '免許所持者　Table      Column免許番号　取得
                dvCorporateInfo = clsApp.GetCompanyData(lngCompanyCD) '会社情報               Column渡島番号  取得
                dvBusinessRegain = clsApp.GetBussinessRegain(lngID) '取戻し額 失効年月日    Column商号又は名称　失効年月日　廃止日　代表者CD  所属　申請者  その他
                dvCentralOffice = clsApp.GetCentralOfficeData(lngCompanyCD)  '主たる営業所    Column所在地　
                dvApplicant = clsApp.GetApplicantData(lngCompanyCD, False) '代表者               Column氏名　


                ' A cancel is checked only here, after the lookups. Returning inside Using still
                ' disposes clsApp, and the submission-date cells may already have been written.
                If gPrintCancel Then
                    Return False
                End If


                ''地方整備局長か知事か判断する
                Dim blnBureauChief = False
                ' The bureau code decides which heading to fill and which cells get double
                ' horizontal lines. A null or 0 code takes the governor branch below. A code of 1
                ' takes the Else branch, using the bureau name and lines in C6 and C8. Any other
                ' code writes the bureau name and draws lines in C7 and C8.
                If Not IsDBNull(dvLicense(0)("RegionalBureauCD")) Then
                    If Not dvLicense(0)("RegionalBureauCD") = 0 Then
                        If Not dvLicense(0)("RegionalBureauCD") = 1 Then
                            If Not dvLicense(0)("RegionalBureauCD") = 10 Then
                                ' Every code other than 0, 1 and 10 gets "長" appended to the
                                ' bureau name. For example, code 3 prints the bureau name followed
                                ' by "長", while code 10 prints the name unchanged.
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicense(0)("RegionalBureauNM")) & "長"
                            ElseIf dvLicense(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicense(0)("RegionalBureauNM"))
                            End If
                            XlsReport1.Cell("C7").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("C7").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                            XlsReport1.Cell("C8").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("C8").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                            blnBureauChief = True
                        Else
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicense(0)("RegionalBureauNM"))
                            XlsReport1.Cell("C6").Drawing.AddLine(ShapeType.Line, 5, 2.5, 30, 2.5)
                            XlsReport1.Cell("C6").Drawing.AddLine(ShapeType.Line, 5, 3.5, 30, 3.5)
                            XlsReport1.Cell("C8").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("C8").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                            blnBureauChief = True
                        End If
                    End If
                End If
                ' This branch is reached only when the code is null or 0. It writes the governor
                ' name and a fixed bureau heading, and draws lines in C6 and C7 instead.
                If blnBureauChief = False Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvLicense(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("C6").Drawing.AddLine(ShapeType.Line, 2, 2.5, 27, 2.5)
                    XlsReport1.Cell("C6").Drawing.AddLine(ShapeType.Line, 2, 3.5, 27, 3.5)
                    XlsReport1.Cell("C7").Drawing.AddLine(ShapeType.Line, 0, 2.5, 27, 2.5)
                    XlsReport1.Cell("C7").Drawing.AddLine(ShapeType.Line, 0, 3.5, 27, 3.5)
                End If

                '商号(会社)情報の取得
                If Not IsDBNull(dvCorporateInfo(0)("CorporatePrivate")) Then
                    ' Only CorporatePrivate = 1 builds the name through TrnEditAldevo, with
                    ' corporate type 0 and position 1 as defaults. The last argument is 1 for the
                    ' name and 2 for the reading. A null CorporatePrivate leaves both the name and
                    ' its reading empty.
                    If Nz(dvCorporateInfo(0)("CorporatePrivate"), "") = 1 Then '法人の場合
                        str商号 = TrnEditAldevo(Nz(dvCorporateInfo(0)("TRN"), Nothing), Nz(dvCorporateInfo(0)("CorporateType"), 0), Nz(dvCorporateInfo(0)("CorporateTypePos"), 1), 1)
                        ' The kana reading is converted to half-width with StrConv Narrow, the
                        ' same as in the individual branch.
                        str商号ふりがな = StrConv(TrnEditAldevo(Nz(dvCorporateInfo(0)("TRNKana"), Nothing), Nz(dvCorporateInfo(0)("CorporateType"), 0), Nz(dvCorporateInfo(0)("CorporateTypePos"), 1), 2), VbStrConv.Narrow, 0)
                    Else                                                '個人事業の場合
                        str商号 = Nz(dvCorporateInfo(0)("TRN"), "")
                        str商号ふりがな = StrConv(Nz(dvCorporateInfo(0)("TRNKana"), ""), VbStrConv.Narrow, 0)
                    End If
                End If

                '代表者情報の取得
                If blnApplicant = True Then
                    ' These two lookups use the global gCompanyInfo.lngCompanyCD rather than the
                    ' lngCompanyCD argument. The notifier address and name therefore follow that
                    ' global company.
                    ofDv = clsApp.GetCentralOfficeData(gCompanyInfo.lngCompanyCD) '主たる営業所の所在地       Column所在地　
                    dvNotifier = clsApp.GetApplicantData(gCompanyInfo.lngCompanyCD, True) '代表者                   Column氏名　

                    If ofDv.Count > 0 Then       '届出者　住所
                        Dim 住所 As String = Nz(ofDv(0)("ApplicantAddress"), "")
                        If 住所.Length <= 30 Then
                            XlsReport1.Cell("**届出者_住所1").Value = 住所.Substring(0, 住所.Length)
                        ElseIf 住所.Length > 30 Then
                            XlsReport1.Cell("**届出者_住所1").Value = 住所.Substring(0, 30)
                            XlsReport1.Cell("**届出者_住所2").Value = 住所.Substring(30, 住所.Length - 30)
                        End If
                    End If


                    If dvNotifier.Count > 0 Then             '届出者　氏名
                        XlsReport1.Cell("**届出者_氏名").Value = Nz(dvNotifier(0)("NM"), "")
                    End If

                End If


                '届出理由情報の取得
                Dim strRelationship As String = Nz(dvBusinessRegain(0)("Relationship"), 0)     '届出理由
                ' A null reason defaults to 0 and draws nothing, as does any value outside 1–5.
                ' Each other value draws one small ellipse in the cell of the matching printed
                ' option. Option Strict Off lets the String be compared with numeric cases.
                Select Case strRelationship
                    Case 0
                        'nullの処理
                    Case 1
                        XlsReport1.Cell("L19").Drawing.AddShape(ShapeType.Ellipse, 2, 2, 7, 7) '代表者の住所の変更
                    Case 2
                        XlsReport1.Cell("O19").Drawing.AddShape(ShapeType.Ellipse, 2, 2, 7, 7) '開廃業等
                    Case 3
                        XlsReport1.Cell("R19").Drawing.AddShape(ShapeType.Ellipse, 6, 2, 11, 7) '商号又は名称の変更
                    Case 4
                        XlsReport1.Cell("V19").Drawing.AddShape(ShapeType.Ellipse, 4.1, 2, 9.1, 7) '所在地の変更
                    Case 5
                        XlsReport1.Cell("L20").Drawing.AddShape(ShapeType.Ellipse, 2, 2, 7, 7) 'その他
                        ' Only reason 5 writes free text, taken from Relationother.
                        XlsReport1.Cell("**その他").Value = Nz(dvBusinessRegain(0)("Relationother"), "")
                End Select

                ' The name lookup is keyed by LicenseNumber1, with 0 used when it is null. Its row
                ' 0 is read below without a count check.
                dv = clsApp.GetLicenseHoldersNMData(Nz(dvCorporateInfo(0)("LicenseNumber1"), 0))           '0=知事免許  1以外  国土交通大臣は1以外の知事(地方整備局長)
                '免許証番号の処理
                Dim str許可 As String = String.Empty
                ' LicenseNumber1 from 2 to 49 gives LicenseHoldersNM plus "知事", above 50 gives
                ' PrefNM plus "知事", and 0 gives LicenseHoldersNM alone. Values of 1, 50 or below 0
                ' leave the prefix empty. For example, 13 yields the holder name followed by "知事".
                If 1 < dvCorporateInfo(0)("LicenseNumber1") And dvCorporateInfo(0)("LicenseNumber1") < 50 Then
                    str許可 = dv(0)("LicenseHoldersNM")
                    str許可 += "知事"
                ElseIf dvCorporateInfo(0)("LicenseNumber1") > 50 Then
                    str許可 = dv(0)("PrefNM") & "知事"
                ElseIf dvCorporateInfo(0)("LicenseNumber1") = 0 Then
                    str許可 = dv(0)("LicenseHoldersNM")
                End If

                '両方共未入力の場合、国土交通大臣は含めない。
                If dvCorporateInfo(0)("LicenseNumber1") = 0 And dvCorporateInfo(0)("LicenseNumber2") = 0 And dvCorporateInfo(0)("LicenseNumber3") = 0 Then
                Else
                    ' When all three license parts are 0, the cell stays empty. Otherwise, for
                    ' example, LicenseNumber2 = 5 and LicenseNumber3 = 1234 print "(05)第001234号"
                    ' after the prefix. A null part uses a space default already at full width, so
                    ' PadLeft adds no zeros.
                    XlsReport1.Cell("**免許証番号").Value = str許可 & "(" & Nz(dvCorporateInfo(0)("LicenseNumber2"), "  ").PadLeft(2, "0") & ")" & _
                                               "第" & Nz(dvCorporateInfo(0)("LicenseNumber3"), "      ").PadLeft(6, "0") & "号"
                End If

                ' Only the trade name is written; the reading built above does not reach any cell
                ' in this method.
                XlsReport1.Cell("**商号又は名称").Value = str商号

                XlsReport1.Cell("**代表者氏名").Value = mclsCP.gvarNullToEmpty(Nz(dvApplicant(0)("NM"), ""))

                ' The three prefecture-name parts and two address lines are joined with no
                ' separators. Each null part becomes empty.
                XlsReport1.Cell("**所在地").Value = Nz(dvCentralOffice(0)("PrefName1"), "") & Nz(dvCentralOffice(0)("PrefName2"), "") & Nz(dvCentralOffice(0)("PrefName3"), "") & _
                                            mclsCP.gvarNullToEmpty(Nz(dvCentralOffice(0)("Address1"), "")) & mclsCP.gvarNullToEmpty(Nz(dvCentralOffice(0)("Address2"), ""))

                XlsReport1.Cell("**取戻し額").Value = mclsCP.gvarNullToEmpty(dvBusinessRegain(0)("BackMoney"))

                '失効年月日の設定
                If Not IsDBNull(dvBusinessRegain(0)("BackDate")) Then
                    ' Date.MinValue is treated like null, so either leaves the expiry cells blank.
                    ' CInt drops leading zeros, so March 5 prints as 3 and 5.
                    If Not dvBusinessRegain(0)("BackDate") = Date.MinValue Then
                        Dim dateBackDate As Date = dvBusinessRegain(0)("BackDate")
                        Dim strBackDate As String = String.Empty
                        XlsReport1.Cell("**失効年月日_元号").Value = dateBackDate.ToString("gg", dtiFormat) '元号の取得
                        XlsReport1.Cell("**失効年月日_年").Value = CInt(dateBackDate.ToString("yy", dtiFormat))
                        XlsReport1.Cell("**失効年月日_月").Value = CInt(dateBackDate.ToString("MM", dtiFormat))
                        XlsReport1.Cell("**失効年月日_日").Value = CInt(dateBackDate.ToString("dd", dtiFormat))
                    End If
                End If


                ' Each of the three office slots is filled only when its code is non-null and
                ' non-zero. AndAlso keeps the numeric comparison from running on DBNull. Each
                ' office is looked up separately and read at row 0.
                If Not IsDBNull(dvBusinessRegain(0)("OfficeCD1")) AndAlso dvBusinessRegain(0)("OfficeCD1") <> 0 Then
                    dvOffice1 = clsApp.GetOfficeData(dvBusinessRegain(0)("OfficeCD1"))
                    XlsReport1.Cell("**事務所の名称1").Value = mclsCP.gvarNullToEmpty(dvOffice1(0)("OfficeNM"))
                    XlsReport1.Cell("**事務所所在地1").Value = Nz(dvOffice1(0)("PrefName1"), "") & Nz(dvOffice1(0)("PrefName2"), "") & Nz(dvOffice1(0)("PrefName3"), "") & _
                                                mclsCP.gvarNullToEmpty(dvOffice1(0)("Address1")) & mclsCP.gvarNullToEmpty(dvOffice1(0)("Address2"))
                End If

                If Not IsDBNull(dvBusinessRegain(0)("OfficeCD2")) AndAlso dvBusinessRegain(0)("OfficeCD2") <> 0 Then
                    dvOffice2 = clsApp.GetOfficeData(dvBusinessRegain(0)("OfficeCD2"))
                    XlsReport1.Cell("**事務所の名称2").Value = mclsCP.gvarNullToEmpty(dvOffice2(0)("OfficeNM"))
                    XlsReport1.Cell("**事務所所在地2").Value = Nz(dvOffice2(0)("PrefName1"), "") & Nz(dvOffice2(0)("PrefName2"), "") & Nz(dvOffice2(0)("PrefName3"), "") & _
                                                mclsCP.gvarNullToEmpty(dvOffice2(0)("Address1")) & mclsCP.gvarNullToEmpty(dvOffice2(0)("Address2"))

                End If
                If Not IsDBNull(dvBusinessRegain(0)("OfficeCD3")) AndAlso dvBusinessRegain(0)("OfficeCD3") <> 0 Then
                    dvOffice3 = clsApp.GetOfficeData(dvBusinessRegain(0)("OfficeCD3"))
                    XlsReport1.Cell("**事務所の名称3").Value = mclsCP.gvarNullToEmpty(dvOffice3(0)("OfficeNM"))
                    XlsReport1.Cell("**事務所所在地3").Value = Nz(dvOffice3(0)("PrefName1"), "") & Nz(dvOffice3(0)("PrefName2"), "") & Nz(dvOffice3(0)("PrefName3"), "") & _
                                                mclsCP.gvarNullToEmpty(dvOffice3(0)("Address1")) & mclsCP.gvarNullToEmpty(dvOffice3(0)("Address2"))
                End If


                If Not IsDBNull(dvBusinessRegain(0)("AbolitionDate")) Then
                    If Not dvBusinessRegain(0)("AbolitionDate") = Date.MinValue Then
                        Dim dateAbolitionDate As Date = dvBusinessRegain(0)("AbolitionDate")
                        Dim strAbolitionDate As String = String.Empty
                        ' The abolition date goes into one cell as text. For example, 2020-05-01
                        ' becomes the Reiwa era name followed by "2年5月1日".
                        XlsReport1.Cell("**廃止日").Value = dateAbolitionDate.ToString("gg", dtiFormat) & CInt(dateAbolitionDate.ToString("yy", dtiFormat)) & _
                                                          "年" & CInt(dateAbolitionDate.ToString("MM", dtiFormat)) & _
                                                          "月" & CInt(dateAbolitionDate.ToString("dd", dtiFormat)) & "日"

                    End If
                End If

                '申請者　所属の設定
                XlsReport1.Cell("**申請者_所属").Value = mclsCP.gvarNullToEmpty(dvBusinessRegain(0)("Belongs"))
                ' Applicant affiliation, name and phone come from the same regain record as the
                ' reason and dates.
                XlsReport1.Cell("**申請者_氏名").Value = mclsCP.gvarNullToEmpty(dvBusinessRegain(0)("Name"))
                XlsReport1.Cell("**TEL").Value = mclsCP.gvarNullToEmpty(dvBusinessRegain(0)("TEL"))


            End Using


            ' The page must be ended before the report, and both before Document is read. A report
            ' that was not ended is not handed back.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' A failure inside the report component is reported through ErrorNo rather than by an
            ' exception, so it is checked here before the document is passed out.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The stack trace is logged with errResumeNext, and the method returns False without
            ' assigning objDocument.
            gErrMsg("clsPrintDocment - PrintXlsZ04", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function
#End Region
End Class
