' Fills an Excel form template for one or more people. For each ID in the table, it loads that
' person's history rows and writes the header fields: category marks, address, phone, kana, name,
' Japanese-era birthday, job titles and old registration numbers. It then writes one period and
' job-description slot per history row, ten slots per page. When a page fills up, or a new ID
' begins, the page is closed and a fresh one is started with its margins reapplied, and on
' overflow the header is written again. Lookups go through one clsApplication instance that is
' disposed at the end, and the finished document is returned through objDocument only when the
' report shows no error.
Imports AdvanceSoftware.VBReport8
Imports System.Data.SqlClient
Partial Public Class clsPrintDocment

    ' XlsReportオブジェクト用のPrivate変数を宣言します。

#Region "A14_許可申請Function群"


#Region "A14_資格申請（許可・免許）/A15_職員・登録外国弁護士"

#Region "認定/届出（５－１６４）"
    ''' <summary>
    ''' A14_11_0（資格申請（許可・免許）_弁理士登録申請）
    ''' </summary>
    ''' <param name="objDocument">VBReportドキュメントオブジェクト</param>
    ''' <param name="lngCompanyCD">会社コード</param>
    ''' <returns>False:失敗、True:成功</returns>
    Public Function PrintXlsA14_11_0(ByRef objDocument As Document _
                              , lngCompanyCD As Long _
                              , strFileName As String _
                              , lngID As DataTable _
                              , blnCurrent As Boolean) As Boolean
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds1 As New DataSet
        Dim ds2 As New DataSet
        Dim ds3 As New DataSet
        Dim ds4 As New DataSet

        Try


            Dim dv1 As DataView
            Dim dv2 As DataView
            Dim dv3 As DataView
            Dim dv4 As DataView

            Dim arr1 As New ArrayList
            Dim arr2 As New ArrayList

            ' Print options are copied from the shared global settings; here dateAddDate decides
            ' whether the pledge date is printed and blnApplyAgent whether the agent name is.
            Dim intPrintCopies As Integer = mdlPublicDefinition.gPrtOption.intPrintCopies '印刷部数
            Dim dateAddDate As Date = mdlPublicDefinition.gPrtOption.dateAddDate '追加記載日付
            Dim strWorkCD As String = mdlPublicDefinition.gPrtOption.strWorkCD '業種コード
            Dim blnApplicant As Boolean = mdlPublicDefinition.gPrtOption.blnApplicant '申請人
            Dim blnApplyAgent As Boolean = mdlPublicDefinition.gPrtOption.blnApplyAgent '申請代理人
            Dim blnNMOnlyPrt As Boolean = mdlPublicDefinition.gPrtOption.blnNMOnlyPrt '氏名印字(戸籍以外)
            Dim blnPrefForm As Boolean = mdlPublicDefinition.gPrtOption.blnPrefForm '東京都様式
            Dim lngPrefCD As Long = mdlPublicDefinition.gPrtOption.lngPrefCD '都道府県コード
            Dim blnFormalityAgent As Boolean = mdlPublicDefinition.gPrtOption.blnFormalityAgent '形式的代理人
            Dim lngUserInfoID As Long = mdlPublicDefinition.gPrtOption.lngUserInfoID

            ' Holds the name looked up for old registration number 1, so overflow pages can
            ' reprint it without querying again; it is cleared for each ID before the lookup.
            Dim strName As String = String.Empty 'データセット保管用

            ' The 1-based slot for the next history row on the current page; slots 1 to 10 are
            ' filled before a new page is forced.
            Dim lngCnt As Integer = 1

            '申請法人が自動印字の場合、 blnProxyFlg = True（代理人かを判定する）
            If mdlPublicDefinition.gPrtOption.blnProxyApply = True Then mdlPublicDefinition.gPrtOption.blnProxyApply = False

            '指定されたファイルを開く。
            XlsReport1.FileName = mdlPublicDefinition.gstrFromFilePath & strFileName & ".xls"

            'ユーザーレイアウト名取得
            If mdlPublicDefinition.gPrtOption.strUserLayoutName <> String.Empty Then
                'ユーザーレイアウト名をフォーム名に設定
                XlsReport1.FileName = mdlPublicDefinition.gConfigOption.strPathFormFileUser & mdlPublicDefinition.gPrtOption.strUserLayoutName
            End If

            ' テンプレートを開始します。
            XlsReport1.Report.Start()
            ' 帳票ファイルを作成します。
            XlsReport1.Report.File()
            ' 帳票オブジェクトを作成します。
            XlsReport1.Page.Start("Sheet1", "1")

            '図形の塗りつぶし、罫線の太さ設定
            With XlsReport1
                ' Transparent fill and a 1.5 line weight are set before any shape is added, so the
                ' category marks drawn later take these settings.
                With .Cell("")
                    .Drawing.FillColor = Color.Transparent
                    .Drawing.LineWeight = 1.5
                End With
            End With

            ' The inner Try/Finally disposes oclsApp even when a lookup or cell write throws,
            ' before the outer Catch reports the error.
            Dim oclsApp As New clsApplication
            Try

                '印刷レイアウト設定
                setMargin(oclsApp.GetTBDocData(strFileName))

                'ユーザーデータ取得
                dv2 = oclsApp.GetUserData(mdlPublicDefinition.gPrtOption.lngUserInfoID)

                ' Each row of lngID supplies an "ID" column; each ID is printed on its own page or
                ' pages, because a new page is started between IDs.
                For i As Integer = 0 To lngID.Rows.Count - 1

                    '履歴データ取得
                    dv1 = oclsApp.GetHistoryData(lngID.Rows(i)("ID"))

                    ' The number of history rows for this ID; the first row, dv1(0), also carries
                    ' the personal header fields that are reused on every page.
                    Dim intRecCount1 As Integer = dv1.Count

                    '申請者チェック
                    If dv1(0)("ApplicantFlag") = True Then
                        ' Each true flag draws the same shape at fixed offsets inside its cell to
                        ' mark that category; a false flag leaves the cell unmarked.
                        XlsReport1.Cell("B6").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                    End If

                    '役員チェック
                    If dv1(0)("ExecutiveFlg") = True Then
                        XlsReport1.Cell("B7").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                    End If

                    '顧問チェック
                    If dv1(0)("AdviserFlag") = True Then
                        XlsReport1.Cell("B8").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                    End If

                    '5-12条 : 省令使用人（令２条）
                    If dv1(0)("DecreeNo2ServantFlag") = True Then
                        XlsReport1.Cell("M6").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                    End If

                    '5-12条 : 一番頭
                    If dv1(0)("FullTimeTradingChiefFlag") = True Then
                        XlsReport1.Cell("M7").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                    End If

                    '市区町村マスタ取得
                    dv3 = oclsApp.GetCityCDData(Nz(dv1(0)("CityCD"), 0))

                    '住所を連結する
                    Dim strAddress As String = Nz(dv3(0)("PrefName1"), "") & Nz(dv3(0)("PrefName2"), "") & Nz(dv3(0)("PrefName3"), "")
                    ' The address is the city master's prefecture and city names followed by
                    ' Address1 and Address2; Nz turns database nulls into empty strings, so a
                    ' missing part only shortens the text.
                    strAddress &= Nz(dv1(0)("Address1"), "") & Nz(dv1(0)("Address2"), "")

                    '住所１
                    If strAddress.Length <= 38 Then
                        ' Up to 38 characters fit the first address line. For example, a
                        ' 45-character address puts characters 1–38 in 住所1 and the remaining 7 in
                        ' 住所2, and 住所2 is not written for shorter addresses.
                        XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, strAddress.Length)
                    Else
                        XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, 38)
                        '住所２
                        XlsReport1.Cell("**住所2").Value = strAddress.Substring(38)
                    End If


                    '電話番号
                    XlsReport1.Cell("**電話番号").Value = Nz(dv1(0)("Tel"), "")

                    'フリガナ
                    XlsReport1.Cell("**フリガナ").Value = Nz(dv1(0)("StaffKana"), "")

                    '氏名
                    XlsReport1.Cell("**氏名").Value = Nz(dv1(0)("NM"), "")


                    '生年月日
                    Dim objJC As New Globalization.CultureInfo("ja-JP", True)
                    ' Setting JapaneseCalendar makes "gg" yield the era name and "yy" the year
                    ' within that era instead of the Gregorian year.
                    objJC.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                    Dim dateBirthday As Date

                    If IsDBNull(dv1(0)("Birthday")) = False Then
                        dateBirthday = mclsCP.gvarNullToEmpty(dv1(0)("Birthday"))
                        XlsReport1.Cell("**生年月日_元号").Value = dateBirthday.ToString("gg", objJC)
                        ' CInt drops the leading zero of the era year, so "05" is written as 5,
                        ' while the month and day stay zero-padded strings.
                        XlsReport1.Cell("**生年月日_年").Value = CInt(dateBirthday.ToString("yy", objJC))
                        XlsReport1.Cell("**生年月日_月").Value = dateBirthday.ToString("MM", objJC)
                        XlsReport1.Cell("**生年月日_日").Value = dateBirthday.ToString("dd", objJC)
                    End If

                    '職名
                    If Nz(dv1(0)("JobTitle2"), "") = "" Then
                        XlsReport1.Cell("**職名").Value = Nz(dv1(0)("JobTitle"), "")
                    Else
                        ' When JobTitle2 is present, both titles share one cell on two lines.
                        XlsReport1.Cell("**職名").Value = Nz(dv1(0)("JobTitle"), "") & vbNewLine & Nz(dv1(0)("JobTitle2"), "")
                    End If

                    ' Cleared for each ID so that the previous person's name is not printed when
                    ' RegistNumber1 is null or greater than 65.
                    strName = String.Empty
                    If IsDBNull(dv1(0)("RegistNumber1")) = False Then
                        '旧登録番号１
                        If dv1(0)("RegistNumber1") <= 65 Then
                            dv4 = oclsApp.GetLicenseHoldersNMData(Nz(dv1(0)("RegistNumber1"), ""))
                            strName = dv4(0)("LicenseHoldersNM")
                            XlsReport1.Cell("**登録番号1").Value = strName
                        End If
                    End If


                    '旧登録番号２
                    XlsReport1.Cell("**登録番号2").Value = Nz(dv1(0)("RegistNumber2"), "")

                    ' Writes one slot per history row into cells named by slot number, for example
                    ' "**自3_年" for the third row on the page.
                    For j As Integer = 0 To intRecCount1 - 1

                        ' Slot 11 means the page is full. The footer (pledge date, pledger, agent)
                        ' is completed, the page is closed, and the header is redrawn on a new
                        ' page before this row goes into slot 1. For example, 23 rows give pages
                        ' of 10, 10 and 3 rows, and lngCnt ends at 4.
                        If lngCnt > 10 Then
                            ' The default Date value means no additional date was set, so the
                            ' pledge date cells are left blank.
                            If dateAddDate <> CDate(Nothing) Then
                                '誓約年月日　元号
                                XlsReport1.Cell("**誓約年月日_元号").Value = mdlPublicDefinition.gPrtOption.dateAddDate.ToString("gg", objJC)
                                '誓約年月日　年
                                XlsReport1.Cell("**誓約年月日_年").Value = CInt(mdlPublicDefinition.gPrtOption.dateAddDate.ToString("yy", objJC))
                                '誓約年月日　月
                                XlsReport1.Cell("**誓約年月日_月").Value = mdlPublicDefinition.gPrtOption.dateAddDate.Month
                                '誓約年月日　日
                                XlsReport1.Cell("**誓約年月日_日").Value = mdlPublicDefinition.gPrtOption.dateAddDate.Day
                            End If

                            '誓約者氏名
                            XlsReport1.Cell("**誓約氏名").Value = Nz(dv1(0)("NM"), "")

                            '代理人氏名
                            If blnApplyAgent = True Then
                                XlsReport1.Cell("**代理人氏名").Value = dv2(0)("DaihyouNM")
                            End If

                            ' The current page must be ended before the next one starts; each new
                            ' page starts from Sheet1 again, so margins and every header cell have
                            ' to be set again.
                            XlsReport1.Page.End()
                            XlsReport1.Page.Start("Sheet1", "1")

                            '印刷レイアウト設定
                            setMargin(oclsApp.GetTBDocData(strFileName))

                            '申請者チェック
                            If dv1(0)("ApplicantFlag") = True Then
                                XlsReport1.Cell("B6").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                            End If

                            '役員チェック
                            If dv1(0)("ExecutiveFlg") = True Then
                                XlsReport1.Cell("B7").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                            End If

                            '顧問チェック
                            If dv1(0)("AdviserFlag") = True Then
                                XlsReport1.Cell("B8").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                            End If

                            '5-12条 : 省令使用人（令２条）
                            If dv1(0)("DecreeNo2ServantFlag") = True Then
                                XlsReport1.Cell("M6").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                            End If

                            '5-12条 : 一番頭
                            If dv1(0)("FullTimeTradingChiefFlag") = True Then
                                XlsReport1.Cell("M7").Drawing.AddShape(35, 0.5, 1.5, 5.5, 6.5)
                            End If

                            '住所1
                            If strAddress.Length <= 38 Then
                                XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, strAddress.Length)
                            Else
                                XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, 38)
                                '住所２
                                XlsReport1.Cell("**住所2").Value = strAddress.Substring(38)
                            End If

                            '電話番号
                            XlsReport1.Cell("**電話番号").Value = Nz(dv1(0)("Tel"), "")
                            'フリガナ
                            XlsReport1.Cell("**フリガナ").Value = Nz(dv1(0)("StaffKana"), "")

                            '氏名
                            XlsReport1.Cell("**氏名").Value = Nz(dv1(0)("NM"), "")


                            '生年月日　元号
                            '生年月日　年
                            '生年月日　月
                            '生年月日　日
                            If IsDBNull(dv1(0)("Birthday")) = False Then
                                dateBirthday = mclsCP.gvarNullToEmpty(dv1(0)("Birthday"))
                                XlsReport1.Cell("**生年月日_元号").Value = dateBirthday.ToString("gg", objJC)
                                XlsReport1.Cell("**生年月日_年").Value = CInt(dateBirthday.ToString("yy", objJC))
                                XlsReport1.Cell("**生年月日_月").Value = dateBirthday.ToString("MM", objJC)
                                XlsReport1.Cell("**生年月日_日").Value = dateBirthday.ToString("dd", objJC)
                            End If

                            '職名
                            If Nz(dv1(0)("JobTitle2"), "") = "" Then
                                XlsReport1.Cell("**職名").Value = Nz(dv1(0)("JobTitle"), "")
                            Else
                                XlsReport1.Cell("**職名").Value = Nz(dv1(0)("JobTitle"), "") & vbNewLine & Nz(dv1(0)("JobTitle2"), "")
                            End If


                            '旧登録番号１
                            XlsReport1.Cell("**登録番号1").Value = strName

                            '旧登録番号２
                            XlsReport1.Cell("**登録番号2").Value = Nz(dv1(0)("RegistNumber2"), "")

                            ' Resetting here puts the current row j into slot 1 of the new page
                            ' instead of slot 11.
                            lngCnt = 1

                        End If

                        '期間（自）年号
                        XlsReport1.Cell("**自" & lngCnt & "_元号").Value = Nz(dv1(j)("PeriodFromNengo"), "")
                        '期間（自）年
                        XlsReport1.Cell("**自" & lngCnt & "_年").Value = Nz(dv1(j)("PeriodFromYear"), "")
                        '期間（自）月
                        XlsReport1.Cell("**自" & lngCnt & "_月").Value = Nz(dv1(j)("PeriodFromMonth"), "")
                        '期間（自）日
                        XlsReport1.Cell("**自" & lngCnt & "_日").Value = Nz(dv1(j)("PeriodFromDay"), "")

                        '期間（至）年号
                        XlsReport1.Cell("**至" & lngCnt & "_元号").Value = Nz(dv1(j)("PeriodToNengo"), "")
                        '期間（至）年
                        XlsReport1.Cell("**至" & lngCnt & "_年").Value = Nz(dv1(j)("PeriodToYear"), "")
                        '期間（至）月
                        XlsReport1.Cell("**至" & lngCnt & "_月").Value = Nz(dv1(j)("PeriodToMonth"), "")
                        '期間（至）日
                        XlsReport1.Cell("**至" & lngCnt & "_日").Value = Nz(dv1(j)("PeriodToDay"), "")

                        '履歴資料 職目内容
                        Dim strJobDescription As String = Nz(dv1(j)("JobDescription"), "")
                        ' Descriptions longer than 29 characters are split: the first 29 go into
                        ' 職務内容1 and the rest into 職務内容2.
                        If strJobDescription.Length <= 29 Then
                            XlsReport1.Cell("**職歴" & lngCnt & "_職務内容1").Value = strJobDescription
                        Else
                            XlsReport1.Cell("**職歴" & lngCnt & "_職務内容1").Value = strJobDescription.Substring(0, 29)
                            XlsReport1.Cell("**職歴" & lngCnt & "_職務内容2").Value = strJobDescription.Substring(29)
                        End If

                        ' Incremented after each row, so after the loop lngCnt is one past the
                        ' last filled slot.
                        lngCnt += 1

                    Next

                    '誓約年月日　元号
                    '誓約年月日　年
                    '誓約年月日　月
                    '誓約年月日　日
                    If dateAddDate <> CDate(Nothing) Then
                        ' After the last history row of an ID, the footer of its final page is
                        ' completed just as it is for a full page.
                        XlsReport1.Cell("**誓約年月日_元号").Value = mdlPublicDefinition.gPrtOption.dateAddDate.ToString("gg", objJC)
                        XlsReport1.Cell("**誓約年月日_年").Value = CInt(mdlPublicDefinition.gPrtOption.dateAddDate.ToString("yy", objJC))
                        XlsReport1.Cell("**誓約年月日_月").Value = mdlPublicDefinition.gPrtOption.dateAddDate.Month
                        XlsReport1.Cell("**誓約年月日_日").Value = mdlPublicDefinition.gPrtOption.dateAddDate.Day
                    End If

                    '誓約者氏名
                    XlsReport1.Cell("**誓約氏名").Value = Nz(dv1(0)("NM"), "")

                    '代理人氏名
                    If blnApplyAgent = True Then
                        ' The agent name comes from the user data loaded once before the loop, so
                        ' it is the same for every ID.
                        XlsReport1.Cell("**代理人氏名").Value = dv2(0)("DaihyouNM")
                    End If

                    ' A new page opens only between IDs, so the last ID's page stays open for the
                    ' "現在" step and the final Page.End below.
                    If i <> lngID.Rows.Count - 1 Then
                        lngCnt = 1
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        '印刷レイアウト設定
                        setMargin(oclsApp.GetTBDocData(strFileName))
                    End If

                Next

                '現在
                If blnCurrent = True Then
                    ' lngCnt - 1 is the last filled slot of the last ID's final page; in the
                    ' 23-row example, "現在" goes into "**至3_日" and overwrites the day written for
                    ' that row.
                    XlsReport1.Cell("**至" & lngCnt - 1 & "_日").Value = "現在"
                End If

            Finally
                ' Disposal happens whether the loop completes or throws.
                oclsApp.Dispose()
            End Try

            ' ページを終了します。
            XlsReport1.Page.End()
            ' レポートを終了します。
            XlsReport1.Report.End()

            ' Success is judged by the report's ErrorNo; objDocument is replaced only when it is
            ' zero, otherwise the caller's document is left unchanged.
            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception is reported with its stack trace, and the method returns False without
            ' assigning objDocument.
            Call gErrMsg("clsPrintDocment - PrintXlsA14_11_0", ex.StackTrace)
            Return False
        Finally

        End Try
    End Function
#End Region

#End Region


#End Region
End Class
