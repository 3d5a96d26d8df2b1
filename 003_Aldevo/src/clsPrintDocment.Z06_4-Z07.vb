' Fills Excel-template report forms through the shared XlsReport1 component and passes the
' finished Document back by reference. Each function picks a template and opens the report and a
' page on Sheet1. It then writes cell values and drawn shapes from data read through a disposable
' clsApplication, and closes the page and the report. PrintXlsZ06_4 writes one page per office row
' it is given, and PrintXlsZ07 writes a single page from license, company, central-office,
' applicant and reissue data. Both take their options from the shared gPrtOption, return True only
' when XlsReport1 reports no error, and send exceptions to gErrMsg and return False.
Option Strict Off
Option Explicit On
Imports System
Imports System.Linq
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports AdvanceSoftware.VBReport8
Partial Public Class clsPrintDocment

#Region " Member variable "

#End Region

#Region " Property"

#End Region

#Region " Create Print Document method "
    ''' <summary>
    ''' Writes one page per row of dtOfficeTitle, each marking the office as head or branch and
    ''' printing its name. The pages come from the same template, and the assembled document is
    ''' returned through objDocument. lngCompanyCD and lngID are accepted but not read here.
    ''' </summary>
    Public Function PrintXlsZ06_4(ByRef objDocument As Document _
                                  , ByVal lngCompanyCD As Long _
                                  , ByVal strFileName As String _
                                  , ByVal lngID As Long _
                                  , ByVal dtOfficeTitle As DataTable _
                                  ) As Boolean

        Dim oleConnection As New OleDb.OleDbConnection
        Dim oleAdapter As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsData As New DataSet
        Dim dsAnswerData As New DataSet
        Dim dsAnswerCheckData As New DataSet
        Dim dsWorkData As New DataSet

        Try
            Dim arlCntDate1 As New ArrayList
            Dim arlCntDate2 As New ArrayList
            ' Print options are copied from the shared gPrtOption once, before any page is
            ' written.
            Dim intPrintCopy As Integer = mdlPublicDefinition.gPrtOption.intPrintCopies
            Dim dateAddDate As Date = mdlPublicDefinition.gPrtOption.dateAddDate
            Dim strWorkCD As String = mdlPublicDefinition.gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = mdlPublicDefinition.gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = mdlPublicDefinition.gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = mdlPublicDefinition.gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = mdlPublicDefinition.gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = mdlPublicDefinition.gPrtOption.lngUserInfoID

            ' Counts the pages handled so far, starting at 1, so only the second and later rows
            ' need a page break.
            Dim CntPrint As Integer = 1
            ' The shared proxy-application flag is set to False on every call, whatever this
            ' report prints.
            If mdlPublicDefinition.gPrtOption.blnProxyApply = True Then
                mdlPublicDefinition.gPrtOption.blnProxyApply = False
            End If
            ' Builds the default template path as gstrFromFilePath plus strFileName plus ".xls".
            ' When a user layout name is set, the next lines replace it with that layout under the
            ' user form-file path.
            XlsReport1.FileName = gstrFromFilePath & strFileName + ".xls"
            If mdlPublicDefinition.gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = mdlPublicDefinition.gConfigOption.strPathFormFileUser & mdlPublicDefinition.gPrtOption.strUserLayoutName
            End If
            ' The report is started and the first page is opened before the loop, so the first row
            ' writes into this page. With an empty dtOfficeTitle this page is still ended and
            ' returned blank.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            'ページ
            For i = 0 To dtOfficeTitle.Rows.Count - 1

                Dim clsApplication As New clsApplication

                Try
                    'ページ幅を設定
                    setMargin(clsApplication.GetTBDocData(strFileName))

                    ' From the second row on, the current page is ended and a new Sheet1 page is
                    ' started, and the margins are applied again to that new page.
                    If CntPrint >= 2 Then
                        '改頁
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        'ページ幅を設定
                        setMargin(clsApplication.GetTBDocData(strFileName))

                    End If
                    ' Reads the office record for the row's ID and uses its first row only, so the
                    ' lookup must return at least one row.
                    Dim dvnData As DataView = clsApplication.GetOfficeData(CType(dtOfficeTitle.Rows(i).Item("ID"), Integer))


                    ' A true CentralOfficeFlg puts the check mark "レ" in the head-office box, and
                    ' any other value puts it in the branch box.
                    If dvnData(0)("CentralOfficeFlg") = True Then
                        XlsReport1.Cell("**本店").Value = "レ"
                    Else
                        XlsReport1.Cell("**支店").Value = "レ"
                    End If

                    XlsReport1.Cell("**事務所名").Value = Nz(dvnData(0)("OfficeNM"), "")


                    'ページカウントアップ
                    CntPrint = CntPrint + 1
                Finally
                    ' Each loop pass creates its own clsApplication and disposes it here, even
                    ' when the pass throws.
                    If clsApplication IsNot Nothing Then
                        DirectCast(clsApplication, IDisposable).Dispose()
                    End If
                End Try

            Next

            ' Ends the page still open after the last row; the earlier pages were already ended
            ' inside the loop.
            XlsReport1.Page.End()

            XlsReport1.Report.End()

            ' objDocument is assigned only on success, so a caller should read it only after a
            ' True result.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' The stack trace is passed to the shared error handler, and the function reports
            ' failure instead of rethrowing.
            Call gErrMsg("clsPrintDocment - PrintXlsZ06_4" _
                         , ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Writes a single page that combines the submission date, the addressee, the applicant block,
    ''' the 10-digit license number, company and representative names, the head-office address, and
    ''' the reason for the request. Returns False without assigning objDocument when printing is
    ''' cancelled partway, when an exception occurs, or when XlsReport1 reports an error.
    ''' </summary>
    Public Function PrintXlsZ07(ByRef objDocument As Document _
                                 , ByVal lngCompanyCD As Long _
                                 , ByVal strFileName As String _
                                 , ByVal lngID As Long _
                                 ) As Boolean

        Dim oleConnection As New OleDb.OleDbConnection
        Dim oleAdapter As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dvnLicenseData As DataView
        Dim dvnCompanyData As DataView
        Dim dvnApplicantCompanyData As DataView
        Dim dvnApplicantData As DataView
        Dim dvnReissueData As DataView
        Dim dvnCentralOfficeData As DataView
        Dim dvnReissueApplicantData As DataView
        Dim strCorporateNumber As String = String.Empty
        Dim strTransliteration As String = String.Empty
        Try
            Dim arlCntDate1 As New ArrayList
            Dim arlCntDate2 As New ArrayList
            Dim intPrintCopy As Integer = mdlPublicDefinition.gPrtOption.intPrintCopies
            Dim dateAddDate As Date = mdlPublicDefinition.gPrtOption.dateAddDate
            Dim strWorkCD As String = mdlPublicDefinition.gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = mdlPublicDefinition.gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = mdlPublicDefinition.gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = mdlPublicDefinition.gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = mdlPublicDefinition.gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = mdlPublicDefinition.gPrtOption.lngUserInfoID

            If mdlPublicDefinition.gPrtOption.blnProxyApply = True Then
                mdlPublicDefinition.gPrtOption.blnProxyApply = False
            End If
            XlsReport1.FileName = gstrFromFilePath & strFileName + ".xls"
            If mdlPublicDefinition.gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = mdlPublicDefinition.gConfigOption.strPathFormFileUser & mdlPublicDefinition.gPrtOption.strUserLayoutName
            End If
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            '図形の塗りつぶし色を無色、図形の線幅を指定
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            ' Transparent fill and a 1.5 line weight are set before any line or rectangle below is
            ' added, so every later shape is drawn with them.
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            Dim clsApplication As New clsApplication
            Try
                'ページ幅を設定
                setMargin(clsApplication.GetTBDocData(strFileName))
                ' A ja-JP culture with the Japanese calendar makes "gg" yield the era name and
                ' "yy" the two-digit year within that era.
                Dim CultureInfo As New CultureInfo("ja-JP", True)
                CultureInfo.DateTimeFormat.Calendar = New JapaneseCalendar()

                '申請日付
                If Not dateAddDate = Nothing Then
                    ' An unset dateAddDate equals Nothing (Date.MinValue), so the four date cells
                    ' stay blank. Otherwise, an era year formatted as "05" is stored as the
                    ' integer 5.
                    XlsReport1.Cell("**提出日_元号").Value = mdlPublicDefinition.gPrtOption.dateAddDate.ToString("gg", CultureInfo)
                    XlsReport1.Cell("**提出日_年").Value = CType(mdlPublicDefinition.gPrtOption.dateAddDate.ToString("yy", CultureInfo), Integer)
                    XlsReport1.Cell("**提出日_月").Value = mdlPublicDefinition.gPrtOption.dateAddDate.Month
                    XlsReport1.Cell("**提出日_日").Value = mdlPublicDefinition.gPrtOption.dateAddDate.Day
                End If

                '建設業者等データ取得
                dvnLicenseData = clsApplication.GetLicenseHolderData(CType(lngCompanyCD, Integer))

                '企業データ取得
                dvnCompanyData = clsApplication.GetCompanyData(CType(lngCompanyCD, Integer))

                '変更内容データ取得
                dvnReissueData = clsApplication.GetReissue(CType(lngID, Integer))

                '事務所.本店データ取得
                dvnCentralOfficeData = clsApplication.GetCentralOfficeData(CType(lngCompanyCD, Integer))

                '関連情報.申請者データ取得
                dvnApplicantData = clsApplication.GetApplicantData(CType(lngCompanyCD, Integer), False)

                '印刷キャンセルチェック
                If mdlPublicDefinition.gPrintCancel Then
                    ' Exit Function returns the default Boolean False. The Finally block below
                    ' still disposes clsApplication, but the page and report are not ended.
                    Exit Function
                End If

                '申請先
                Dim flagstr As Boolean = False

                ' A null RegionalBureauCD, or a value of 0, falls through to the governor branch
                ' below with flagstr still False.
                If Not IsDBNull(dvnLicenseData(0)("RegionalBureauCD")) Then
                    If Not (dvnLicenseData(0)("RegionalBureauCD") = 0) Then
                        If Not (dvnLicenseData(0)("RegionalBureauCD") = 1) Then
                            If Not (dvnLicenseData(0)("RegionalBureauCD") = 10) Then
                                ' Codes other than 1 and 10 get "長" appended to the bureau name,
                                ' while code 10 prints the name as stored. In both cases paired
                                ' horizontal lines are drawn across D11 and part of D12.
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvnLicenseData(0)("RegionalBureauNM")) & "長"
                            ElseIf (dvnLicenseData(0)("RegionalBureauCD") = 10) Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvnLicenseData(0)("RegionalBureauNM"))
                            End If
                            XlsReport1.Cell("D11").Drawing.AddLine(ShapeType.ElelineShape, 0.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("D11").Drawing.AddLine(ShapeType.ElelineShape, 0.0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("D12").Drawing.AddLine(ShapeType.ElelineShape, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("D12").Drawing.AddLine(ShapeType.ElelineShape, 20.0, 3.5, 30.0, 3.5)
                            flagstr = True
                        Else
                            ' Code 1 prints the bureau name as stored and draws the paired lines
                            ' across D10 and part of D12 instead of D11.
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvnLicenseData(0)("RegionalBureauNM"))
                            XlsReport1.Cell("D10").Drawing.AddLine(ShapeType.ElelineShape, 5.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("D10").Drawing.AddLine(ShapeType.ElelineShape, 5.0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("D12").Drawing.AddLine(ShapeType.ElelineShape, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("D12").Drawing.AddLine(ShapeType.ElelineShape, 20.0, 3.5, 30.0, 3.5)
                            flagstr = True
                        End If
                    End If
                End If

                ' With no usable bureau code, the license holder's name goes into the governor
                ' cell. The bureau cell gets the fixed text, and the paired lines are drawn across
                ' D10 and D11.
                If flagstr = False Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvnLicenseData(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("D10").Drawing.AddLine(ShapeType.ElelineShape, 2.0, 2.5, 27.0, 2.5)
                    XlsReport1.Cell("D10").Drawing.AddLine(ShapeType.ElelineShape, 2.0, 3.5, 27.0, 3.5)
                    XlsReport1.Cell("D11").Drawing.AddLine(ShapeType.ElelineShape, 0.0, 2.5, 30.0, 2.5)
                    XlsReport1.Cell("D11").Drawing.AddLine(ShapeType.ElelineShape, 0.0, 3.5, 30.0, 3.5)
                End If

                '商号又は名称
                If Not IsDBNull(dvnCompanyData(0)("CorporatePrivate")) Then
                    ' CorporatePrivate = 1 builds the name through TrnEditAldevo, defaulting type
                    ' to 0 and position to 1 (mode 1 for the name, 2 for the kana). Other values
                    ' use TRN as stored. A null CorporatePrivate leaves both strings empty.
                    If Nz(dvnCompanyData(0)("CorporatePrivate"), "") = 1 Then

                        strCorporateNumber = TrnEditAldevo(Nz(dvnCompanyData(0)("TRN"), Nothing), Nz(dvnCompanyData(0)("CorporateType"), 0), Nz(dvnCompanyData(0)("CorporateTypePos"), 1), 1)
                        strTransliteration = StrConv(TrnEditAldevo(Nz(dvnCompanyData(0)("TRNKana"), Nothing), Nz(dvnCompanyData(0)("CorporateType"), 0), Nz(dvnCompanyData(0)("CorporateTypePos"), 1), 2), VbStrConv.Narrow)
                    Else
                        strCorporateNumber = Nz(dvnCompanyData(0)("TRN"), "")
                        strTransliteration = StrConv(Nz(dvnCompanyData(0)("TRNKana"), ""), VbStrConv.Narrow)
                    End If
                End If

                ''関連情報.申請者がtrue
                If blnApplicant = True Then

                    ''商号又は名称
                    If Not strCorporateNumber.Length > 20 Then
                        ' Names of up to 20 characters fit the first cell. A 25-character name
                        ' instead puts characters 1 to 20 in cell 1 and the last 5 in cell 2.
                        XlsReport1.Cell("**申請者_商号又は名称1").Value = strCorporateNumber
                    Else
                        XlsReport1.Cell("**申請者_商号又は名称1").Value = strCorporateNumber.Substring(0, 20)
                        XlsReport1.Cell("**申請者_商号又は名称2").Value = strCorporateNumber.Substring(20)
                    End If

                    ' The applicant block is read for the logged-in company in gCompanyInfo, not
                    ' for lngCompanyCD.
                    dvnApplicantCompanyData = clsApplication.GetCentralOfficeData(CType(mdlPublicDefinition.gCompanyInfo.lngCompanyCD, Integer))

                    dvnReissueApplicantData = clsApplication.GetApplicantData(CType(mdlPublicDefinition.gCompanyInfo.lngCompanyCD, Integer), True)

                    '本店郵便番号
                    If dvnApplicantCompanyData.Count > 0 Then
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(dvnApplicantCompanyData(0)("ApplicantZipCD"), "")
                        '本店所在地
                        Dim strAddress As String = Nz(dvnApplicantCompanyData(0)("ApplicantAddress"), "")
                        If Not strAddress.Length > 30 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, strAddress.Length)
                        ElseIf strAddress.Length > 30 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 30)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(30, strAddress.Length - 30)
                        ElseIf strAddress.Length > 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 30)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(30, strAddress.Length - 30)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(60, strAddress.Length - 30)
                        ElseIf strAddress.Length > 90 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 30)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(30, strAddress.Length - 30)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(60, strAddress.Length - 30)
                            XlsReport1.Cell("**申請者_所在地4").Value = strAddress.Substring(90, strAddress.Length - 30)
                        End If
                    End If

                    ' The applicant's name, title, phone and fax are written only when the lookup
                    ' returns a row; otherwise those cells stay blank.
                    If dvnReissueApplicantData.Count > 0 Then

                        '本店氏名
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(dvnReissueApplicantData(0)("NM"), "")
                        '本店役職
                        XlsReport1.Cell("**申請者_役職").Value = Nz(dvnReissueApplicantData(0)("ExecutiveNM"), "")
                        'TEL
                        XlsReport1.Cell("**申請者_TEL").Value = Nz(dvnReissueApplicantData(0)("Tel"), "")
                        'FAX
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(dvnReissueApplicantData(0)("Fax"), "")
                    End If
                End If

                '元号
                Dim strLicenseNumber As String = dvnCompanyData(0)("LicenseNumber1").ToString.PadLeft(2, "0")

                ' The three license parts are padded to 2, 2 and 6 characters. Parts 5, 3 and 1234
                ' give "05", "03" and "001234", which join to "0503001234".
                strLicenseNumber = strLicenseNumber + Nz(dvnCompanyData(0)("LicenseNumber2"), "      ").PadLeft(2, "0") + Nz(dvnCompanyData(0)("LicenseNumber3"), "      ").PadLeft(6, "0")

                ' Each of the 10 characters goes into its own numbered cell. Mid returns an empty
                ' string past the end of the text, so a shorter number leaves the trailing cells
                ' blank.
                For intcount As Integer = 1 To 10
                    XlsReport1.Cell("**申請時の免許証番号" & intcount).Value = Mid(strLicenseNumber, intcount, 1)
                Next
                '商号又は名称カナ
                XlsReport1.Cell("**商号又は名称カナ").Value = Nz(dvnCompanyData(0)("TRNKana"), "")
                '商号又は名称
                XlsReport1.Cell("**商号又は名称").Value = Nz(dvnCompanyData(0)("TRN"), "")
                '代表者氏名カナ
                XlsReport1.Cell("**代表者氏名カナ").Value = Nz(dvnCompanyData(0)("DaihyouKana"), "")
                '代表者氏名
                XlsReport1.Cell("**代表者氏名").Value = Nz(dvnCompanyData(0)("DaihyouNM"), "")

                '所在地
                XlsReport1.Cell("**事務所所在地1").Value = Nz(dvnCentralOfficeData(0)("PrefName1"), "") + Nz(dvnCentralOfficeData(0)("PrefName2"), "") + Nz(dvnCentralOfficeData(0)("PrefName3"), "") & mclsCP.gvarNullToEmpty(Nz(dvnCentralOfficeData(0)("Address1"), "")) & mclsCP.gvarNullToEmpty(Nz(dvnCentralOfficeData(0)("Address2"), ""))

                '許可を受けようとする理由
                Dim strValue As String = Nz(dvnReissueData(0)("Reason"), 0)
                ' A null Reason defaults to 0 and draws nothing. Under Option Strict Off the
                ' string is converted for comparison with each Case value, and values 1 to 4 each
                ' draw a rectangle over a different cell of row 40.
                Select Case strValue
                    Case 0
                    Case 1
                        XlsReport1.Cell("J40").Drawing.AddShape(ShapeType.ElerectShape, 2.5, 1.0, 7.5, 6.0)
                    Case 2
                        XlsReport1.Cell("N40").Drawing.AddShape(ShapeType.ElerectShape, 0.0, 1.0, 5.0, 6.0)
                    Case 3
                        XlsReport1.Cell("Q40").Drawing.AddShape(ShapeType.ElerectShape, 4.5, 1.0, 9.5, 6.0)
                    Case 4
                        XlsReport1.Cell("U40").Drawing.AddShape(ShapeType.ElerectShape, 4.5, 1.0, 9.5, 6.0)
                End Select

                '理由
                XlsReport1.Cell("**理由1").Value = Nz(dvnReissueData(0)("ReasonContent"), "")

            Finally
                ' This disposal runs both after normal completion and on the cancel exit above.
                If clsApplication IsNot Nothing Then
                    DirectCast(clsApplication, IDisposable).Dispose()
                End If
            End Try

            ' Runs only when the block above finished without cancelling, since the cancel exit
            ' leaves the function before reaching here.
            XlsReport1.Page.End()

            XlsReport1.Report.End()

            ' Success hands the document back, and an error code from XlsReport1 leaves
            ' objDocument unchanged and returns False.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Call gErrMsg("clsPrintDocment - PrintXlsZ07" _
                                                        , ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try
    End Function

#End Region

End Class
