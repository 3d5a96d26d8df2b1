' Fills an Excel report template with one company's offices, placing them in numbered slots of
' five per page through the XlsReport1 engine. Company, applicant and user rows are looked up once
' through clsApplication, and then each office's row and its city row are looked up in turn.
' memNum is the slot counter shared across the loop. When a sixth office arrives, the current page
' gets its footer cells (date, company name, applicant, optional agent) and is closed, and a fresh
' page is started. After the loop, the last page gets the same footer, and the finished document
' is handed back through objDocument.
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Returns True, with objDocument set, only when the engine ends with no error. It returns
    ''' False when printing is cancelled, when the engine reports an error, or on any exception.
    ''' Each row of dtOfficeTitle must carry an "ID" column and fills exactly one slot.
    ''' </summary>
    Public Function PrintXlsA13_0(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal dtOfficeTitle As DataTable) As Boolean

        ' データビューを定義する
        Dim dvCompany As DataView
        Dim dvApplicant As DataView
        Dim dvOffice As DataView
        Dim dvUser As DataView
        Dim dvCity As DataView

        Dim objCnn As New OleDb.OleDbConnection
        Dim objCmd As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsRecover As New DataSet
        Dim dsCareer As New DataSet
        Dim dsCarrer As New DataSet
        Dim dsClaimCareer As New DataSet
        Dim dsDataSet As DataSet

        Dim dsCalenderDiary As DataSet
        Dim expendData As DataSet
        Dim dateData As DataSet
        Dim dsOffice As DataSet

        Try
            Dim arrCalender As New ArrayList
            Dim arrExpend As New ArrayList

            Dim intPrntCnt As Integer = CInt(gPrtOption.intPrintCopies)
            Dim dateAdd As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnApplyAgent As Boolean = gPrtOption.blnApplyAgent
            Dim blnNMOnlyPrt As Boolean = gPrtOption.blnNMOnlyPrt
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            ' Slot number on the current page, used in cell names as "**事項N_...". It stays between
            ' 1 and 5 while cells are written; reaching 6 triggers a page flush.
            Dim memNum As Integer = 1

            ' Clears the flag on the shared option object itself, so the change outlives this
            ' call.
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            ' By default the template is gstrFromFilePath plus the name plus ".xls". A non-empty
            ' user layout name replaces the whole path, using the user form folder instead.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' The report, the file output and the first page are started in this order before any
            ' cell is written. The matching Page.End and Report.End come after the Using block.
            XlsReport1.Report.Start()        '印刷開始
            XlsReport1.Report.File()         'ファイル出力開始
            XlsReport1.Page.Start("Sheet1", "1")

            Using objApp As New clsApplication

                ' Margins come from the document settings for strFileName. They are applied again
                ' whenever a new page is started in the loop.
                setMargin(objApp.GetTBDocData(strFileName))

                '帳票出力
                dvCompany = objApp.GetCompanyData(lngCompanyCD)

                dvUser = objApp.GetUserData(gPrtOption.lngUserInfoID)

                dvApplicant = objApp.GetApplicantData(lngCompanyCD, True)

                ' Cancellation is checked only once, after the company, user and applicant
                ' lookups; it is not checked inside the office loop.
                If gPrintCancel = True Then

                    Return False

                End If

                ' With JapaneseCalendar set, format "gg" yields the era name and "yy" the year
                ' within the era. For example, an era year of 5 formats as "05", and CInt turns it
                ' into 5.
                Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP", True)

                cultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                For i As Integer = 0 To dtOfficeTitle.Rows.Count - 1

                    dvOffice = objApp.GetOfficeData(dtOfficeTitle.Rows(i)("ID"))

                    ' Five slots are full, so the page is finished and a new one started before
                    ' this office is written. memNum goes back to 1, so this office lands in slot
                    ' 1. For example, 12 offices give pages holding 5, 5 and 2.
                    If memNum >= 6 Then

                        ' A Date compared with Nothing means its default value, so an unset add
                        ' date leaves the four date cells empty.
                        If dateAdd <> Nothing Then
                            XlsReport1.Cell("**誓約元号").Value = gPrtOption.dateAddDate.ToString("gg", cultureInfo)
                            XlsReport1.Cell("**誓約年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", cultureInfo))
                            XlsReport1.Cell("**誓約月").Value = gPrtOption.dateAddDate.Month
                            XlsReport1.Cell("**誓約日").Value = gPrtOption.dateAddDate.Day

                        End If

                        ' When CorporatePrivate is 1, the name is built by TrnEditAldevo from TRN,
                        ' CorporateType (default 0) and CorporateTypePos (default 1); otherwise
                        ' the raw TRN is printed.
                        If Nz(dvCompany(0)("CorporatePrivate"), 0) = 1 Then
                            XlsReport1.Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dvCompany(0)("TRN"), Nothing), Nz(dvCompany(0)("CorporateType"), 0), Nz(dvCompany(0)("CorporateTypePos"), 1), 1)
                        Else
                            XlsReport1.Cell("**商号又は名称").Value = Nz(dvCompany(0)("TRN"), "")
                        End If
                        XlsReport1.Cell("**役職").Value = Nz(dvApplicant(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**氏名").Value = Nz(dvApplicant(0)("NM"), "")
                        ' The agent cell is written only when the apply-agent option is on; this
                        ' value is not passed through Nz.
                        If blnApplyAgent Then
                            XlsReport1.Cell("**代理人氏名").Value = dvUser(0)("DaihyouNM")
                        End If
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        setMargin(objApp.GetTBDocData(strFileName))

                        memNum = 1

                    End If

                    Dim strOfficeNM As String

                    ' The code assumes the office lookup returns at least one row.
                    strOfficeNM = Nz(dvOffice(0)("OfficeNM"), "")

                    If strOfficeNM.Length <= 10 Then
                        XlsReport1.Cell("**事項" & memNum & "_事務所名1").Value = strOfficeNM.Substring(0, strOfficeNM.Length)
                    Else
                        XlsReport1.Cell("**事項" & memNum & "_事務所名1").Value = strOfficeNM.Substring(0, 10)
                        XlsReport1.Cell("**事項" & memNum & "_事務所名2").Value = strOfficeNM.Substring(10, strOfficeNM.Length - 10)
                    End If


                    XlsReport1.Cell("**事項" & memNum & "_郵便番号").Value = "〒" & Nz(dvOffice(0)("ZipCD"), "")

                    ' A missing CityCD becomes 0 before the city lookup.
                    dvCity = objApp.GetCityCDData(Nz(dvOffice(0)("CityCD"), 0))

                    Dim strAdr As String

                    ' The address is the three name parts from the city row followed by the
                    ' office's two address lines.
                    strAdr = Nz(dvCity(0)("PrefName1"), "") & Nz(dvCity(0)("PrefName2"), "") & Nz(dvCity(0)("PrefName3"), "")
                    strAdr = strAdr & Nz(dvOffice(0)("Address1"), "") & Nz(dvOffice(0)("Address2"), "")

                    ' The address is split 15/15/rest across three cells. For example, 34
                    ' characters give 15, 15 and 4; a text of exactly 30 fills two cells.
                    If strAdr.Length <= 15 Then
                        XlsReport1.Cell("**事項" & memNum & "_所在地1").Value = strAdr.Substring(0, strAdr.Length)
                    ElseIf strAdr.Length > 15 And strAdr.Length <= 30 Then
                        XlsReport1.Cell("**事項" & memNum & "_所在地1").Value = strAdr.Substring(0, 15)
                        XlsReport1.Cell("**事項" & memNum & "_所在地2").Value = strAdr.Substring(15, strAdr.Length - 15)
                    ElseIf strAdr.Length > 30 Then
                        XlsReport1.Cell("**事項" & memNum & "_所在地1").Value = strAdr.Substring(0, 15)
                        XlsReport1.Cell("**事項" & memNum & "_所在地2").Value = strAdr.Substring(15, 15)
                        XlsReport1.Cell("**事項" & memNum & "_所在地3").Value = strAdr.Substring(30, strAdr.Length - 30)
                    End If

                    ' When OwnerType is 1 or less, only the company's TRN is printed as owner. The
                    ' contract, partner and usage cells are written only in the other branch.
                    If dvOffice(0)("OwnerType") <= 1 Then
                        Dim strTRN As String = Nz(dvCompany(0)("TRN"), "")
                        Dim j As Integer = 1
                        ' Writes 7-character chunks into owner cells 1 to 10, stopping by jumping
                        ' j past 10 once the rest fits in one chunk. For example, 16 characters
                        ' give "7, 7, 2" in cells 1 to 3. Text beyond 70 characters is not
                        ' printed.
                        Do While j <= 10
                            XlsReport1.Cell("**事項" & memNum & "_所有者" & j).Value = Mid(strTRN, 1, 7)
                            If strTRN.Length > 7 Then
                                strTRN = strTRN.Substring(7)
                                j = j + 1
                            Else
                                j = 11
                            End If
                        Loop

                    Else
                        Dim strOwner As String = Nz(dvOffice(0)("Owner"), "")
                        Dim j As Integer = 1

                        ' The loop runs only for a non-empty owner, so no empty chunk is written
                        ' to cell 1.
                        If strOwner.Length <> 0 Then '修正　021119　所有者がいない場合ループさせないように
                            Do While j <= 10
                                XlsReport1.Cell("**事項" & memNum & "_所有者" & j).Value = Mid(strOwner, 1, 7)
                                If strOwner.Length > 7 Then
                                    strOwner = strOwner.Substring(7)
                                    j = j + 1
                                Else
                                    j = 11
                                End If
                            Loop
                            ' Resets j so the partner loop below starts at cell 1 even after the
                            ' owner loop advanced it.
                            j = 1
                        End If

                        Dim strCountractPartner As String = Nz(dvOffice(0)("CountractPartner"), "")

                        If strCountractPartner.Length <> 0 Then '修正　021119　契約相手がいない場合ループさせないように
                            ' The partner name goes in 5-character chunks into up to 6 cells, so
                            ' at most 30 characters are printed.
                            Do While j <= 6
                                XlsReport1.Cell("**事項" & memNum & "_契約相手" & j).Value = Mid(strCountractPartner, 1, 5)
                                If strCountractPartner.Length > 5 Then
                                    strCountractPartner = strCountractPartner.Substring(5)
                                    j = j + 1
                                Else
                                    j = 7
                                End If
                            Loop
                            j = 1
                        End If

                        ' Each present date is written into two cells, formatted by AdToJc with
                        ' third argument 3 and then 1. The second cell for the period start and
                        ' end gets "から" and "まで" appended.
                        If Not IsDBNull(dvOffice(0)("ContractDate")) Then
                            XlsReport1.Cell("**事項" & memNum & "_契約日1").Value = AdToJc(Nz(dvOffice(0)("ContractDate"), CDate(Nothing)), 1, 3)
                            XlsReport1.Cell("**事項" & memNum & "_契約日2").Value = AdToJc(Nz(dvOffice(0)("ContractDate"), CDate(Nothing)), 1, 1)

                        End If
                        If Not IsDBNull(dvOffice(0)("ContractFrom")) Then
                            XlsReport1.Cell("**事項" & memNum & "_契約期間1").Value = AdToJc(Nz(dvOffice(0)("ContractFrom"), CDate(Nothing)), 1, 3)
                            XlsReport1.Cell("**事項" & memNum & "_契約期間2").Value = AdToJc(Nz(dvOffice(0)("ContractFrom"), CDate(Nothing)), 1, 1) & "から"

                        End If
                        If Not IsDBNull(dvOffice(0)("ContractTo")) Then
                            XlsReport1.Cell("**事項" & memNum & "_契約期間3").Value = AdToJc(Nz(dvOffice(0)("ContractTo"), CDate(Nothing)), 1, 3)
                            XlsReport1.Cell("**事項" & memNum & "_契約期間4").Value = AdToJc(Nz(dvOffice(0)("ContractTo"), CDate(Nothing)), 1, 1) & "まで"

                        End If
                        ' Null is excluded first, and the cell is then filled only when the stored
                        ' value is true.
                        If Not IsDBNull(dvOffice(0)("AutoUpdate")) Then
                            If Nz(dvOffice(0)("AutoUpdate"), Nothing) Then
                                XlsReport1.Cell("**事項" & memNum & "_契約期間更新").Value = "自動更新"
                            End If
                        End If

                        ' OwnerType is held as a string and compared with the integer cases.
                        ' Values 2, 3 and 4 each map to a fixed label; any other value writes an
                        ' empty string.
                        Dim tResult As String = Nz(dvOffice(0)("OwnerType"), Nothing)

                        Select Case tResult
                            Case 2
                                XlsReport1.Cell("**事項" & memNum & "_契約形態").Value = "賃貸借"
                            Case 3
                                XlsReport1.Cell("**事項" & memNum & "_契約形態").Value = "使用貸借"
                            Case 4
                                XlsReport1.Cell("**事項" & memNum & "_契約形態").Value = "転貸借"
                            Case Else
                                XlsReport1.Cell("**事項" & memNum & "_契約形態").Value = ""
                        End Select

                        Dim strUsed As String = Nz(dvOffice(0)("Used"), "")

                        ' The usage text goes in 6-character chunks into two cells, so at most 12
                        ' characters are printed. An empty value writes "" to cell 1.
                        j = 1
                        Do While j <= 2
                            XlsReport1.Cell("**事項" & memNum & "_用途" & j).Value = Mid(strUsed, 1, 6)
                            If strUsed.Length > 6 Then
                                strUsed = strUsed.Substring(6)
                                j = j + 1
                            Else
                                j = 3
                            End If
                        Loop

                    End If

                    ' The slot advances after every office, whichever owner branch ran.
                    memNum = memNum + 1

                Next

                ' Writes the footer for the last page, which may hold fewer than five offices, the
                ' same way as at a page break. With no office rows, the single page gets only this
                ' footer.
                If dateAdd <> Nothing Then
                    XlsReport1.Cell("**誓約元号").Value = gPrtOption.dateAddDate.ToString("gg", cultureInfo)
                    XlsReport1.Cell("**誓約年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", cultureInfo))
                    XlsReport1.Cell("**誓約月").Value = gPrtOption.dateAddDate.Month
                    XlsReport1.Cell("**誓約日").Value = gPrtOption.dateAddDate.Day

                End If

                If Nz(dvCompany(0)("CorporatePrivate"), 0) = 1 Then
                    XlsReport1.Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dvCompany(0)("TRN"), Nothing), Nz(dvCompany(0)("CorporateType"), 0), Nz(dvCompany(0)("CorporateTypePos"), 1), 1)
                Else
                    XlsReport1.Cell("**商号又は名称").Value = Nz(dvCompany(0)("TRN"), "")
                End If
                XlsReport1.Cell("**役職").Value = Nz(dvApplicant(0)("ExecutiveNM"), "")
                XlsReport1.Cell("**氏名").Value = Nz(dvApplicant(0)("NM"), "")
                If blnApplyAgent Then
                    XlsReport1.Cell("**代理人氏名").Value = dvUser(0)("DaihyouNM")
                End If

            End Using

            ' The page and the report are closed after objApp has been disposed by the end of the
            ' Using block.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' The document is taken from the engine only when its error number reports no error.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            ' Only the stack trace is passed to the error handler, not the exception message.
            gErrMsg("clsPrintDocment - PrintXlsA13_0", ex.StackTrace, enmErrMsg.errResumeNext, "")

            Return False

        Finally

        End Try

    End Function


End Class
