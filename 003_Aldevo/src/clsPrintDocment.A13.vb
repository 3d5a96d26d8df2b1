' Fills an Excel-template report through VBReport8 with the offices listed in dtOfficeTitle,
' placing up to five offices per page in the numbered slots "事項1" to "事項5". Company and applicant
' data are read once, each office's data and city are looked up per row, and long texts are split
' into fixed-width chunks across numbered cells. When a sixth office arrives, the footer fields
' (pledge date, company name, title, name) are written, the page is ended and a new page is
' started with margins reapplied. The last page gets its footer after the loop. The finished
' document is handed back through objDocument only if VBReport reports no error.
Imports System.Data.OleDb
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    Public Function PrintXlsA13(ByRef objDocument As Document,
                            ByVal lngCompanyCD As Long,
                            strFileName As String,
                           ByVal dtOfficeTitle As DataTable) As Boolean
        Dim OleDbConn As New OleDbConnection

        Dim dtadapter As New OleDbDataAdapter
        Dim sqlstr As String = String.Empty
        Dim dsCompany As New DataSet
        Dim dsApplicantData As New DataSet
        Dim dsOfficeData As New DataSet
        Dim dsCity As New DataSet

        Try
            Dim dvData As DataView
            Dim dvApplicant As DataView
            Dim dvOffice As DataView
            Dim dvCity As DataView
            Dim arPage As New ArrayList
            Dim arMargin As New ArrayList
            Dim intCopies As Integer = gPrtOption.intPrintCopies
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            Dim intOfficeUpNum As Integer = 1
            ' The shared flag is cleared on every call, so it does not stay set after this print.
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            ' The template is strFileName plus ".xls" under gstrFromFilePath, unless a user layout
            ' name is set, which replaces the whole path.
            XlsReport1.FileName = (gstrFromFilePath & strFileName & ".xls")

            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            'ページ開始
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")
            '定型文データ読込
            Using clsDoc As New clsApplication
                ' Margins come from the form's stored document data and are applied to the current
                ' page, so the same call is repeated after each page break.
                setMargin(clsDoc.GetTBDocData(strFileName))

                'データ取得
                dvData = clsDoc.GetCompanyData(lngCompanyCD)

                dvApplicant = clsDoc.GetApplicantData(lngCompanyCD, True)

                ' A cancel requested through gPrintCancel stops the job after the data fetch,
                ' before any cell is filled.
                If gPrintCancel = True Then Return False

                '役職、氏名(余白部分)
                Dim info As New Globalization.CultureInfo("ja-JP", True)
                info.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                For i As Integer = 0 To dtOfficeTitle.Rows.Count - 1
                    dvOffice = clsDoc.GetOfficeData(dtOfficeTitle.Rows(i)("ID"))
                    ' Slots run 1 to 5, so the check fires before the sixth office. For example,
                    ' with 7 offices, offices 1 to 5 fill page 1, office 6 closes it and is placed
                    ' in slot 1 of page 2, and office 7 goes in slot 2.
                    If intOfficeUpNum >= 6 Then
                        ' #12:00:00 AM# equals the default Date value, so an unset pledge date
                        ' leaves the four date cells empty.
                        If dateAddDate <> #12:00:00 AM# Then
                            XlsReport1.Cell("**誓約元号").Value = gPrtOption.dateAddDate.ToString("gg", info)
                            XlsReport1.Cell("**誓約年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", info))
                            XlsReport1.Cell("**誓約月").Value = gPrtOption.dateAddDate.Month
                            XlsReport1.Cell("**誓約日").Value = gPrtOption.dateAddDate.Day

                        End If

                        ' When CorporatePrivate is 1, the name is built by TrnEditAldevo from TRN,
                        ' CorporateType (default 0) and CorporateTypePos (default 1). Otherwise
                        ' TRN is printed as is.
                        If Nz(dvData(0)("CorporatePrivate"), 0) = 1 Then
                            XlsReport1.Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dvData(0)("TRN"), Nothing), Nz(dvData(0)("CorporateType"), 0), Nz(dvData(0)("CorporateTypePos"), 1), 1)
                        Else
                            XlsReport1.Cell("**商号又は名称").Value = Nz(dvData(0)("TRN"), "")
                        End If

                        XlsReport1.Cell("**役職").Value = Nz(dvApplicant(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**氏名").Value = Nz(dvApplicant(0)("NM"), "")

                        '定型文データ読込
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")
                        setMargin(clsDoc.GetTBDocData(strFileName))
                        intOfficeUpNum = 1
                    End If
                    ' The office name is split after 10 characters. A 13-character name puts 10 in
                    ' 事務所名1 and 3 in 事務所名2, and anything past 20 still goes wholly into the second
                    ' cell.
                    Dim strOfficeName As String = Nz(dvOffice(0)("OfficeNM"), "")
                    If strOfficeName.Length > 10 Then
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_事務所名1").Value = strOfficeName.Substring(0, 10)
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_事務所名2").Value = strOfficeName.Substring(10, strOfficeName.Length - 10)
                    Else
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_事務所名1").Value = strOfficeName.Substring(0, strOfficeName.Length)
                    End If

                    XlsReport1.Cell("**事項" & intOfficeUpNum & "_郵便番号").Value = "〒" & Nz(dvOffice(0)("ZipCD"), "")
                    ' CityCD falls back to 0 when null. The address is the three prefecture/city
                    ' name parts followed by Address1 and Address2.
                    dvCity = clsDoc.GetCityCDData(Nz(dvOffice(0)("CityCD"), 0))
                    Dim strAddress As String
                    strAddress = Nz(dvCity(0)("PrefName1"), "") & Nz(dvCity(0)("PrefName2"), "") & Nz(dvCity(0)("PrefName3"), "")
                    strAddress = strAddress & Nz(dvOffice(0)("Address1"), "") & Nz(dvOffice(0)("Address2"), "")

                    ' The address is cut into 15-character rows. A 37-character address gives
                    ' characters 0 to 14, 15 to 29, and the last 7 in 所在地3.
                    If strAddress.Length <= 15 Then
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_所在地1").Value = strAddress.Substring(0, strAddress.Length)
                    ElseIf strAddress.Length > 15 And strAddress.Length <= 30 Then
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_所在地1").Value = strAddress.Substring(0, 15)
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_所在地2").Value = strAddress.Substring(15, strAddress.Length - 15)
                    ElseIf strAddress.Length > 30 Then
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_所在地1").Value = strAddress.Substring(0, 15)
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_所在地2").Value = strAddress.Substring(15, 15)
                        XlsReport1.Cell("**事項" & intOfficeUpNum & "_所在地3").Value = strAddress.Substring(30, strAddress.Length - 30)
                    End If

                    ' For OwnerType 1 or below, only the owner is printed, taken from the
                    ' company's TRN. Contract details are printed only for higher owner types.
                    If dvOffice(0)("OwnerType") <= 1 Then
                        Dim strOwer As String = Nz(dvData(0)("TRN"), "")
                        Dim intCool As Integer = 1
                        ' The text is written in 7-character chunks into 所有者1 to 所有者10. A
                        ' 16-character name fills 7, 7 and 2. At cell 10 any remainder is dropped,
                        ' so at most 70 characters appear. An empty name still writes "" into cell
                        ' 1.
                        Do Until intCool > 10
                            XlsReport1.Cell("**事項" & intOfficeUpNum & "_所有者" & intCool).Value = Mid(strOwer, 1, 7)
                            If strOwer.Length > 7 Then
                                strOwer = strOwer.Substring(7)
                                intCool = intCool + 1
                            Else
                                intCool = 11
                            End If

                        Loop

                    Else
                        '所有者
                        Dim strOwer As String = Nz(dvOffice(0)("Owner"), "")
                        Dim intCool As Integer = 1
                        ' An empty owner writes no owner cells at all, unlike the branch above.
                        If strOwer.Length <> 0 Then

                            Do Until intCool > 10
                                XlsReport1.Cell("**事項" & intOfficeUpNum & "_所有者" & intCool).Value = Mid(strOwer, 1, 7)
                                If strOwer.Length > 7 Then
                                    strOwer = strOwer.Substring(7)
                                    intCool = intCool + 1
                                Else
                                    intCool = 11
                                End If

                            Loop
                            ' The counter is reset because the partner and usage loops below reuse
                            ' intCool from 1.
                            intCool = 1

                        End If

                        '契約相手
                        Dim strOppo As String = Nz(dvOffice(0)("CountractPartner"), "")
                        If (strOppo.Length <> 0) Then

                            ' The partner name goes in 5-character chunks into up to 6 cells, so
                            ' at most 30 characters appear.
                            Do Until intCool > 6
                                XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約相手" & intCool).Value = Mid(strOppo, 1, 5)
                                If strOppo.Length > 5 Then
                                    strOppo = strOppo.Substring(5)
                                    intCool = intCool + 1
                                Else
                                    intCool = 7
                                End If

                            Loop
                            intCool = 1

                        End If


                        '契約日(和暦分割)
                        If Not IsDBNull(dvOffice(0)("ContractDate")) Then
                            ' Each date is split by AdToJc into two cells, using third argument 3
                            ' for cell 1 and 1 for cell 2. The Date.MinValue fallback is never
                            ' used here because of the DBNull check above.
                            XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約日" & 1).Value = AdToJc(Nz(dvOffice(0)("ContractDate"), Date.MinValue), 1, 3)
                            XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約日" & 2).Value = AdToJc(Nz(dvOffice(0)("ContractDate"), Date.MinValue), 1, 1)
                        End If

                        '契約期間(和暦分割)

                        If Not IsDBNull(dvOffice(0)("ContractFrom")) Then
                            XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約期間" & 1).Value = AdToJc(Nz(dvOffice(0)("ContractFrom"), Date.MinValue), 1, 3)
                            ' "から" (from) and "まで" (until) are appended to the second part of the
                            ' start and end dates.
                            XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約期間" & 2).Value = AdToJc(Nz(dvOffice(0)("ContractFrom"), Date.MinValue), 1, 1) & "から"
                        End If
                        If Not IsDBNull(dvOffice(0)("ContractTo")) Then
                            XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約期間" & 3).Value = AdToJc(Nz(dvOffice(0)("ContractTo"), Date.MinValue), 1, 3)
                            XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約期間" & 4).Value = AdToJc(Nz(dvOffice(0)("ContractTo"), Date.MinValue), 1, 1) & "まで"
                        End If

                        If Not IsDBNull(dvOffice(0)("AutoUpdate")) Then
                            ' Only a true AutoUpdate prints "自動更新". False or null leaves the cell
                            ' untouched.
                            If Nz(dvOffice(0)("AutoUpdate"), Nothing) = True Then
                                XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約期間更新").Value = "自動更新"
                            End If
                        End If

                        '契約形態（賃貸借、使用貸借、転貸等）
                        Select Case Nz(dvOffice(0)("OwnerType"), Nothing)
                            ' OwnerType 2, 3 and 4 print lease, loan for use and sublease. Any
                            ' other value blanks the cell.
                            Case 2
                                XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約形態").Value = "賃貸借"
                            Case 3
                                XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約形態").Value = "使用貸借"
                            Case 4
                                XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約形態").Value = "転貸借"
                            Case Else
                                XlsReport1.Cell("**事項" & intOfficeUpNum & "_契約形態").Value = ""
                        End Select

                        '用途

                        Dim strUsed As String = Nz(dvOffice(0)("Used"), "")
                        ' Usage is written in 6-character chunks into 用途1 and 用途2, even when
                        ' empty, so at most 12 characters appear.
                        Do Until intCool > 2
                            XlsReport1.Cell("**事項" & intOfficeUpNum & "_用途" & intCool).Value = Mid(strUsed, 1, 6)
                            If strUsed.Length > 6 Then
                                strUsed = strUsed.Substring(6)
                                intCool = intCool + 1
                            Else
                                intCool = 3
                            End If

                        Loop

                    End If
                    ' The slot advances for every office, whatever its owner type.
                    intOfficeUpNum = intOfficeUpNum + 1
                Next

                ' These footer fields belong to the final page, which the loop never closes. With
                ' no offices, a single page with only these fields is produced.
                If dateAddDate <> #12:00:00 AM# Then
                    XlsReport1.Cell("**誓約元号").Value = gPrtOption.dateAddDate.ToString("gg", info)
                    XlsReport1.Cell("**誓約年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", info))
                    XlsReport1.Cell("**誓約月").Value = gPrtOption.dateAddDate.Month
                    XlsReport1.Cell("**誓約日").Value = gPrtOption.dateAddDate.Day

                End If


                If Nz(dvData(0)("CorporatePrivate"), 0) = 1 Then
                    XlsReport1.Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dvData(0)("TRN"), Nothing), Nz(dvData(0)("CorporateType"), 0), Nz(dvData(0)("CorporateTypePos"), 1), 1)
                Else
                    XlsReport1.Cell("**商号又は名称").Value = Nz(dvData(0)("TRN"), "")
                End If

                XlsReport1.Cell("**役職").Value = Nz(dvApplicant(0)("ExecutiveNM"), "")
                XlsReport1.Cell("**氏名").Value = Nz(dvApplicant(0)("NM"), "")


            End Using

            'ページ終了
            XlsReport1.Page.End()

            ' ErrorNo is checked only after Report.End, so objDocument is assigned only for a
            ' fully closed report without errors.
            XlsReport1.Report.End()

            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

            'エラー処理
        Catch ex As Exception
            ' Any exception is passed to gErrMsg with its stack trace in errResumeNext mode, and
            ' the caller sees False.
            gErrMsg("clsPrintDocment - PrintXlsA13", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False

        Finally

        End Try
    End Function

End Class
