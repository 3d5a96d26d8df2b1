' Fills a VBReport8 Excel layout for form No.1 and hands the finished Document back through
' objDocument. PrintXlsA10_0 opens either the layout named by strFileName or the shared user
' layout. It reads company, applicant, license-holder and user rows through clsApplication and
' writes them into named "**" cells. It then fills one numbered block per row of dtOfficeTitle.
' Each page holds five office blocks; when a sixth arrives the page is closed and a new one
' started with all header cells rewritten. Options, the cancel check and paths come from shared
' globals such as gPrtOption, gPrintCancel and gConfigOption.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

#Region "インスタンスの取得"

#End Region

#Region " A9用紙 申請書B1 フォームファイル : 様式第一号（第一条関係）"

    ''' <summary>
    ''' 様式第一号書式(大臣印の場合)
    ''' </summary>
    Public Function PrintXlsA10_0(ByRef objDocument As AdvanceSoftware.VBReport8.Document,
                               ByVal lngCompanyCD As Long,
                               ByVal strFileName As String,
                                ByVal lngID As Long,
                                ByVal dtOfficeTitle As DataTable) As Boolean

        Dim OleDbConnection1 As New OleDb.OleDbConnection
        Dim OleDbDataAdapter1 As New OleDb.OleDbDataAdapter
        Dim sSQL As String = String.Empty
        Dim OleDsSearch As New DataSet
        Dim OleDsSearchMaster As New DataSet
        Dim OleDsSearchSponsor As New DataSet
        Dim OleDsSearchResponsibles As New DataSet

        ' The result is True only when the report engine finishes with ErrorNo.NoError. A cancel,
        ' an engine error or any exception returns False and leaves objDocument as it was passed
        ' in.
        Try

            Dim dtvCompany As DataView
            Dim dtvOffice As DataView
            Dim dtvApplicant As DataView
            Dim dtvLicenseHolderData As DataView
            Dim dtvCityCDData As DataView
            Dim dtvOfficeBelong As DataView
            Dim dtvOfficeTradingBelong As DataView
            Dim dtvUserData As DataView
            Dim dtvLargeCityCDData As DataView
            Dim arylstw As ArrayList = New ArrayList
            Dim arylstrid As ArrayList = New ArrayList
            ' Local snapshot of the shared print options taken once at entry; below, dtmPrint
            ' drives the creation-date cell and blnApplyAgent decides whether the agent name is
            ' printed.
            Dim sprnum As Integer = gPrtOption.intPrintCopies
            Dim dtmPrint As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnApplyAgent As Boolean = gPrtOption.blnApplyAgent
            Dim blnNMOnlyPrt As Boolean = gPrtOption.blnNMOnlyPrt
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            Dim strUseLayoutFileName As String = String.Empty

            '20200520 代理人 Upd Start
            If gPrtOption.blnProxyApply Then
                ' The shared proxy flag is cleared to False whenever it is found set, so it does
                ' not stay on in gPrtOption after this form is printed; nothing later in this
                ' method reads it.
                gPrtOption.blnProxyApply = False
            End If
            '20200520 代理人 U End

            With XlsReport1
                '20200322 修正 ーーーーーー
                .FileName = gstrFromFilePath & strFileName & ".xls"

                '使用するレイアウトファイル愛更判定
                If gPrtOption.strUserLayoutName <> String.Empty Then
                    ' A non-empty user layout name replaces the default path built from
                    ' strFileName, so the template is opened from the user form folder instead;
                    ' strFileName is still what GetTBDocData uses below to look up the margins.
                    .FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
                End If
                '20200322 修正  -----

                .Report.Start()            ' レポートの開始

                .Report.File()             ' プリントドキュメントのファイル分割の設定
                ' The first page is opened from template sheet Sheet1; each later Page.Start with
                ' the same arguments opens another page from the same template for the next group
                ' of offices.
                .Page.Start("Sheet1", "1") ' 印刷時のシート名は，デフォルト・ページを使用

                ' 背景図形の設定
                .Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
                .Cell("").Drawing.LineWeight = 1.5
                '   ※セルの背景色は，Cell.ColorプロパティではなくCell.Drawing.プロパティで設定する

                Using dba As New clsApplication

                    '余白処理
                    Call setMargin(dba.GetTBDocData(strFileName))

                    ' Every view below is read at row 0, so the company, applicant, license holder
                    ' and (when the agent option is on) user must each return at least one row; an
                    ' empty view throws, which the Catch turns into False. CInt also throws
                    ' OverflowException for codes beyond the Integer range.
                    dtvCompany = dba.GetCompanyData(lngCompanyCD)    '会社情報を取得
                    dtvOffice = dba.GetOfficeInfoData(CInt(lngCompanyCD)) '法人の事務所情報を取得

                    dtvApplicant = dba.GetApplicantData(CInt(lngCompanyCD), True)  '法人及び申請者（誓約行為実施者）を取得

                    '印刷キャンセル時処理
                    If gPrintCancel Then Return False

                    '20200520 代理人 Upd Start
                    Dim sprNum2 = dtvOffice.Count
                    ' numCount is the 1-based office slot on the current page; slots 1 to 5
                    ' correspond to the cell names **事務所1_… through **事務所5_….
                    Dim numCount As Integer = 1

                    '<<作成年月日を設定
                    If dtmPrint <> Nothing Then
                        ' Date is a value type, so comparing with Nothing tests for Date.MinValue;
                        ' an unset date prints the blank year/month/day placeholder instead of a
                        ' converted date.
                        .Cell("**作成年月日").Value = AdToJc(Nz(dtmPrint, Date.MinValue), 2, 0)
                    Else
                        .Cell("**作成年月日").Value = "        年　　  月　　  日"
                    End If

                    ' Only row 0 of the license-holder view is used, both for the bureau code and
                    ' name and for the governor name.
                    dtvLicenseHolderData = dba.GetLicenseHolderData(lngCompanyCD) '知事取得

                    '地整の場合
                    Dim reg As Boolean = False
                    ' A non-null, non-zero RegionalBureauCD takes the regional-bureau path and
                    ' sets reg; code 10 prints the bureau name as stored, code 1 also prints it as
                    ' stored, and any other code appends 長. Null or zero leaves reg False so the
                    ' governor block below runs.
                    If Not IsDBNull(dtvLicenseHolderData(0).Item("RegionalBureauCD")) Then
                        If Not dtvLicenseHolderData(0).Item("RegionalBureauCD") = 0 Then
                            If Not dtvLicenseHolderData(0).Item("RegionalBureauCD") = 1 Then
                                If Not dtvLicenseHolderData(0).Item("RegionalBureauCD") = 10 Then
                                    .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dtvLicenseHolderData(0).Item("RegionalBureauNM")) & "長"
                                ElseIf dtvLicenseHolderData(0).Item("RegionalBureauCD") = 10 Then
                                    .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dtvLicenseHolderData(0).Item("RegionalBureauNM"))
                                End If
                                .Cell("C12").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                .Cell("C12").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5) ''' 3.5mm下から描画
                                .Cell("C13").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                .Cell("C13").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5) ''' 3.5mm下から描画
                                reg = True
                            Else
                                ' Code 1 differs from the other bureau codes in which cells get
                                ' lines: C11 (from x 5) and C13 instead of C12 and C13.
                                .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dtvLicenseHolderData(0).Item("RegionalBureauNM"))
                                .Cell("C11").Drawing.AddLine(ShapeType.Line, 5, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                .Cell("C11").Drawing.AddLine(ShapeType.Line, 5, 3.5, 30, 3.5) ''' 3.5mm下から描画
                                .Cell("C13").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                .Cell("C13").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5) ''' 3.5mm下から描画
                                reg = True
                            End If
                        End If
                    End If

                    ' Governor case: the license-holder name goes to **知事, the bureau cell gets
                    ' the generic title, and C11 (x 2 to 27) and C12 get the double lines.
                    If Not reg Then
                        .Cell("**知事").Value = mclsCP.gvarNullToEmpty(dtvLicenseHolderData(0).Item("LicenseHoldersNM")) '名称設定
                        .Cell("**地方整備局長").Value = "地方整備局長"
                        .Cell("C11").Drawing.AddLine(ShapeType.Line, 2, 2.5, 27, 2.5) ''' 2.5mm下から描画
                        .Cell("C11").Drawing.AddLine(ShapeType.Line, 2, 3.5, 27, 3.5) ''' 3.5mm下から描画

                        .Cell("C12").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5) ''' 2.5mm下から描画
                        .Cell("C12").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5) ''' 3.5mm下から描画
                    End If

                    ' Only CorporatePrivate = 1 passes the name through TrnEditAldevo with its
                    ' corporate type and position. Any other value prints TRN as stored.
                    If Nz(dtvCompany(0).Item("CorporatePrivate"), 0) = 1 Then
                        .Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dtvCompany(0).Item("TRN"), Nothing),
                                                                   Nz(dtvCompany(0).Item("CorporateType"), 0),
                                                                   Nz(dtvCompany(0).Item("CorporateTypePos"), 1),
                                                                   1)
                    Else
                        .Cell("**商号又は名称").Value = Nz(dtvCompany(0).Item("TRN"), "")            ''2次元対応
                    End If

                    '20200520 代理人 Add Start
                    .Cell("**役職").Value = Nz(dtvApplicant(0).Item("ExecutiveNM"), "")
                    .Cell("**氏名").Value = Nz(dtvApplicant(0).Item("NM"), "")
                    ' The user row is fetched by the shared user ID even when the agent option is
                    ' off; its DaihyouNM is printed only when blnApplyAgent is True.
                    dtvUserData = dba.GetUserData(gPrtOption.lngUserInfoID)

                    '申請者表示フラグがONの場合
                    If blnApplyAgent Then
                        .Cell("**代理人氏名").Value = dtvUserData(0).Item("DaihyouNM")
                    End If

                    '事務所ループ開始
                    Dim cntofc As Integer
                    ' One slot per row of dtOfficeTitle, in row order. Each row's ID reloads
                    ' dtvOffice with that office's detail, replacing the view filled earlier by
                    ' GetOfficeInfoData. With no rows, the first page ends holding only the header
                    ' cells.
                    For cntofc = 0 To dtOfficeTitle.Rows.Count - 1
                        dtvOffice = dba.GetOfficeData(CInt(dtOfficeTitle.Rows(cntofc).Item("ID")))

                        ' A sixth office starts a new page. For example, seven offices fill slots
                        ' 1–5 on page one and slots 1–2 on page two. The fresh page needs its
                        ' margins and every header cell written again, so this block repeats the
                        ' header logic above; a change to the header must be made in both places
                        ' to keep pages consistent.
                        If numCount > 5 Then
                            .Page.End()
                            .Page.Start("Sheet1", "1")
                            Call setMargin(dba.GetTBDocData(strFileName))

                            '<<作成年月日を設定
                            If dtmPrint <> Nothing Then
                                .Cell("**作成年月日").Value = AdToJc(Nz(dtmPrint, Date.MinValue), 2, 0)
                            Else
                                .Cell("**作成年月日").Value = "        年　　  月　　  日"
                            End If

                            '地整の場合
                            reg = False
                            ' reg is reset before the repeated authority check so the governor
                            ' block runs again on the new page when no bureau applies.
                            If Not IsDBNull(dtvLicenseHolderData(0).Item("RegionalBureauCD")) Then
                                If Not dtvLicenseHolderData(0).Item("RegionalBureauCD") = 0 Then
                                    If Not dtvLicenseHolderData(0).Item("RegionalBureauCD") = 1 Then
                                        If Not dtvLicenseHolderData(0).Item("RegionalBureauCD") = 10 Then
                                            .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dtvLicenseHolderData(0).Item("RegionalBureauNM")) & "長"
                                        ElseIf dtvLicenseHolderData(0).Item("RegionalBureauCD") = 10 Then
                                            .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dtvLicenseHolderData(0).Item("RegionalBureauNM"))
                                        End If
                                        .Cell("C12").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                        .Cell("C12").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5) ''' 3.5mm下から描画
                                        .Cell("C13").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                        .Cell("C13").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5) ''' 3.5mm下から描画
                                        reg = True
                                    Else
                                        .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dtvLicenseHolderData(0).Item("RegionalBureauNM"))
                                        .Cell("C11").Drawing.AddLine(ShapeType.Line, 5, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                        .Cell("C11").Drawing.AddLine(ShapeType.Line, 5, 3.5, 30, 3.5) ''' 3.5mm下から描画
                                        .Cell("C13").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                        .Cell("C13").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5) ''' 3.5mm下から描画
                                        reg = True
                                    End If
                                End If
                            End If

                            If Not reg Then
                                .Cell("**知事").Value = mclsCP.gvarNullToEmpty(dtvLicenseHolderData(0).Item("LicenseHoldersNM")) '名称設定
                                .Cell("**地方整備局長").Value = "地方整備局長"
                                .Cell("C11").Drawing.AddLine(ShapeType.Line, 2, 2.5, 27, 2.5) ''' 2.5mm下から描画
                                .Cell("C11").Drawing.AddLine(ShapeType.Line, 2, 3.5, 27, 3.5) ''' 3.5mm下から描画

                                .Cell("C12").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5) ''' 2.5mm下から描画
                                .Cell("C12").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5) ''' 3.5mm下から描画
                            End If

                            If Nz(dtvCompany(0).Item("CorporatePrivate"), 0) = 1 Then
                                .Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dtvCompany(0).Item("TRN"), Nothing),
                                                                       Nz(dtvCompany(0).Item("CorporateType"), 0),
                                                                       Nz(dtvCompany(0).Item("CorporateTypePos"), 1),
                                                                       1)
                            Else
                                .Cell("**商号又は名称").Value = Nz(dtvCompany(0).Item("TRN"), "")            ''2次元対応
                            End If
                            .Cell("**役職").Value = Nz(dtvApplicant(0).Item("ExecutiveNM"), "")
                            .Cell("**氏名").Value = Nz(dtvApplicant(0).Item("NM"), "")

                            ''20200520 代理人 Upd Start
                            If blnApplyAgent Then
                                .Cell("**代理人氏名").Value = dtvUserData(0).Item("DaihyouNM")
                            End If
                            '20200520 代理人 Upd End

                            numCount = 1
                        End If
                        ' The office name is split at 9 characters: a 12-character name puts
                        ' characters 1–9 in _名称1 and 10–12 in _名称2, while nine or fewer characters
                        ' use only _名称1.
                        Dim wstr = Nz(dtvOffice(0).Item("OfficeNM"), "")   ''2次元対応
                        If wstr.Length <= 9 Then
                            .Cell("**事務所" & numCount & "_名称1").Value = wstr.Substring(0, wstr.Length)
                        Else
                            .Cell("**事務所" & numCount & "_名称1").Value = wstr.Substring(0, 9)
                            .Cell("**事務所" & numCount & "_名称2").Value = wstr.Substring(9, wstr.Length - 9)
                        End If

                        ' The postal mark is always prefixed, so a null ZipCD still prints 〒
                        ' alone.
                        .Cell("**事務所" & numCount & "_郵便番号").Value = "〒" & Nz(dtvOffice(0).Item("ZipCD"), "")    ''2次元対応

                        ' The city lookup uses CityCD, or 0 when it is null; its three
                        ' prefecture/city name parts are joined with Address1 and Address2 into
                        ' one string before splitting.
                        dtvLargeCityCDData = dba.GetCityCDData(Nz(dtvOffice(0).Item("CityCD"), 0))
                        Dim wstr2 = Nz(dtvLargeCityCDData(0).Item("PrefName1"), "") &
                                     Nz(dtvLargeCityCDData(0).Item("PrefName2"), "") &
                                     Nz(dtvLargeCityCDData(0).Item("PrefName3"), "")
                        wstr2 = wstr2 + Nz(dtvOffice(0).Item("Address1"), "") &
                                        Nz(dtvOffice(0).Item("Address2"), "")
                        ' The address is cut into 15-character lines across up to three cells. For
                        ' example, 20 characters give 15 and 5, and 40 give 15, 15 and 10.
                        ' Everything past character 30 goes into _所在地3 whatever its length.
                        If wstr2.Length <= 15 Then
                            .Cell("**事務所" & numCount & "_所在地1").Value = wstr2.Substring(0, wstr2.Length)
                        ElseIf wstr2.Length > 15 And wstr2.Length <= 30 Then
                            .Cell("**事務所" & numCount & "_所在地1").Value = wstr2.Substring(0, 15)
                            .Cell("**事務所" & numCount & "_所在地2").Value = wstr2.Substring(15, wstr2.Length - 15)
                        ElseIf wstr2.Length > 30 Then
                            .Cell("**事務所" & numCount & "_所在地1").Value = wstr2.Substring(0, 15)
                            .Cell("**事務所" & numCount & "_所在地2").Value = wstr2.Substring(15, 15)
                            .Cell("**事務所" & numCount & "_所在地3").Value = wstr2.Substring(30, wstr2.Length - 30)
                        End If
                        ' Both staff counts come from the first column of row 0 of a per-office
                        ' query keyed by OfficeCD, and print blank when null.
                        dtvOfficeTradingBelong = dba.GetOfficeTradingBelongNumData(dtvOffice(0).Item("OfficeCD"))
                        .Cell("**事務所" & numCount & "_主任者の数").Value = Nz(dtvOfficeTradingBelong(0).Item(0), "")
                        dtvOfficeBelong = dba.GetOfficeBelongNumData(dtvOffice(0).Item("OfficeCD"))
                        .Cell("**事務所" & numCount & "_従事する者の数").Value = Nz(dtvOfficeBelong(0).Item(0), "")

                        ' The slot advances after the office is filled, so numCount is 6 when a
                        ' sixth office arrives, which triggers the page break above.
                        numCount = numCount + 1
                    Next

                    '20200520 代理人 Upd End

                End Using

                ' Closes whichever page is current, so the last page is ended here whether it
                ' holds one office or five.
                .Page.End()                'ページの終了
                .Report.End()              'レポートの終了

                If .ErrorNo = ErrorNo.NoError Then  ' Document オブジェクトを取得
                    ' The Document is taken only after Report.End and only when the engine reports
                    ' no error.
                    objDocument = .Document
                    Return True
                Else
                    Return False
                End If

            End With

        Catch ex As Exception
            ' Any exception, including a missing row or a failed lookup, is logged with its stack
            ' trace, and the print is reported as failed.
            gErrMsg("clsPrintDocment - PrintXlsA10_0", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try
    End Function

#End Region

End Class
