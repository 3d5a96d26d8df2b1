' Fills an Excel form template through the XlsReport1 report object and hands the finished
' Document back to the caller. Each function picks the template file and starts one page on
' Sheet1. It then reads company, applicant and license-holder rows from a clsApplication instance,
' writes them into named cells, draws lines on column D around the authority block, and ends the
' page and then the report. Both functions read settings from the shared gPrtOption and the
' gPrintCancel flag, and both return False instead of throwing. PrintXlsA09_0 also writes an
' agent's name, and it places its lines two rows lower, on D31 to D33 instead of D29 to D31.
Imports AdvanceSoftware.VBReport8
Imports iTextSharp.text.pdf
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.SqlServer.Management.Smo
Imports Aldevo.My.Resources

Partial Public Class clsPrintDocment

#Region " A09　経審変更届出書（Aldevo） "
    ''' <summary>
    ''' A09　経審変更届出書（Aldevo）
    ''' </summary>
    ''' <param name="objDocument">プレビュー用Document</param>
    ''' <param name="lngCompanyCD">企業CD</param>
    ''' <param name="strFileName">Excelファイル名</param>
    ''' <param name="lngID">印刷するインデックス</param>
    ''' <returns>True:成功、False:失敗</returns>
    ''' <remarks></remarks>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Globalization", "CA1303:ローカライズされたパラメータを文字列として渡さない")>
    Public Function PrintXlsA09(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        Const ROW_MAX As Integer = 48
        Const COLUMN_MAX As Integer = 12

        Dim xlsconApply As New System.Data.OleDb.OleDbConnection()
        Dim xlsdtaApply As New System.Data.OleDb.OleDbDataAdapter()

        Dim strXlsFilePath As String = String.Empty

        Dim dstNotTax As New DataSet()
        Dim dstComp As New DataSet()
        Dim dstApp As New DataSet()
        Dim dstLic As New DataSet()

        Dim i As Integer
        Dim j As Integer

        Dim datItem As DataView

        Dim datNotTax As DataView

        Dim datComp As DataView

        Dim datApp As DataView

        Dim datLic As DataView

        Dim lngRowSt As Long
        Dim lngColSt As Long
        Dim lngRowEd As Long
        Dim lngColEd As Long

        Dim arycolTBData As New ArrayList()
        Dim arycolTBDataRowCnt As New ArrayList()

        ' Everything below runs inside one Try, so any exception is logged in the Catch and turned
        ' into a False result.
        Try
            'bytコピー部数
            Dim bytCopies As Integer = gPrtOption.intPrintCopies

            Dim datAddDate As Date = gPrtOption.dateAddDate  '作成日
            Dim WorkCD As String = gPrtOption.strWorkCD    '様式コード
            Dim bln事業者 As Boolean = gPrtOption.blnApplicant     '事業者チェックあり

            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm        '本社機能を有する営業所所在地チェックあり
            Dim lngPref As Long = gPrtOption.lngPrefCD     '本社機能を有する営業所所在地のPoint

            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID '担当者Point
            Dim strCorpNM As String = String.Empty

            ' Clears the shared proxy flag whenever it is set, so later readers of gPrtOption see
            ' False; this function does not read the flag again.
            If gPrtOption.blnProxyApply Then
                gPrtOption.blnProxyApply = False
            End If

            ' The default template is gstrFromFilePath plus strFileName plus .xls, so strFileName
            ' A09 gives that folder's A09.xls. A non-empty user layout name replaces the whole
            ' path with one under strPathFormFileUser rather than adding to it.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            'ExcelファイルON
            XlsReport1.Report.Start()
            ' Report.Start and File run before Page.Start, and the End calls further down close
            ' them in reverse order, page first and then report.
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1")


            ' The transparent fill and the 1.5 line weight are set once here, ahead of every
            ' AddLine call below.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' The Using block disposes the data-access object even when a Return or an exception
            ' leaves the block early.
            Using dbAcc As New clsApplication

                'Ⓐマージンデータ取得
                Call setMargin(dbAcc.GetTBDocData(strFileName))


                '会社情報を取得
                datComp = dbAcc.GetCompanyData(lngCompanyCD)
                ' Both views are read at index 0 below with no row-count check, so each lookup
                ' needs at least one row for lngCompanyCD.
                datApp = dbAcc.GetApplicantData(lngCompanyCD, True)

                ' A cancel requested through gPrintCancel is checked only here, after the data
                ' fetch. The page and the report are ended before returning False, and objDocument
                ' is not set.
                If gPrintCancel = True Then
                    XlsReport1.Page.End()
                    XlsReport1.Report.End()
                    Return False
                End If

                '作成年月日
                If datAddDate <> Date.MinValue Then
                    ' A set date is converted by AdToJc and written. Date.MinValue means no date
                    ' was chosen, and the cell then gets the blank placeholder spaced with
                    ' full-width spaces.
                    XlsReport1.Cell("**作成年月日").Value = AdToJc(Nz(datAddDate, Date.MinValue), 2, 0)
                Else
                    XlsReport1.Cell("**作成年月日").Value = "年　　月　　日"
                End If

                Dim strTRN As String = String.Empty
                ' Only a CorporatePrivate value equal to 1 builds the name through
                ' TrnEditAldevo. Any other value prints TRN as stored.
                If Nz(datComp(0)("CorporatePrivate"), 0) = 1 Then    '個人会社の場合
                    strTRN = TrnEditAldevo(Nz(datComp(0)("TRN"), Nothing), Nz(datComp(0)("CorporateType"), 0), Nz(datComp(0)("CorporateTypePos"), 1), 1)
                Else
                    strTRN = Nz(datComp(0)("TRN"), "")
                End If

                ' Names longer than 20 characters are split across two cells. A 25-character name
                ' puts characters 1 to 20 in the first cell and the last 5 in the second. A name
                ' of exactly 20 characters stays whole in the first cell, and the second cell is
                ' not written.
                If strTRN.Length > 20 Then
                    XlsReport1.Cell("**商号又は名称1").Value = strTRN.Substring(0, 20)
                    XlsReport1.Cell("**商号又は名称2").Value = strTRN.Substring(20)
                Else
                    XlsReport1.Cell("**商号又は名称1").Value = strTRN
                End If

                '役職（申請者が事業者の場合のみ表示あり）
                XlsReport1.Cell("**役職").Value = Nz(datApp(0)("ExecutiveNM"), "")
                '事業者の氏名（申請者が事業者の場合のみ表示あり）
                XlsReport1.Cell("**氏名").Value = Nz(datApp(0)("NM"), "")

                '知事が行政庁の場合
                '営業所がある地方整備局の局長あるいは北海道開発局の建政部長を表示する
                datLic = dbAcc.GetLicenseHolderData(lngCompanyCD)
                ' lngz records whether the bureau branch below filled in the authority block;
                ' while it stays False, the governor branch after the If runs instead. A null or 0
                ' in RegionalBureauCD leaves it False.
                Dim lngz As Boolean = False  '北海道チェック用

                If Not IsDBNull(datLic(0)("RegionalBureauCD")) Then
                    If Not datLic(0)("RegionalBureauCD") = 0 Then
                        If Not datLic(0)("RegionalBureauCD") = 1 Then
                            ' Any code other than 0, 1 or 10 gets 長 appended to the bureau name,
                            ' and code 10 prints the name as stored. Both cases then draw on D30
                            ' and D31 and leave D29 without lines.
                            If Not datLic(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(datLic(0)("RegionalBureauNM")) & "長"
                            ElseIf datLic(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(datLic(0)("RegionalBureauNM"))
                            End If
                            ' Each cell gets two AddLine calls that differ only in the 2.5 and 3.5
                            ' arguments, which gives a double line. The start argument, 0 here and
                            ' 20 on D31, is the only difference between the two cells.
                            XlsReport1.Cell("D30").Drawing.AddLine(1, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("D30").Drawing.AddLine(1, 0, 3.5, 30, 3.5)

                            XlsReport1.Cell("D31").Drawing.AddLine(1, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("D31").Drawing.AddLine(1, 20, 3.5, 30, 3.5)
                            lngz = True
                        Else
                            ' Code 1 prints the bureau name without a suffix and draws on D29 and
                            ' D31, so here D30 is the cell left without lines.
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(datLic(0)("RegionalBureauNM"))

                            XlsReport1.Cell("D29").Drawing.AddLine(1, 5, 2.5, 30, 2.5)
                            XlsReport1.Cell("D29").Drawing.AddLine(1, 5, 3.5, 30, 3.5)

                            XlsReport1.Cell("D31").Drawing.AddLine(1, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("D31").Drawing.AddLine(1, 20, 3.5, 30, 3.5)
                            lngz = True
                        End If
                    End If
                End If

                ' Reached when RegionalBureauCD is null or 0. It prints the license holder name,
                ' puts the fixed text 地方整備局長 in the bureau cell, and draws on D29 and D30, leaving
                ' D31 without lines. Across the three branches, exactly one of D29, D30 and D31 is
                ' left unmarked.
                If lngz = False Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(datLic(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                    XlsReport1.Cell("D29").Drawing.AddLine(1, 2, 2.5, 30, 2.5)
                    XlsReport1.Cell("D29").Drawing.AddLine(1, 2, 3.5, 30, 3.5)

                    XlsReport1.Cell("D30").Drawing.AddLine(1, 0, 2.5, 30, 2.5)
                    XlsReport1.Cell("D30").Drawing.AddLine(1, 0, 3.5, 30, 3.5)
                End If
            End Using

            ' ErrorNo is checked only after both End calls have run.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' Only NO_ERROR hands the built Document to the caller through the ByRef parameter. On
            ' any other error code, objDocument keeps whatever the caller passed in.
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NO_ERROR Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Only the stack trace goes to gErrMsg, tagged with this function's name. objDocument
            ' is left unassigned and False is returned.
            gErrMsg(CStr("clsPrintDocment - PrintXlsA09"), ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function
#End Region

    ''' <summary>
    ''' Follows the same flow as PrintXlsA09 with two differences. When the agent option is set, it
    ''' writes the agent name from the user record, and every drawn line sits two rows lower, on D31
    ''' to D33.
    ''' </summary>
    Public Function PrintXlsA09_0(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        Const ROW_MAX As Integer = 48
        Const COLUMN_MAX As Integer = 12

        Dim xlsconApply As New System.Data.OleDb.OleDbConnection()
        Dim xlsdtaApply As New System.Data.OleDb.OleDbDataAdapter()

        Dim strXlsFilePath As String = String.Empty

        Dim dstNotTax As New DataSet()
        Dim dstComp As New DataSet()
        Dim dstApp As New DataSet()
        Dim dstLic As New DataSet()

        Dim i As Integer
        Dim j As Integer

        Dim datItem As DataView

        Dim datNotTax As DataView

        Dim datComp As DataView

        Dim datApp As DataView

        Dim datLic As DataView
        Dim datUser As DataView

        Dim lngRowSt As Long
        Dim lngColSt As Long
        Dim lngRowEd As Long
        Dim lngColEd As Long

        Dim arycolTBData As New ArrayList()
        Dim arycolTBDataRowCnt As New ArrayList()

        Try
            'bytコピー部数
            Dim bytCopies As Integer = gPrtOption.intPrintCopies

            Dim datAddDate As Date = gPrtOption.dateAddDate  '作成日
            Dim WorkCD As String = gPrtOption.strWorkCD    '様式コード
            Dim bln事業者 As Boolean = gPrtOption.blnApplicant     '事業者チェックあり
            Dim blnApplyAgent As Boolean = gPrtOption.blnApplyAgent     '代理人チェックあり
            Dim bln名前のみ As Boolean = gPrtOption.blnNMOnlyPrt   '名前のみ印刷

            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm        '本社機能を有する営業所所在地チェックあり
            Dim lngPref As Long = gPrtOption.lngPrefCD     '本社機能を有する営業所所在地のPoint

            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID '担当者Point
            Dim strCorpNM As String = String.Empty

            If gPrtOption.blnProxyApply Then
                gPrtOption.blnProxyApply = False
            End If

            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            'ExcelファイルON
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1")


            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            Using dbAcc As New clsApplication

                'Ⓐマージンデータ取得
                Call setMargin(dbAcc.GetTBDocData(strFileName))


                '会社情報を取得
                datComp = dbAcc.GetCompanyData(lngCompanyCD)
                datApp = dbAcc.GetApplicantData(lngCompanyCD, True)

                If gPrintCancel = True Then
                    XlsReport1.Page.End()
                    XlsReport1.Report.End()
                    Return False
                End If

                '作成年月日
                If datAddDate <> Date.MinValue Then
                    XlsReport1.Cell("**作成年月日").Value = AdToJc(Nz(datAddDate, Date.MinValue), 2, 0)
                Else
                    ' The blank-date placeholder here uses runs of ordinary spaces, unlike the
                    ' full-width spaces in PrintXlsA09.
                    XlsReport1.Cell("**作成年月日").Value = "年      月      日"
                End If

                Dim strTRN As String = String.Empty
                ' Only a CorporatePrivate of 1 formats the name through TrnEditAldevo, passing the
                ' corporate type, a position that defaults to 1, and a fixed 1. Otherwise TRN
                ' prints as stored, and a null becomes an empty string.
                If Nz(datComp(0)("CorporatePrivate"), 0) = 1 Then    '個人会社の場合
                    strTRN = TrnEditAldevo(Nz(datComp(0)("TRN"), Nothing), Nz(datComp(0)("CorporateType"), 0), Nz(datComp(0)("CorporateTypePos"), 1), 1)
                Else
                    strTRN = Nz(datComp(0)("TRN"), "")
                End If

                If strTRN.Length > 20 Then
                    XlsReport1.Cell("**商号又は名称1").Value = strTRN.Substring(0, 20)
                    XlsReport1.Cell("**商号又は名称2").Value = strTRN.Substring(20)
                Else
                    XlsReport1.Cell("**商号又は名称1").Value = strTRN
                End If

                '役職（申請者が事業者の場合のみ表示あり）
                XlsReport1.Cell("**役職").Value = Nz(datApp(0)("ExecutiveNM"), "")
                '事業者の氏名（申請者が事業者の場合のみ表示あり）
                XlsReport1.Cell("**氏名").Value = Nz(datApp(0)("NM"), "")

                '代理人の場合は代理人の名前を出力
                datUser = dbAcc.GetUserData(gPrtOption.lngUserInfoID)
                ' The user record is always fetched using gPrtOption.lngUserInfoID, but DaihyouNM
                ' is written only when the agent option is set. In that case datUser needs at
                ' least one row.
                If blnApplyAgent Then
                    XlsReport1.Cell("**代理人氏名").Value = datUser(0)("DaihyouNM")
                End If

                '知事が行政庁の場合
                '営業所がある地方整備局の局長あるいは北海道開発局の建政部長を表示する
                datLic = dbAcc.GetLicenseHolderData(lngCompanyCD)
                ' The bureau selection below matches PrintXlsA09 case for case; only the rows of
                ' the marked cells differ.
                Dim lngz As Boolean = False  '北海道チェック用

                If Not IsDBNull(datLic(0)("RegionalBureauCD")) Then
                    If Not datLic(0)("RegionalBureauCD") = 0 Then
                        If Not datLic(0)("RegionalBureauCD") = 1 Then
                            If Not datLic(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(datLic(0)("RegionalBureauNM")) & "長"
                            ElseIf datLic(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(datLic(0)("RegionalBureauNM"))
                            End If
                            ' Codes other than 0 and 1 draw on D32 and D33 and leave D31 unmarked,
                            ' matching D30 and D31 in PrintXlsA09.
                            XlsReport1.Cell("D32").Drawing.AddLine(1, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("D32").Drawing.AddLine(1, 0, 3.5, 30, 3.5)

                            XlsReport1.Cell("D33").Drawing.AddLine(1, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("D33").Drawing.AddLine(1, 20, 3.5, 30, 3.5)
                            lngz = True
                        Else
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(datLic(0)("RegionalBureauNM"))

                            ' Code 1 draws on D31 and D33 and leaves D32 without lines.
                            XlsReport1.Cell("D31").Drawing.AddLine(1, 5, 2.5, 30, 2.5)
                            XlsReport1.Cell("D31").Drawing.AddLine(1, 5, 3.5, 30, 3.5)

                            XlsReport1.Cell("D33").Drawing.AddLine(1, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("D33").Drawing.AddLine(1, 20, 3.5, 30, 3.5)
                            lngz = True
                        End If
                    End If
                End If

                ' A null or 0 draws on D31 and D32 and leaves D33 without lines, so again exactly
                ' one of the three cells stays unmarked.
                If lngz = False Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(datLic(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                    XlsReport1.Cell("D31").Drawing.AddLine(1, 2, 2.5, 30, 2.5)
                    XlsReport1.Cell("D31").Drawing.AddLine(1, 2, 3.5, 30, 3.5)

                    XlsReport1.Cell("D32").Drawing.AddLine(1, 0, 2.5, 30, 2.5)
                    XlsReport1.Cell("D32").Drawing.AddLine(1, 0, 3.5, 30, 3.5)
                End If
            End Using

            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' As in PrintXlsA09, the Document is handed back only when ErrorNo is NO_ERROR after
            ' both End calls.
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NO_ERROR Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The error is logged under this function's own name, so the log shows which of the
            ' two functions failed.
            gErrMsg(CStr("clsPrintDocment - PrintXlsA09_0"), ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function

End Class
