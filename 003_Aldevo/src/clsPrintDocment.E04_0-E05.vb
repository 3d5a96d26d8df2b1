' Fills two Excel form templates through the VBReport8 object XlsReport1 and returns the built
' document through the ByRef objDocument argument. PrintXlsE04_0 fills a closure notification form
' and PrintXlsE05 fills an individual proxy form. Each function picks the template, starts the
' report and the "Sheet1" page, and reads DataViews through a clsApplication instance. It then
' writes values into "**"-named template cells, draws lines or ovals, and ends the page and
' report. The document is handed back only when ErrorNo is None. Both functions copy settings from
' the shared gPrtOption first and clear its blnProxyApply flag, so a proxy choice lasts for one
' print call only; any exception goes to gErrMsg and the function returns False.
Imports AdvanceSoftware.VBReport8
Imports AdvanceSoftware.VBReport8.Shared
Imports System.Data.OleDb
Imports Aldevo.Bill
Imports Aldevo.MakeExcel
Imports Aldevo.Aldevo

Partial Public Class clsPrintDocment

#Region "改造申請"

    ''' <summary>
    ''' 常総市廃止届出(第７号様式）
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <param name="strFileName"></param>
    ''' <param name="lngID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PrintXlsE04_0(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL = String.Empty
        Dim ds As New DataSet
        Dim ds1 As New DataSet
        Dim ds2 As New DataSet
        Dim ds3 As New DataSet

        Try

            Dim tbl As DataTable
            Dim DataView1, HolderView, ClosedView, UserView As DataView
            Dim TenpVal As Object = Nothing
            Dim RefVal As Object = Nothing

            Dim tmpArray As New ArrayList
            Dim tmpArray1 As New ArrayList

            Dim intLoopCounter As Integer
            Dim TenpArray As ArrayList
            Dim lngCmbNo As Long

            Dim flg As Boolean = False
            Dim flgErr As Boolean = False
            Dim intCopies As Integer
            Dim dateAddDate As Date
            Dim strWorkCD As String
            Dim blnApplicant As Boolean
            Dim lngProxy As Long
            Dim blnPrefForm As Boolean
            Dim lngPrefCD As Long
            Dim blnFormalityAgent As Boolean
            Dim lngUserInfoID As Long

            ''　選択されたボ部数を格納
            intCopies = gPrtOption.intPrintCopies
            ' The print options are copied into locals before blnProxyApply is cleared below, so
            ' later steps see the values the caller set for this print.
            dateAddDate = gPrtOption.dateAddDate
            strWorkCD = gPrtOption.strWorkCD
            blnApplicant = gPrtOption.blnApplicant
            ' CLng(True) is -1 and CLng(False) is 0 in VB, so the proxy test further down checks
            ' for a nonzero value rather than for 1.
            lngProxy = CLng(gPrtOption.blnProxyApply)
            blnPrefForm = gPrtOption.blnPrefForm
            lngPrefCD = gPrtOption.lngPrefCD
            blnFormalityAgent = gPrtOption.blnFormalityAgent
            lngUserInfoID = gPrtOption.lngUserInfoID
            ' The flag is cleared once it has been captured, so the next form printed does not
            ' inherit the proxy setting; the proxy block below reads lngProxy, not the global.
            If gPrtOption.blnProxyApply = True Then gPrtOption.blnProxyApply = False
            cn.ConnectionString = gstrCon

            ''会社情報

            strSQL = "SELECT * FROM TB_CompanyInfo WHERE CompanyCD = " & lngCompanyCD
            ' The adapter opens the closed connection itself for Fill and closes it again
            ' afterwards, so cn is never opened explicitly.
            da.SelectCommand = New OleDb.OleDbCommand(strSQL, cn)

            ds.Clear()
            da.Fill(ds)

            tbl = ds.Tables(0)
            DataView1 = tbl.DefaultView
            ' The default template is the form folder plus the document name plus ".xls"; for
            ' example, a strFileName of "E04_0" gives gstrFromFilePath & "E04_0.xls".
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            ' A user layout replaces the default template completely; its name is appended as
            ' given, with no ".xls" added.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            ' Report.Start and Report.File must run before Page.Start; every cell write below goes
            ' to the page opened on the template sheet "Sheet1".
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            '枠線
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            XlsReport1.Page.Start("Sheet1", "1")

            Using com As New clsApplication

                ' The margins are taken from the document-table row that matches the same file
                ' name used for the template.
                setMargin(com.GetTBDocData(strFileName))

                PrintFormalityAgent(strFileName, 1, True)

                Dim DateString As Object
                Dim RequestDate As DateTime
                Dim tmp As String
                Dim ci As System.Globalization.CultureInfo
                ''受付日付
                If Not IsDBNull(dateAddDate) Then
                    ' DateTime.MinValue means no receipt date was entered, and in that case the
                    ' four receipt-date cells stay as the template has them.
                    If dateAddDate <> DateTime.MinValue Then
                        RequestDate = mclsCP.gvarNullToEmpty(dateAddDate)
                        tmp = String.Empty
                        ''和暦
                        ci = New System.Globalization.CultureInfo("ja-JP", True)
                        ' With JapaneseCalendar set, "gg" yields the era name and "yy" the year
                        ' within the era. The first year of an era formats as "01", and CInt turns
                        ' it into 1 for the cell.
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                        ''文字列は、「平成」「H」または「平」が返る。
                        XlsReport1.Cell("**年号").Value = RequestDate.ToString("gg", ci)
                        XlsReport1.Cell("**年").Value = CInt(RequestDate.ToString("yy", ci))
                        XlsReport1.Cell("**月").Value = CInt(RequestDate.ToString("MM", ci))
                        XlsReport1.Cell("**日").Value = CInt(RequestDate.ToString("dd", ci))
                    End If
                End If

                ''二連別間項データ
                HolderView = com.GetLicenseHolderData(lngCompanyCD)

                ''別記データ
                ClosedView = com.GetClosedData(lngID)

                ' A cancel requested elsewhere stops the fill here, and the function returns False
                ' without assigning objDocument.
                If gPrintCancel Then Return False

                '----------------------------
                'プレビューチェック
                Dim blnKaraVew As Boolean = False
                '道府県プレビュー処理用
                If Not IsDBNull(HolderView(0).Item("RegionalBureauCD")) Then
                    '道府県
                    If Not HolderView(0).Item("RegionalBureauCD") = 0 Then
                        '二連盟
                        If Not HolderView(0).Item("RegionalBureauCD") = 1 Then
                            '--------START 2021/08/13 ADD-------------
                            If Not HolderView(0).Item("RegionalBureauCD") = 10 Then
                                ' A bureau code other than 0, 1 or 10 gets "長" appended to the
                                ' bureau name; for example, a name of "関東地方整備局" is written as
                                ' "関東地方整備局長". Code 10 uses the name as stored.
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(HolderView(0).Item("RegionalBureauNM")) & "長"
                            ElseIf HolderView(0).Item("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(HolderView(0).Item("RegionalBureauNM"))
                            End If
                            ''知事線
                            XlsReport1.Cell("B12").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 0, 2.5, 30.0, 2.5)
                            ' Each pair of AddLine calls has equal start and end heights (2.5 and
                            ' 3.5), so it draws two horizontal lines one unit apart. This double
                            ' line strikes through the addressee text in the template cell.
                            XlsReport1.Cell("B12").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("B13").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 20, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("B13").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 20, 3.5, 30.0, 3.5)
                            '----------------------終了----------------------
                            blnKaraVew = True
                        Else
                            ' Code 1 writes the bureau name unchanged and strikes through C11 and
                            ' B13 instead of B12 and B13.
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(HolderView(0).Item("RegionalBureauNM"))
                            ''知事線
                            XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 5, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 5, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("B13").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 20, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("B13").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 20, 3.5, 30.0, 3.5)

                            blnKaraVew = True
                        End If
                    End If
                End If
                ' A null or 0 bureau code leaves blnKaraVew False, so the form is addressed to the
                ' governor instead. HolderView(0) assumes the license-holder query returned a row;
                ' an empty view throws, and the Catch returns False.
                If blnKaraVew = False Then
                    ''県知事宛先
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(HolderView(0).Item("LicenseHoldersNM"))
                    ' In the governor case the bureau cell gets the fixed title, and the double
                    ' lines go on C11 and C12.
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    ''知事線
                    XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 4, 2.5, 30.0, 2.5)
                    XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 4, 3.5, 30.0, 3.5)
                    XlsReport1.Cell("C12").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 0, 2.5, 30.0, 2.5)
                    XlsReport1.Cell("C12").Drawing.AddLine(ShapeType.StraightLine_TopLeftToBottomRight, 0, 3.5, 30.0, 3.5)
                End If

                ' The notifier fields come from the first row of the closure record selected by
                ' lngID.
                XlsReport1.Cell("**届出者_住所").Value = mclsCP.gvarNullToEmpty(ClosedView(0).Item("NotificationPersonAddress"))
                XlsReport1.Cell("**届出者_役職").Value = mclsCP.gvarNullToEmpty(ClosedView(0).Item("NotificationPersonExecutiveNM"))
                XlsReport1.Cell("**届出者_氏名").Value = mclsCP.gvarNullToEmpty(ClosedView(0).Item("NotificationPersonName"))
                ''2021/05/24 ADD　行追加 start
                UserView = com.GetUserData(gPrtOption.lngUserInfoID)


                ' Only a proxy print fills the agent block from the user record chosen by
                ' gPrtOption.lngUserInfoID. These values are written without Nz, unlike the fields
                ' around them.
                If lngProxy <> 0 Then
                    XlsReport1.Cell("**商号").Value = UserView(0).Item("UserNM")
                    XlsReport1.Cell("**代理人_郵便番号").Value = UserView(0).Item("ZipCD")
                    XlsReport1.Cell("**代理人_所在地").Value = UserView(0).Item("Address1") & UserView(0).Item("Address2")
                    XlsReport1.Cell("**代理人_氏名").Value = UserView(0).Item("DaihyouNM")
                    XlsReport1.Cell("**代理人_電話番号").Value = UserView(0).Item("TEL")
                    XlsReport1.Cell("**代理人_FAX").Value = UserView(0).Item("FAX")
                End If
                ' The license number is printed for the globally selected company code, not for
                ' the lngCompanyCD argument.
                PrintLicenseNumber(gCompanyInfo.lngCompanyCD)
                XlsReport1.Cell("**商号又は名称").Value = mclsCP.gvarNullToEmpty(ClosedView(0).Item("TRN"))
                XlsReport1.Cell("**氏名").Value = mclsCP.gvarNullToEmpty(ClosedView(0).Item("RepresentativeName"))
                XlsReport1.Cell("**所在地").Value = mclsCP.gvarNullToEmpty(ClosedView(0).Item("Address"))

                Dim IntDatae As Object
                Dim PrintDatae As DateTime

                If Not IsDBNull(ClosedView(0).Item("NotificationDate")) Then
                    ' A notification date equal to DateTime.MinValue counts as unset, and then the
                    ' reason-date cells are left blank.
                    If Nz(ClosedView(0).Item("NotificationDate"), "") <> DateTime.MinValue Then

                        PrintDatae = mclsCP.gvarNullToEmpty(Nz(ClosedView(0).Item("NotificationDate"), ""))
                        tmp = String.Empty
                        ''和暦
                        ci = New System.Globalization.CultureInfo("ja-JP", True)
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                        ''文字列は、「平成」「H」または「平」が返る。
                        XlsReport1.Cell("**理由_年号").Value = PrintDatae.ToString("gg", ci)
                        ' The reason date is split into era, year, month and day cells the same
                        ' way as the receipt date above.
                        XlsReport1.Cell("**理由_年").Value = CInt(PrintDatae.ToString("yy", ci))
                        XlsReport1.Cell("**理由_月").Value = CInt(PrintDatae.ToString("MM", ci))
                        XlsReport1.Cell("**理由_日").Value = CInt(PrintDatae.ToString("dd", ci))
                    End If
                End If

                ' A null reason becomes 0 and then the string "0". Select Case compares it
                ' numerically, so only 1 to 5 circle a choice, and any other value draws nothing.
                Dim NotificationReason As String = Nz(ClosedView(0).Item("NotificationReason"), 0)

                Select Case NotificationReason
                    Case 1
                        ' Each reason circles one choice on row 32 with an oval. Only the cell and
                        ' the offsets differ between cases; for example, reason 3 draws in S32 at
                        ' 2,4,8,10.
                        XlsReport1.Cell("J32").Drawing.AddShape(ShapeType.Oval, 1, 4, 7, 10)
                    Case 2
                        XlsReport1.Cell("M32").Drawing.AddShape(ShapeType.Oval, 1, 4, 7, 10)
                    Case 3
                        XlsReport1.Cell("S32").Drawing.AddShape(ShapeType.Oval, 2, 4, 8, 10)
                    Case 4
                        XlsReport1.Cell("V32").Drawing.AddShape(ShapeType.Oval, 1, 4, 7, 10)
                    Case 5
                        XlsReport1.Cell("Y32").Drawing.AddShape(ShapeType.Oval, 1, 4, 7, 10)
                End Select

                ' The relationship value follows the same rule as the reason, with its choices on
                ' row 42; null or any value outside 1 to 5 draws no oval.
                Dim Relationship As String = Nz(ClosedView(0).Item("Relationship"), 0)

                Select Case Relationship
                    Case 1
                        XlsReport1.Cell("J42").Drawing.AddShape(ShapeType.Oval, 1, 3.5, 7, 9.5)
                    Case 2
                        XlsReport1.Cell("M42").Drawing.AddShape(ShapeType.Oval, 4, 3.5, 10, 9.5)
                    Case 3
                        XlsReport1.Cell("R42").Drawing.AddShape(ShapeType.Oval, 3.5, 3.5, 9.5, 9.5)
                    Case 4
                        XlsReport1.Cell("W42").Drawing.AddShape(ShapeType.Oval, 4, 3.5, 10, 9.5)
                    Case 5
                        XlsReport1.Cell("AA42").Drawing.AddShape(ShapeType.Oval, 2, 3.5, 8, 9.5)
                End Select
            End Using


            ' Page.End and Report.End close what was opened in reverse order. ErrorNo is read only
            ' after both, so it covers the whole build.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            If XlsReport1.ErrorNo = ErrorNo.None Then
                ''Bookではなく、Documentに対して帳票設定を行うことが正しい
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Only the stack trace is passed to the error handler, and the function then returns
            ' False.
            gErrMsg("clsPrintDocment - PrintXlsE04_0", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function

#End Region

#Region "個別委任状"
    ''' <summary>
    ''' 常総市　個別委任状様式
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <param name="strFileName"></param>
    ''' <param name="lngID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PrintXlsE05(ByRef objDocument As Document, ByVal lngCompanyCD As Long, _
                                           ByVal strFileName As String, ByVal lngID As Long, _
                                           ByVal blnDairi As Boolean) As Boolean
        ' blnDairi chooses which user name is printed as the proxy holder's name. Unlike
        ' PrintXlsE04_0, this function uses no direct database query; all data comes through
        ' clsApplication.
        Try

            Dim ProxyView, HolderView, CentralView, UserView, CompanyView As DataView

            Dim tmpArray As New ArrayList
            Dim tmpArray1 As New ArrayList
            Dim intLoopCounter As Integer

            Dim flg As Boolean = False
            Dim flgErr As Boolean = False
            Dim intCopies As Integer
            Dim dateAddDate As Date
            Dim strWorkCD As String
            Dim blnApplicant As Boolean
            Dim blnPrefForm As Boolean
            Dim lngPrefCD As Long
            Dim blnFormalityAgent As Boolean
            Dim lngUserInfoID As Long
            Dim CorporateData As String = String.Empty
            Dim CorporateKanaData As String = String.Empty

            ''　選択されたボ部数を格納
            intCopies = gPrtOption.intPrintCopies
            dateAddDate = gPrtOption.dateAddDate
            strWorkCD = gPrtOption.strWorkCD
            blnApplicant = gPrtOption.blnApplicant
            blnPrefForm = gPrtOption.blnPrefForm
            lngPrefCD = gPrtOption.lngPrefCD
            blnFormalityAgent = gPrtOption.blnFormalityAgent
            lngUserInfoID = gPrtOption.lngUserInfoID

            ' The proxy flag is cleared without being read, so a pending proxy setting is dropped
            ' when this form is printed.
            If gPrtOption.blnProxyApply = True Then gPrtOption.blnProxyApply = False

            ' The template is chosen, started and paged exactly as in PrintXlsE04_0, and the same
            ' user-layout override applies.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            Using com As New clsApplication

                setMargin(com.GetTBDocData(strFileName))

                ''委任状データ
                ProxyView = com.GetProxyData(lngID)

                ''全建総連二連盟情報
                HolderView = com.GetLicenseHolderData(gCompanyInfo.lngCompanyCD)

                ''受任者情報代理人が対象
                UserView = com.GetUserData()

                ' An empty user table stops the print with a message before any UserView(0)
                ' access. The other views have no such check, and an empty one throws into the
                ' Catch.
                If UserView.Count = 0 Then
                    gMsgbox(enmMsgbox.msgInfo, "ユーザー情報が入力されていません。メインメニューのユーザー情報登録からデータを登録してください。", "")
                    Return False
                End If
                ''申請者情報
                CompanyView = com.GetCompanyData(gCompanyInfo.lngCompanyCD)

                If gPrintCancel Then Return False

                ''受任者住所
                XlsReport1.Cell("**受任者_所在地").Value = Nz(UserView(0).Item("Address1"), "") & Nz(UserView(0).Item("Address2"), "")
                ' The TEL, FAX and 登録番号 labels are written from code, next to their values.
                XlsReport1.Cell("**受任者_TEL_Text").Value = "TEL"
                XlsReport1.Cell("**受任者_TEL").Value = Nz(UserView(0).Item("Tel"), "")
                XlsReport1.Cell("**受任者_FAX_Text").Value = "FAX"
                XlsReport1.Cell("**受任者_FAX").Value = Nz(UserView(0).Item("Fax"), "")
                ' True prints the user's trade name (UserNM); False prints the representative's
                ' name (DaihyouNM).
                If blnDairi = True Then
                    XlsReport1.Cell("**受任者_氏名").Value = Nz(UserView(0).Item("UserNM"), "")
                Else
                    XlsReport1.Cell("**受任者_氏名").Value = Nz(UserView(0).Item("DaihyouNM"), "")
                End If

                XlsReport1.Cell("**受任者_番号_Text").Value = "登録番号"
                XlsReport1.Cell("**受任者_番号").Value = Nz(UserView(0).Item("MemberNo1"), "")

                ''文章
                XlsReport1.Cell("**文章").Value = Nz(ProxyView(0).Item("ProxyText"), "")


                ''委任期間
                If Not IsDBNull(ProxyView(0).Item("ProxyTerm")) Then
                    ' A proxy term equal to DateTime.MinValue counts as unset, and then the four
                    ' term cells are left empty.
                    If Not ProxyView(0).Item("ProxyTerm") = DateTime.MinValue Then
                        Dim dateProxyTerm As DateTime = Nz(ProxyView(0).Item("ProxyTerm"), "")
                        Dim tmp As String = String.Empty
                        ''和暦
                        Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                        XlsReport1.Cell("**委任期間_年号").Value = dateProxyTerm.ToString("gg", ci)
                        XlsReport1.Cell("**委任期間_年").Value = CInt(dateProxyTerm.ToString("yy", ci))
                        XlsReport1.Cell("**委任期間_月").Value = CInt(dateProxyTerm.ToString("MM", ci))
                        XlsReport1.Cell("**委任期間_日").Value = CInt(dateProxyTerm.ToString("dd", ci))
                    End If
                End If

                ''委任日
                If Not IsDBNull(dateAddDate) Then
                    If dateAddDate <> DateTime.MinValue Then
                        ' The submission date is the receipt date from the print options. A
                        ' MinValue date leaves the cell empty.
                        Dim AdminDate As DateTime = mclsCP.gvarNullToEmpty(dateAddDate)
                        Dim tmp As String = String.Empty
                        ''和暦
                        Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                        ' Unlike the split cells above, the whole date goes into one cell with
                        ' zero padding, so month 5 appears as "05月".
                        XlsReport1.Cell("**提出日_元号").Value = AdminDate.ToString("ggyy年MM月dd日", ci)
                    End If
                End If

                ''法人、個人区分
                If Not IsDBNull(CompanyView(0).Item("CorporatePrivate")) Then
                    ' CorporatePrivate 1 builds the name through TrnEditAldevo with the corporate
                    ' type and its position (defaults 0 and 1). The last argument 1 selects the
                    ' name and 2 selects the kana reading, which StrConv then turns half-width.
                    If Nz(CompanyView(0).Item("CorporatePrivate"), "") = 1 Then
                        CorporateData = TrnEditAldevo(Nz(CompanyView(0).Item("TRN"), Nothing), Nz(CompanyView(0).Item("CorporateType"), 0), Nz(CompanyView(0).Item("CorporateTypePos"), 1), 1)
                        CorporateKanaData = StrConv(TrnEditAldevo(Nz(CompanyView(0).Item("TRNKana"), Nothing), Nz(CompanyView(0).Item("CorporateType"), 0), Nz(CompanyView(0).Item("CorporateTypePos"), 1), 2), vbNarrow)
                    Else
                        ' Any other non-null value uses the stored trade name as it is. A null
                        ' value leaves CorporateData empty, so the name cell is blank.
                        CorporateData = Nz(CompanyView(0).Item("TRN"), "")
                        CorporateKanaData = StrConv(Nz(CompanyView(0).Item("TRNKana"), ""), vbNarrow)
                    End If
                End If

                ' 事業所情報
                CentralView = com.GetCentralOfficeData(lngCompanyCD)
                ''委任者（法人)
                XlsReport1.Cell("**委任者_所在地").Value = Nz(CentralView(0).Item("ApplicantAddress"), "")
                XlsReport1.Cell("**委任者_商号又は名称").Value = CorporateData
                ' The executive title and the representative's name are joined with two spaces;
                ' either part may be empty.
                XlsReport1.Cell("**委任者_氏名").Value = Nz(CompanyView(0).Item("DaihyouExecutive"), "") & "  " & Nz(CompanyView(0).Item("DaihyouNM"), "")

            End Using

            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' The document is returned only when the report finished with no error, the same as in
            ' PrintXlsE04_0.
            If XlsReport1.ErrorNo = ErrorNo.None Then
                ''Bookではなく、Documentに対して帳票設定を行うことが正しい
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Exceptions, including an empty view indexed at row 0, end up here and make the
            ' function return False.
            gErrMsg("clsPrintDocment - PrintXlsE05", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function

#End Region


End Class
