' Fills an Excel report template through VBReport8 with the trading-chief rows of one company and
' hands back the rendered Document. PrintXlsA18 picks the template file, opens a report page,
' reads the company's trading-chief view from clsApplication, and writes the rows into named cells
' with three people per page. It starts a new page when a fourth slot would be needed. Each date
' is split into Japanese era, year, month and day cells. The method shares state through
' XlsReport1, the global print options gPrtOption and the gPrintCancel flag, and returns True only
' when the report finishes without an error number.
Imports AdvanceSoftware.VBReport8
Imports System.IO
Imports System.Data.OleDb

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' 認定→添付書類→様式18(媒介業務の種類(書類)
    ''' </summary>
    ''' <param name="objDocument">(OUT)Documentオブジェクト</param>
    ''' <param name="lngCompanyCD">(IN)CompanyCD</param>
    ''' <param name="strFileName">テンプレートファイル名</param>
    ''' <param name="lngID">(IN)申請ID</param>
    ''' <returns>true:正常 false:エラー</returns>
    ''' <remarks></remarks>
    Public Function PrintXlsA18(ByRef objDocument As Document _
                               , ByVal lngCompanyCD As Long _
                               , ByVal strFileName As String _
                               , ByVal lngID As Long _
                               ) As Boolean

        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsPrint As New DataSet

        Dim ds As New DataSet
        Dim ds1 As New DataSet
        Dim ds2 As New DataSet


        Try
            Dim lngCnt As Integer
            Dim arrBozen As New ArrayList
            Dim arrPage As New ArrayList
            Dim k As DataView
            Dim j As DataView

            '詳細印刷画面からの値
            Dim intPrintCopies As Integer = mdlPublicDefinition.gPrtOption.intPrintCopies   '印刷部数
            Dim dateAddDate As Date = mdlPublicDefinition.gPrtOption.dateAddDate           '付加日付
            Dim strWorkCD As String = mdlPublicDefinition.gPrtOption.strWorkCD            '作業CD
            Dim blnApplicant As Boolean = mdlPublicDefinition.gPrtOption.blnApplicant      '申請者に代り作成（チェックなし）
            Dim blnPrefForm As Boolean = mdlPublicDefinition.gPrtOption.blnPrefForm        '自治体届出用印刷（チェックなし）
            Dim lngPrefCD As Long = mdlPublicDefinition.gPrtOption.lngPrefCD             '都道府県CD
            Dim blnFormalityAgent As Boolean = mdlPublicDefinition.gPrtOption.blnFormalityAgent    '表面－代理人
            Dim lngUserInfoID As Long = mdlPublicDefinition.gPrtOption.lngUserInfoID        'ユーザ情報ID
            '申請者に代わって作成・自治体提出用が設定されている場合、OFF

            If mdlPublicDefinition.gPrtOption.blnProxyApply = True Then
                mdlPublicDefinition.gPrtOption.blnProxyApply = False    'OFF
            End If

            'エクセル帳票パス設定
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' A non-empty user layout name replaces the default template path entirely.
            ' strFileName is still passed to GetTBDocData for the margins.
            If (gPrtOption.strUserLayoutName <> "") Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            '印刷処理
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            Using datx As New clsApplication

                'サブレポートとして表
                Call setMargin(datx.GetTBDocData(strFileName))

                'Dataーテーブル（取引主任者）取得

                k = datx.GetCompanyData(lngCompanyCD)
                '印刷用データーセットを作成（取引主任者）
                j = datx.GetCompanyTradingChiefData(lngCompanyCD)

                ' Cancellation is checked after the data is fetched and before any cell is
                ' written. The method then returns False, leaving objDocument unchanged.
                If gPrintCancel = True Then
                    Return False
                End If

                ' With zero rows the loop body never runs, and the report still ends with one
                ' empty page.
                Dim intCnt = j.Count()
                Dim intRowCnt As Integer = 1
                ' The Japanese calendar on a ja-JP culture makes "gg" produce the era name and
                ' "yy" the year within that era.
                Dim ci As New Globalization.CultureInfo("ja-JP", True)
                ci.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                For lngCnt = 0 To intCnt - 1
                    ' intRowCnt is the slot on the current page, from 1 to 3. For 7 rows, pages
                    ' hold 3, 3 and 1 people. Each new page reapplies the margins and resets the
                    ' slot to 1.
                    If (intRowCnt > 3) Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        'サブレポートとして表
                        Call setMargin(datx.GetTBDocData(strFileName))
                        intRowCnt = 1	'初期化
                    End If

                    'データあり
                    If Not (IsDBNull(j(lngCnt)("ShootingDate"))) Then
                        Dim utlDate As Date = mclsCP.gvarNullToEmpty(j(lngCnt)("ShootingDate"))
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_撮影日_元号").Value = utlDate.ToString("gg", ci)
                        ' CInt drops the leading zero of the two-digit era year, so "05" is
                        ' written as 5.
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_撮影日_年").Value = CInt(utlDate.ToString("yy", ci))
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_撮影日_月").Value = utlDate.ToString("MM", ci)
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_撮影日_日").Value = utlDate.ToString("dd", ci)
                    End If

                    'データあり
                    If Not (IsDBNull(j(lngCnt)("ExpirationDate"))) Then
                        Dim utlDate As Date = mclsCP.gvarNullToEmpty(j(lngCnt)("ExpirationDate"))
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_有効期限_元号").Value = utlDate.ToString("gg", ci)
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_有効期限_年").Value = CInt(utlDate.ToString("yy", ci))
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_有効期限_月").Value = utlDate.ToString("MM", ci)
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_有効期限_日").Value = utlDate.ToString("dd", ci)
                    End If

                    XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_氏名").Value = Nz(j(lngCnt)("NM"), "")

                    'データあり
                    If Not (IsDBNull(j(lngCnt)("Birthday"))) Then
                        Dim utlDate As Date = mclsCP.gvarNullToEmpty(j(lngCnt)("Birthday"))
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_生年月日_元号").Value = utlDate.ToString("gg", ci)
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_生年月日_年").Value = CInt(utlDate.ToString("yy", ci))
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_生年月日_月").Value = utlDate.ToString("MM", ci)
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_生年月日_日").Value = utlDate.ToString("dd", ci)
                    End If

                    Dim strTmp As String = Nz(j(lngCnt)("OfficeNM"), "")
                    If (strTmp.Length() > 15) Then
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_事務所名1").Value = strTmp.Substring(0, 15)
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_事務所名2").Value = strTmp.Substring(15)
                    Else
                        'セル結合している場合は、値をセルの左端に設定！！
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_事務所名2").Value = strTmp
                    End If

                    'データあり
                    If Not (IsDBNull(j(lngCnt)("RegistDate"))) Then
                        Dim utlDate As Date = mclsCP.gvarNullToEmpty(j(lngCnt)("RegistDate"))
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_登録年月日_元号").Value = utlDate.ToString("gg", ci)
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_登録年月日_年").Value = CInt(utlDate.ToString("yy", ci))
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_登録年月日_月").Value = utlDate.ToString("MM", ci)
                        XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_登録年月日_日").Value = utlDate.ToString("dd", ci)
                    End If

                    ' The registration number joins three parts with " - ", zero-padding part 1 to
                    ' 2 digits and part 2 to 6. Parts 1 to 3 of "3", "123" and "X" give "03 -
                    ' 000123 - X". Null parts fall back to blanks already at full width, so no
                    ' zeros are added.
                    XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_登録番号").Value = Nz(j.Item(lngCnt).Item("RegistNumber1"), CStr("  ")).PadLeft(2, "0"c) + " - " + Nz(j.Item(lngCnt).Item("RegistNumber2"), ("      ")).PadLeft(6, "0"c) + " - " + Nz(j(lngCnt)("RegistNumber3"), "")

                    XlsReport1.Cell("**取引士" + CStr(intRowCnt) + "_登録都道府県").Value = Nz(j(lngCnt)("RegistPref"), "")

                    intRowCnt = intRowCnt + 1
                Next lngCnt
            End Using

            ' These calls close the last, possibly partly filled, page and the report. They run
            ' even when there were no rows.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' objDocument is assigned only on success, so callers must check the return value
            ' before using it.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception is logged with its stack trace and turned into a False result. The
            ' report is left unended and objDocument keeps its prior value.
            gErrMsg("clsPrintDocment - PrintXlsA18", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function
End Class
