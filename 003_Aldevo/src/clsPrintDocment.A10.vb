' Fills the A-10 form template through the XlsReport1 component and returns the finished VBReport
' document. It opens the default or user-layout template and starts the first page. It writes the
' creation date, the addressee block chosen from the licence holder's RegionalBureauCD, the trade
' name and the applicant's title and name, then one block per row of dtOfficeTitle. Each page
' holds five office slots, and a sixth office ends the page and starts a new one with the header
' rewritten. Print settings come from the shared gPrtOption and data from a clsApplication
' instance. Option Strict Off is needed because Object column values are compared with integers
' through late binding.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports GrapeCity.Win.MultiRow
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

#Region "局内変数"
    'レポート部品
#End Region

#Region "様式A-10（法第2-4条、規申2-6条、規申2-6）"
    ''' <summary>
    ''' Returns True and sets objDocument only when the report finished with no VBReport error; on a
    ''' caught exception or a cancel request it returns False and objDocument is left as passed in.
    ''' strFileName is both the template file name (without ".xls") and the key for margin data, and
    ''' dtOfficeTitle must have an "ID" column naming the offices to print, in print order.
    ''' </summary>
    Public Function PrintXlsA10(ByRef objDocument As Document,
                                ByVal lngCompanyCD As Long,
                                ByVal strFileName As String,
                                ByVal lngID As Long,
                                ByVal dtOfficeTitle As DataTable) As Boolean
        Dim cnOLEDB As New OleDbConnection
        Dim daTable As New OleDbDataAdapter
        Dim strSelect As String = String.Empty
        Dim dsPrint As New DataSet
        Dim dsPageNo As New DataSet
        Dim dsFormattedPrint As New DataSet
        Dim dsFormattedPageNo As New DataSet

        Try
            Dim dvCompanyData As DataView
            Dim dvApplicantData As DataView
            Dim dvLicenseHoldersData As DataView
            Dim dvOfficeData As DataView
            Dim dvOfficeRegionData As DataView
            Dim dvOfficeBelongNumData As DataView
            Dim dvOfficeTradingBelongNumData As DataView

            Dim aryPrint As New ArrayList
            Dim aryPageNo As New ArrayList

            Dim intCopies As Integer
            Dim dateAddDate As Date
            Dim strWork As String
            Dim blnApplicant As Boolean
            Dim blnPrefForm As Boolean
            Dim blnFormalityAgent As Boolean
            Dim lngPrefCD As Long
            Dim lngUserInfoID As Long

            ' Print settings are copied from gPrtOption once at the start, so later changes to
            ' gPrtOption during this call do not affect the output.
            intCopies = gPrtOption.intPrintCopies
            dateAddDate = gPrtOption.dateAddDate
            strWork = gPrtOption.strWorkCD
            blnApplicant = gPrtOption.blnApplicant
            blnPrefForm = gPrtOption.blnPrefForm
            lngPrefCD = gPrtOption.lngPrefCD
            blnFormalityAgent = gPrtOption.blnFormalityAgent
            lngUserInfoID = gPrtOption.lngUserInfoID

            '申請書控え出力の時、常に「代理人」で出力する
            If (gPrtOption.blnProxyApply) Then
                ' The flag is cleared on the shared gPrtOption object itself, so the reset
                ' persists for any code that reads it after this method.
                gPrtOption.blnProxyApply = False
            End If

            ' The template is taken from the form folder as strFileName plus ".xls".
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            'ユーザレイアウトの場合
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' A user layout overrides that path, and its name is used exactly as stored, so it
                ' must already carry its extension.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' The report must be started and the template file opened before any page is started;
            ' each Page.Start below is paired with a Page.End before Report.End.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1")

            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            '変数クラス
            Using clsApp As New clsApplication
                ' Margins are set from the document table row for this form; the same call is
                ' repeated after each page break because every new page starts from the template.
                Call setMargin(clsApp.GetTBDocData(strFileName))

                '申請者情報を取得
                dvCompanyData = clsApp.GetCompanyData(lngCompanyCD)
                ' This office list only feeds the count below; inside the loop the variable is
                ' replaced by one office fetched per dtOfficeTitle row.
                dvOfficeData = clsApp.GetOfficeInfoData(lngCompanyCD)
                dvApplicantData = clsApp.GetApplicantData(lngCompanyCD, True)

                ' The cancel flag is checked only here, after the header data is loaded; once the
                ' office loop starts, a cancel request is not seen until the next print.
                If gPrintCancel Then
                    Return False
                End If

                Dim intOfficeCnt As Integer

                'Office件数取得（この位置でカウント）
                intOfficeCnt = dvOfficeData.Count

                ' Slot number (1 to 5) of the next office block on the current page; it picks the
                ' template cell names such as "**事務所3_名称1" for slot 3.
                Dim intOfficeSeqNo As Integer = 1

                '---------------------------
                '1.申請年月日
                '---------------------------
                If dateAddDate <> Nothing Then
                    ' A Date compared with Nothing is compared with the default Date value, so an
                    ' unset date prints the blank date template instead of a converted date.
                    XlsReport1.Cell("**作成年月日").Value = AdToJc(Nz(dateAddDate, System.DateTime.MinValue), 2, 0)
                Else
                    XlsReport1.Cell("**作成年月日").Value = "        年　　  月　　  日"
                End If

                ' Only the first licence holder row is read, so the view must return at least one
                ' row or the Item(0) access throws and the method returns False through the Catch.
                dvLicenseHoldersData = clsApp.GetLicenseHolderData(lngCompanyCD)
                Dim blnShateiStampFlg As Boolean = False  '社判が捺印されているか否か
                ' Addressee choice: a null or zero code leaves the flag False and falls to the
                ' governor block below; code 1 prints the bureau name unchanged with lines over
                ' C14 and C16; code 10 prints the name unchanged; any other code appends 長, e.g.
                ' code 3 with name "X" prints "X長", and both of those draw lines over C15 and C16.
                If Not IsDBNull(dvLicenseHoldersData.Item(0)("RegionalBureauCD")) Then
                    '9.2.地方整備局長等
                    If Not dvLicenseHoldersData.Item(0)("RegionalBureauCD") = 0 Then
                        If Not dvLicenseHoldersData.Item(0)("RegionalBureauCD") = 1 Then
                            If Not dvLicenseHoldersData.Item(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHoldersData.Item(0)("RegionalBureauNM")) & "長"
                            ElseIf dvLicenseHoldersData.Item(0)("RegionalBureauCD") = 10 Then
                                '10の場合、そのまま印字（東京都知事をも意識した内容となっているため）
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHoldersData.Item(0)("RegionalBureauNM"))
                            End If

                            '記載内容指定
                            'XXXXXXXXXXXXX長XXXXXXXXXXXXXX殿
                            XlsReport1.Cell("C15").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                            ' Each AddLine pair draws two horizontal lines at heights 2.5 and 3.5
                            ' across the given horizontal span of the cell, forming a double rule
                            ' over that part of the printed addressee text.
                            XlsReport1.Cell("C15").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("C16").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("C16").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                            ' Despite its name, the flag only records that a bureau addressee was
                            ' written, which suppresses the governor block that follows.
                            blnShateiStampFlg = True
                        Else
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHoldersData.Item(0)("RegionalBureauNM"))
                            'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX　殿
                            XlsReport1.Cell("C14").Drawing.AddLine(ShapeType.Line, 5.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("C14").Drawing.AddLine(ShapeType.Line, 5.0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("C16").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("C16").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                            blnShateiStampFlg = True
                        End If
                    End If
                End If

                ' Without a bureau addressee the licence holder name goes into the governor cell,
                ' the bureau cell gets the fixed title text, and double lines are drawn over C14
                ' (span 0 to 27) and the whole of C15.
                If Not blnShateiStampFlg Then
                    '6.所代表者等（知事）
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvLicenseHoldersData.Item(0)("LicenseHoldersNM"))

                    '9.2.地方整備局長等
                    '中央・東線段
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXX殿
                    XlsReport1.Cell("C14").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 27.0, 2.5)
                    XlsReport1.Cell("C14").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 27.0, 3.5)
                    XlsReport1.Cell("C15").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                    XlsReport1.Cell("C15").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                End If

                '---------------------------
                '3.商号又は名称
                '---------------------------
                '会社名を個店名に変更 20200227add
                '会社名の配置位置追加 20220422
                If Nz(dvCompanyData.Item(0)("CorporatePrivate"), 0) = 1 Then
                    ' For CorporatePrivate = 1 the trade name is rebuilt by TrnEditAldevo from the
                    ' corporate type and its position (defaults 0 and 1); otherwise the stored TRN
                    ' is printed as is, or empty when null.
                    XlsReport1.Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dvCompanyData.Item(0)("TRN"), Nothing), Nz(dvCompanyData.Item(0)("CorporateType"), 0), Nz(dvCompanyData.Item(0)("CorporateTypePos"), 1), 1)
                Else
                    XlsReport1.Cell("**商号又は名称").Value = Nz(dvCompanyData.Item(0)("TRN"), "")
                End If

                '----------------------------
                '役職付追加　20220526
                '----------------------------
                '----------------------
                '4.営業者の住所及び氏名
                XlsReport1.Cell("**役職").Value = Nz(dvApplicantData.Item(0)("ExecutiveNM"), "")
                ' Title and name come from the first applicant row only, so an applicant view with
                ' no rows ends the method through the Catch.
                XlsReport1.Cell("**氏名").Value = Nz(dvApplicantData.Item(0)("NM"), "")

                '5.事務所情報書き出し。
                For introw As Integer = 0 To dtOfficeTitle.Rows.Count - 1
                    '出力対象のOfficeのみを取得
                    dvOfficeData = clsApp.GetOfficeData(dtOfficeTitle.Rows(introw)("ID"))

                    '5頁目に記載されるとき次のページに記載
                    If intOfficeSeqNo > 5 Then
                        ' A sixth office closes the page and opens another copy of Sheet1; e.g.
                        ' seven offices fill slots 1 to 5 on page one and slots 1 and 2 on page
                        ' two.
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")
                        ' Everything from here to the slot reset rewrites the page header because
                        ' the new page starts from the blank template.
                        Call setMargin(clsApp.GetTBDocData(strFileName))

                        '---------------------------
                        '1.申請年月日
                        '---------------------------
                        If dateAddDate <> Nothing Then
                            XlsReport1.Cell("**作成年月日").Value = AdToJc(Nz(dateAddDate, System.DateTime.MinValue), 2, 0)
                        Else
                            XlsReport1.Cell("**作成年月日").Value = "        年　　  月　　  日"
                        End If

                        '2.宛先（地方整備局長等）
                        blnShateiStampFlg = False
                        ' The addressee logic repeats the first-page code line for line, so a
                        ' change to the addressee rules must be made in both places to keep all
                        ' pages alike.
                        If Not IsDBNull(dvLicenseHoldersData.Item(0)("RegionalBureauCD")) Then
                            '9.2.地方整備局長等
                            If Not dvLicenseHoldersData.Item(0)("RegionalBureauCD") = 0 Then
                                If Not dvLicenseHoldersData.Item(0)("RegionalBureauCD") = 1 Then
                                    If Not dvLicenseHoldersData.Item(0)("RegionalBureauCD") = 10 Then
                                        XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHoldersData.Item(0)("RegionalBureauNM")) & "長"
                                    ElseIf dvLicenseHoldersData.Item(0)("RegionalBureauCD") = 10 Then
                                        '10の場合、そのまま印字（東京都知事をも意識した内容となっているため）
                                        XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHoldersData.Item(0)("RegionalBureauNM"))
                                    End If

                                    '記載内容指定
                                    'XXXXXXXXXXXXX長XXXXXXXXXXXXXX殿
                                    XlsReport1.Cell("C15").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                                    XlsReport1.Cell("C15").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                                    XlsReport1.Cell("C16").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                                    XlsReport1.Cell("C16").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                                    blnShateiStampFlg = True
                                Else
                                    XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHoldersData.Item(0)("RegionalBureauNM"))
                                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX　殿
                                    XlsReport1.Cell("C14").Drawing.AddLine(ShapeType.Line, 5.0, 2.5, 30.0, 2.5)
                                    XlsReport1.Cell("C14").Drawing.AddLine(ShapeType.Line, 5.0, 3.5, 30.0, 3.5)
                                    XlsReport1.Cell("C16").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                                    XlsReport1.Cell("C16").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                                    blnShateiStampFlg = True
                                End If
                            End If
                        End If

                        If Not blnShateiStampFlg Then
                            '6.所代表者等（知事）
                            XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvLicenseHoldersData.Item(0)("LicenseHoldersNM"))

                            '9.2.地方整備局長等
                            '中央・東線段
                            XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                            'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXX殿
                            XlsReport1.Cell("C14").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 27.0, 2.5)
                            XlsReport1.Cell("C14").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 27.0, 3.5)
                            XlsReport1.Cell("C15").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("C15").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                        End If

                        '---------------------------
                        '3.商号又は名称
                        '---------------------------
                        If Nz(dvCompanyData.Item(0)("CorporatePrivate"), 0) = 1 Then
                            XlsReport1.Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dvCompanyData.Item(0)("TRN"), Nothing), Nz(dvCompanyData.Item(0)("CorporateType"), 0), Nz(dvCompanyData.Item(0)("CorporateTypePos"), 1), 1)
                        Else
                            XlsReport1.Cell("**商号又は名称").Value = Nz(dvCompanyData.Item(0)("TRN"), "")
                        End If

                        '----------------------
                        '4.営業者の住所及び氏名
                        XlsReport1.Cell("**役職").Value = Nz(dvApplicantData.Item(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**氏名").Value = Nz(dvApplicantData.Item(0)("NM"), "")

                        ' Slot numbering restarts for the new page; the office being processed is
                        ' written into slot 1.
                        intOfficeSeqNo = 1
                    End If
                    '----------------
                    '5.事務所の名称
                    '20200903 出力情報の幅をオーバーする場合、一字ずつ次のセルに振り分けるよう変更
                    Dim strOfficeNM As String = Nz(dvOfficeData.Item(0)("OfficeNM"), "")

                    ' The office name is split at nine characters, e.g. a 12-character name puts 9
                    ' into _名称1 and 3 into _名称2; a name of nine or fewer leaves _名称2 untouched,
                    ' and anything past nine all goes into the second cell.
                    If Not strOfficeNM.Length > 9 Then
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_名称1").Value = strOfficeNM.Substring(0, strOfficeNM.Length)
                    Else
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_名称1").Value = strOfficeNM.Substring(0, 9)
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_名称2").Value = strOfficeNM.Substring(9, strOfficeNM.Length - 9)
                    End If

                    '----------------
                    '6.事務所の所在地
                    XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_郵便番号").Value = "〒" & Nz(dvOfficeData.Item(0)("ZipCD"), "")

                    '県・市の取得
                    '県名追記　20190401
                    dvOfficeRegionData = clsApp.GetCityCDData(Nz(dvOfficeData.Item(0)("CityCD"), 0))

                    '20200707 出力情報の幅をオーバーする場合、一字ずつ次のセルに振り分けるよう変更
                    Dim addrString As String = Nz(dvOfficeRegionData.Item(0)("PrefName1"), "") & Nz(dvOfficeRegionData.Item(0)("PrefName2"), "") & Nz(dvOfficeRegionData.Item(0)("PrefName3"), "")
                    ' The address is built from the three prefecture name parts of the city record
                    ' followed by Address1 and Address2; null parts become empty strings.
                    addrString = addrString & Nz(dvOfficeData.Item(0)("Address1"), "") & Nz(dvOfficeData.Item(0)("Address2"), "")

                    ' The address is spread over three cells of 15 characters, e.g. a 40-character
                    ' address gives 15, 15 and 10; everything past 30 characters goes into the
                    ' third cell, however long.
                    If Not addrString.Length > 15 Then
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_所在地1").Value = addrString.Substring(0, addrString.Length)
                    ElseIf addrString.Length > 15 And addrString.Length <= 30 Then
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_所在地1").Value = addrString.Substring(0, 15)
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_所在地2").Value = addrString.Substring(15, addrString.Length - 15)
                    ElseIf addrString.Length > 30 Then
                        ' Substring(15, 15) is safe here because this branch only runs when the
                        ' length exceeds 30.
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_所在地1").Value = addrString.Substring(0, 15)
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_所在地2").Value = addrString.Substring(15, 15)
                        XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_所在地3").Value = addrString.Substring(30, addrString.Length - 30)
                    End If

                    '----------------
                    '7.主任者の数
                    dvOfficeTradingBelongNumData = clsApp.GetOfficeTradingBelongNumData(dvOfficeData.Item(0)("OfficeCD"))
                    ' The count is the first column of the first row returned for this office's
                    ' OfficeCD; a null value prints as empty.
                    XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_主任者の数").Value = Nz(dvOfficeTradingBelongNumData.Item(0).Item(0), "")

                    '----------------
                    '8.従事する者の数
                    '---合算------------------------------------------------------
                    dvOfficeBelongNumData = clsApp.GetOfficeBelongNumData(dvOfficeData.Item(0)("OfficeCD"))
                    ' The staff count is taken the same way, from the first column of the first
                    ' row for the office code.
                    XlsReport1.Cell("**事務所" & intOfficeSeqNo & "_従事する者の数").Value = Nz(dvOfficeBelongNumData.Item(0).Item(0), "")

                    ' Advancing after each office means the page-break check at the loop top sees
                    ' 6 only when a further office needs a slot.
                    intOfficeSeqNo += 1
                Next
            End Using

            'シートの終了
            XlsReport1.Page.End()

            'レポートの終了
            XlsReport1.Report.End()

            ' The document is handed to the caller only when the report component reports no
            ' error; otherwise the generated output is not returned.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Errors are reported with the stack trace in resume-next mode, so the caller only
            ' sees the False result and decides what to do next.
            Call gErrMsg("clsPrintDocment - PrintXlsA10", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function
#End Region

End Class
