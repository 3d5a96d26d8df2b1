' Builds the filled-in B05 change notification from an Excel template and hands the finished
' document back through a ByRef argument. PrintXlsB05 reads its print options from gPrtOption and
' opens the template. It then writes, in order, the submission date, the addressee, the applicant
' block, the split-up license number and one group of cells per change record. The addressee is a
' bureau head or the governor, with double lines over the rows not chosen. Every cell write goes
' to the page opened at the start, so the start calls must come first and the end calls last. Any
' exception or report error yields False and no document.
Imports AdvanceSoftware.VBReport8

Imports GrapeCity.Win.MultiRow
Imports System.IO
Imports System.Globalization

Imports System.Data.SqlClient
Partial Public Class clsPrintDocment

#Region "B05　変更届"


    ''' <summary>
    ''' Returns True and sets objDocument only when the report finishes with no error. lngCompanyCD
    ''' selects the license holder and company rows, strFileName names both the template and its
    ''' margin row, and lngID selects the change records. A print cancel or any exception returns
    ''' False and leaves objDocument unchanged.
    ''' </summary>
    Public Function PrintXlsB05(ByRef objDocument As Document,
                            ByVal lngCompanyCD As Long, ByVal strFileName As String,
                            ByVal lngID As Long) As Boolean
        Try
            Dim dvCompany As DataView
            Dim dvAddress As DataView
            Dim dvApplicant As DataView
            Dim dvModSelect As DataView
            Dim dvZip As DataView
            Dim arrValue = New ArrayList
            Dim arrInput = New ArrayList
            ' The print options are copied once into locals, so the form is built from the
            ' gPrtOption values as they stood when the call began.
            Dim intCopies As Integer = gPrtOption.intPrintCopies
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' The default template path is gstrFromFilePath, then strFileName, then ".xls". A
            ' non-empty user layout name replaces the whole path with one under the user form
            ' folder, and strFileName is then used only for the margin lookup.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If (Not gPrtOption.strUserLayoutName = String.Empty) Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            ' Start opens the report, File loads the template, and Page.Start opens Sheet1, which
            ' every Cell call below writes into. Page.End and Report.End at the bottom close them
            ' in reverse order.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            'マージン設定
            Using clsApplication As New clsApplication
                ' Margins come from the document-table row keyed by strFileName, even when a user
                ' layout has replaced the template.
                Dim dvTB As DataRow = clsApplication.GetTBDocData(strFileName)
                setMargin(dvTB)

            End Using

            '■提出日年月日設定
            If Not IsDBNull(dateAddDate) Then
                ' An unset submission date arrives as Date.MinValue, and the four date cells are
                ' then not written at all.
                If dateAddDate <> DateTime.MinValue Then

                    Dim strInputDate As Date = mclsCP.gvarNullToEmpty(dateAddDate)
                    Dim strOutputDate As String = String.Empty
                    ' A ja-JP culture whose calendar is JapaneseCalendar makes "gg" yield the era
                    ' name and "yy" the two-digit year within that era. Year, month and day are
                    ' turned into integers, so an era year of "05" is written as 5 and a month of
                    ' "03" as 3.
                    Dim provider As New CultureInfo("ja-JP", True)
                    provider.DateTimeFormat.Calendar = New JapaneseCalendar()

                    XlsReport1.Cell("**提出日_元号").Value = strInputDate.ToString("gg", provider)
                    XlsReport1.Cell("**提出日_年").Value = CInt(strInputDate.ToString("yy", provider))
                    XlsReport1.Cell("**提出日_月").Value = CInt(strInputDate.ToString("MM", provider))
                    XlsReport1.Cell("**提出日_日").Value = CInt(strInputDate.ToString("dd", provider))

                End If
            End If

            ' This second clsApplication serves every remaining database read and is disposed
            ' before the page and report are ended.
            Using clsApplication As New clsApplication
                '■宛先設定
                dvAddress = clsApplication.GetLicenseHolderData(lngCompanyCD)

                ' Cancel is checked only here, after the addressee read; the later reads and cell
                ' writes are not interrupted by it.
                If gPrintCancel Then Return False

                ' Stays False when RegionalBureauCD is null or 0, which sends the form to the
                ' governor path below.
                Dim blnPrintLHName As Boolean = False

                '2015/11/20 官契、建設の印字俳諧と両立対応（ここから）


                If Not IsDBNull(dvAddress(0)("RegionalBureauCD")) Then
                    ' dvAddress(0) is read without a row-count check. An empty view throws, and
                    ' the Catch then returns False.
                    If Not dvAddress(0)("RegionalBureauCD") = 0 Then
                        ' Codes other than 1 take this branch and rule D12 and D13. Code 1 takes
                        ' the Else, which rules D11 and D13 instead. Each of the three addressee
                        ' paths therefore leaves exactly one of D11, D12 and D13 without lines.
                        If Not dvAddress(0)("RegionalBureauCD") = 1 Then
                            ' Only code 10 prints the bureau name exactly as stored; every other
                            ' code in this branch gets "長" appended to it.
                            If Not dvAddress(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvAddress(0)("RegionalBureauNM")) & "長"
                            ElseIf dvAddress(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvAddress(0)("RegionalBureauNM"))
                            End If

                            ' Each pair of AddLine calls draws two parallel horizontal lines, at
                            ' heights 2.5 and 3.5, across the cell from the first x value to the
                            ' second. D13 is ruled from x 20 in both bureau paths.
                            XlsReport1.Cell("D12").Drawing.AddLine(1, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("D12").Drawing.AddLine(1, 0, 3.5, 30, 3.5)
                            XlsReport1.Cell("D13").Drawing.AddLine(1, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("D13").Drawing.AddLine(1, 20, 3.5, 30, 3.5)

                            ' Setting the flag stops the governor block below from overwriting the
                            ' bureau cell and ruling a third row.
                            blnPrintLHName = True
                        Else
                            ' Code 1 prints the bureau name without the suffix that the branch
                            ' above adds.
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvAddress(0)("RegionalBureauNM"))
                            XlsReport1.Cell("D11").Drawing.AddLine(1, 5, 2.5, 30, 2.5)
                            XlsReport1.Cell("D11").Drawing.AddLine(1, 5, 3.5, 30, 3.5)

                            XlsReport1.Cell("D13").Drawing.AddLine(1, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("D13").Drawing.AddLine(1, 20, 3.5, 30, 3.5)

                            blnPrintLHName = True
                        End If
                    End If
                End If

                ' On the governor path, the license holder name goes into the governor cell and
                ' the bureau cell gets the generic title text. D11 is ruled only over x 2 to 27,
                ' and D12 is ruled over its full span.
                If Not blnPrintLHName Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvAddress(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("D11").Drawing.AddLine(1, 2, 2.5, 27, 2.5)
                    XlsReport1.Cell("D11").Drawing.AddLine(1, 2, 3.5, 27, 3.5)

                    XlsReport1.Cell("D12").Drawing.AddLine(1, 0, 2.5, 30, 2.5)
                    XlsReport1.Cell("D12").Drawing.AddLine(1, 0, 3.5, 30, 3.5)
                End If
                '2015/11/20 官契、建設の印字俳諧と両立対応（ここまで）

                '■許可者
                dvCompany = clsApplication.GetCompanyData(lngCompanyCD)
                ' dvCompany(0) is read without a row-count check, so a company row must exist for
                ' lngCompanyCD or the Catch returns False.
                Dim strTrn As String = String.Empty
                Dim strTrnKana As String = String.Empty

                ' If CorporatePrivate is null, both trade-name strings stay empty. Value 1 builds
                ' the name with TrnEditAldevo from the corporate type and its position; the last
                ' argument is 1 for the name and 2 for the reading. The reading is converted to
                ' narrow (half-width) characters in both cases.
                If Not IsDBNull(dvCompany(0)("CorporatePrivate")) Then
                    If Nz(dvCompany(0)("CorporatePrivate"), "") = 1 Then
                        strTrn = TrnEditAldevo(Nz(dvCompany(0)("TRN"), Nothing), Nz(dvCompany(0)("CorporateType"), 0), Nz(dvCompany(0)("CorporateTypePos"), 1), 1)
                        strTrnKana = StrConv(TrnEditAldevo(Nz(dvCompany(0)("TRNKana"), Nothing), Nz(dvCompany(0)("CorporateType"), 0), Nz(dvCompany(0)("CorporateTypePos"), 1), 2), vbNarrow)
                    Else
                        strTrn = Nz(dvCompany(0)("TRN"), "")
                        strTrnKana = StrConv(Nz(dvCompany(0)("TRNKana"), ""), vbNarrow)
                    End If
                End If

                '■申請者
                If blnApplicant Then

                    ' The applicant block looks up gCompanyInfo.lngCompanyCD, not the lngCompanyCD
                    ' argument. It reuses dvAddress, whose addressee row has already been written
                    ' out.
                    dvAddress = clsApplication.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)
                    dvApplicant = clsApplication.GetApplicantData(gCompanyInfo.lngCompanyCD, True)
                    ' This name can be replaced later by a trade-name change record, because the
                    ' change loop runs after this block.
                    XlsReport1.Cell("**申請者_商号又は名称").Value = strTrn
                    If dvAddress.Count > 0 Then
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(dvAddress(0)("ApplicantZipCD"), "")
                        Dim c_strposition As String = Nz(dvAddress(0)("PrefName1"), "") & Nz(dvAddress(0)("PrefName2"), "") & Nz(dvAddress(0)("PrefName3"), "") & Nz(dvAddress(0)("ApplicantAddress"), "")

                        If (c_strposition.Length) <= 20 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = c_strposition.Substring(0, c_strposition.Length)
                        ElseIf (c_strposition.Length) > 20 And (c_strposition.Length) <= 40 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = c_strposition.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = c_strposition.Substring(20, (c_strposition.Length) - (20))
                        ElseIf (c_strposition.Length) > 40 And (c_strposition.Length) <= 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = c_strposition.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = c_strposition.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = c_strposition.Substring(40, (c_strposition.Length) - (40))
                        ElseIf (c_strposition.Length) > 60 Then
                            ' Beyond 60 characters, the fourth line takes all of the rest with no
                            ' limit, so a 75-character address puts 15 characters there.
                            XlsReport1.Cell("**申請者_所在地1").Value = c_strposition.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = c_strposition.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = c_strposition.Substring(40, 20)
                            XlsReport1.Cell("**申請者_所在地4").Value = c_strposition.Substring(60, (c_strposition.Length) - (60))
                        End If

                        XlsReport1.Cell("**申請者_TEL").Value = Nz(dvAddress(0)("TEL"), "")
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(dvAddress(0)("FAX"), "")

                    End If

                    ' Only the first applicant row supplies the title and name; any further rows
                    ' are ignored.
                    If dvApplicant.Count > 0 Then
                        '２０１５／１１／１８変更
                        XlsReport1.Cell("**申請者_役職").Value = Nz(dvApplicant(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(dvApplicant(0)("NM"), "")

                    End If

                End If
                '■届出時免許証番号設定
                Dim intLicenseNumber1 As Integer = Nz(dvCompany(0)("LicenseNumber1"), "").Length
                Dim intLicenseNumber2 As Integer = Nz(dvCompany(0)("LicenseNumber2"), "").Length
                Dim intLicenseNumber3 As Integer = Nz(dvCompany(0)("LicenseNumber3"), "").Length

                ' Each license-number part is spread one character per cell, right-aligned, with 0
                ' in the unused leading cells. A one-character LicenseNumber1 such as "7" writes 0
                ' and "7". Any other length, including empty, leaves both cells unwritten.
                If intLicenseNumber1 = 1 Then '1桁
                    XlsReport1.Cell("**届出時の免許証番号1").Value = 0
                    XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(dvCompany(0)("LicenseNumber1"), "").Substring(0, 1)

                ElseIf intLicenseNumber1 = 2 Then '2桁
                    XlsReport1.Cell("**届出時の免許証番号1").Value = Nz(dvCompany(0)("LicenseNumber1"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(dvCompany(0)("LicenseNumber1"), "").Substring(1, 1)
                End If

                ' The second part follows the same rule for cells 3 and 4.
                If intLicenseNumber2 = 1 Then '1桁
                    XlsReport1.Cell("**届出時の免許証番号3").Value = 0
                    XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(dvCompany(0)("LicenseNumber2"), "").Substring(0, 1)

                ElseIf intLicenseNumber2 = 2 Then '2桁
                    XlsReport1.Cell("**届出時の免許証番号3").Value = Nz(dvCompany(0)("LicenseNumber2"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(dvCompany(0)("LicenseNumber2"), "").Substring(1, 1)
                End If

                ' The third part fills cells 5 to 10 the same way, so "1234" writes 0, 0, 1, 2, 3
                ' and 4. A length of 0 or above 6 matches no Case and leaves all six cells
                ' unwritten.
                Select Case intLicenseNumber3
                    Case 6 '6桁
                        XlsReport1.Cell("**届出時の免許証番号5").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(4, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(5, 1)

                    Case 5 '5桁
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(4, 1)

                    Case 4 '4桁
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(3, 1)

                    Case 3 '3桁
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(2, 1)

                    Case 2 '２桁
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(1, 1)

                    Case 1 '1桁
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号9").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany(0)("LicenseNumber3"), "").Substring(0, 1)

                End Select

                '■情報取得
                dvModSelect = clsApplication.GetDocData(lngID)

                '■適用日設定はクエリより実施

                Dim strModtype As String
                ' dvModSelect holds the change records for lngID in the order the query returns
                ' them. When two rows share a Modtype, the later row overwrites the same cells.
                Dim intDocDCnt As Integer = dvModSelect.Count

                For DCnt = 0 To intDocDCnt - 1
                    strModtype = Nz(dvModSelect(DCnt)("Modtype"), "")
                    ' Modtype values other than 41, 42 and 43 reach Case Else and write nothing.
                    Select Case strModtype
                        Case 41 '商号又は名称
                            ' Here Yobi5 and Yobi6 carry the after and before readings. The Yobi
                            ' columns hold different data under each Modtype, as the other cases
                            ' show.
                            XlsReport1.Cell("**商号_後_フリガナ").Value = Nz(dvModSelect(DCnt)("Yobi5"), "")
                            XlsReport1.Cell("**商号_後").Value = Nz(dvModSelect(DCnt)("AftMod"), "")
                            XlsReport1.Cell("**商号_前_フリガナ").Value = Nz(dvModSelect(DCnt)("Yobi6"), "")
                            XlsReport1.Cell("**商号_前").Value = Nz(dvModSelect(DCnt)("BefMod"), "")
                            ' Change dates use the same era conversion as the submission date, but
                            ' only the year is made an integer. Month and day are written as
                            ' two-digit strings such as "03".
                            If Not IsDBNull(dvModSelect(DCnt)("EntryDate")) Then
                                Dim inputDate As Date = mclsCP.gvarNullToEmpty(dvModSelect(DCnt)("EntryDate"))
                                Dim outputDate As String = String.Empty

                                Dim provider As New CultureInfo("ja-JP", True)
                                provider.DateTimeFormat.Calendar = New JapaneseCalendar()

                                XlsReport1.Cell("**商号_変更日_元号").Value = inputDate.ToString("gg", provider)
                                XlsReport1.Cell("**商号_変更日_年").Value = CInt(inputDate.ToString("yy", provider))
                                XlsReport1.Cell("**商号_変更日_月").Value = inputDate.ToString("MM", provider)
                                XlsReport1.Cell("**商号_変更日_日").Value = inputDate.ToString("dd", provider)

                            End If
                            ' Because this loop runs after the applicant block, the new name from
                            ' the record replaces strTrn in the applicant cell.
                            If blnApplicant Then
                                XlsReport1.Cell("**申請者_商号又は名称").Value = Nz(dvModSelect(DCnt)("AftMod"), "")
                            End If

                        ' For this type the readings come from Yobi4 (after) and Yobi3 (before),
                        ' the reverse of the column order used in the trade-name case.
                        Case 42 '役員氏名
                            XlsReport1.Cell("**氏名_後_フリガナ").Value = Nz(dvModSelect(DCnt)("Yobi4"), "")
                            XlsReport1.Cell("**氏名_後").Value = Nz(dvModSelect(DCnt)("AftMod"), "")
                            XlsReport1.Cell("**氏名_前_フリガナ").Value = Nz(dvModSelect(DCnt)("Yobi3"), "")
                            XlsReport1.Cell("**氏名_前").Value = Nz(dvModSelect(DCnt)("BefMod"), "")
                            If Not IsDBNull(dvModSelect(DCnt)("EntryDate")) Then
                                Dim inputDate As Date = mclsCP.gvarNullToEmpty(dvModSelect(DCnt)("EntryDate"))
                                Dim outputDate As String = String.Empty

                                Dim provider As New CultureInfo("ja-JP", True)
                                provider.DateTimeFormat.Calendar = New JapaneseCalendar()

                                XlsReport1.Cell("**氏名_変更日_元号").Value = inputDate.ToString("gg", provider)
                                XlsReport1.Cell("**氏名_変更日_年").Value = CInt(inputDate.ToString("yy", provider))
                                XlsReport1.Cell("**氏名_変更日_月").Value = inputDate.ToString("MM", provider)
                                XlsReport1.Cell("**氏名_変更日_日").Value = inputDate.ToString("dd", provider)

                            End If
                            If blnApplicant Then
                                ' The new officer name from the record replaces the name written
                                ' from dvApplicant earlier.
                                XlsReport1.Cell("**申請者_氏名").Value = Nz(dvModSelect(DCnt)("AftMod"), "")
                            End If

                        Case 43 '本店の所在地

                            ' Yobi2 holds the city code, with 0 when null, used to look up the
                            ' prefecture and city names. dvZip(0) is read unchecked, so the code
                            ' must match a row.
                            dvZip = clsApplication.GetCityCDData(Nz(dvModSelect(DCnt)("Yobi2"), 0))
                            ' The new address joins the prefecture, city, AftMod and Yobi7; the
                            ' old address is taken whole from Yobi6.
                            XlsReport1.Cell("**所在地_後").Value = Nz(dvZip(0)("PrefName1"), "") & Nz(dvZip(0)("CityName"), "") & Nz(dvModSelect(DCnt)("AftMod"), "") & Nz(dvModSelect(DCnt)("Yobi7"), "")
                            XlsReport1.Cell("**所在地_前").Value = Nz(dvModSelect(DCnt)("Yobi6"), "")
                            If Not IsDBNull(dvModSelect(DCnt)("EntryDate")) Then
                                Dim inputDate As Date = mclsCP.gvarNullToEmpty(dvModSelect(DCnt)("EntryDate"))
                                Dim outputDate As String = String.Empty

                                Dim provider As New CultureInfo("ja-JP", True)
                                provider.DateTimeFormat.Calendar = New JapaneseCalendar()

                                XlsReport1.Cell("**所在地_変更日_元号").Value = inputDate.ToString("gg", provider)
                                XlsReport1.Cell("**所在地_変更日_年").Value = CInt(inputDate.ToString("yy", provider))
                                XlsReport1.Cell("**所在地_変更日_月").Value = inputDate.ToString("MM", provider)
                                XlsReport1.Cell("**所在地_変更日_日").Value = inputDate.ToString("dd", provider)

                            End If
                            ' With applicant printing on, the postal code, address lines, TEL and
                            ' FAX are rebuilt from this record, overwriting what the head-office
                            ' lookup wrote. Yobi1 is the postal code, Yobi3 the street part, and
                            ' Yobi4 and Yobi5 the TEL and FAX.
                            If blnApplicant Then
                                XlsReport1.Cell("**申請者_郵便番号").Value = Nz(dvModSelect(DCnt)("Yobi1"), "")
                                dvZip = clsApplication.GetCityCDData(Nz(dvModSelect(DCnt)("Yobi2"), 0))
                                Dim c_strposition As String = Nz(dvZip(0)("PrefName1"), "") & Nz(dvZip(0)("CityName"), "") & Nz(dvModSelect(DCnt)("Yobi3"), "")

                                If (c_strposition.Length) <= 20 Then
                                    XlsReport1.Cell("**申請者_所在地1").Value = c_strposition.Substring(0, c_strposition.Length)
                                ElseIf (c_strposition.Length) > 20 And (c_strposition.Length) <= 40 Then
                                    XlsReport1.Cell("**申請者_所在地1").Value = c_strposition.Substring(0, 20)
                                    XlsReport1.Cell("**申請者_所在地2").Value = c_strposition.Substring(20, (c_strposition.Length) - (20))
                                ElseIf (c_strposition.Length) > 40 And (c_strposition.Length) <= 60 Then
                                    XlsReport1.Cell("**申請者_所在地1").Value = c_strposition.Substring(0, 20)
                                    XlsReport1.Cell("**申請者_所在地2").Value = c_strposition.Substring(20, 20)
                                    XlsReport1.Cell("**申請者_所在地3").Value = c_strposition.Substring(40, (c_strposition.Length) - (40))

                                ElseIf (c_strposition.Length) > 60 Then
                                    XlsReport1.Cell("**申請者_所在地1").Value = c_strposition.Substring(0, 20)
                                    XlsReport1.Cell("**申請者_所在地2").Value = c_strposition.Substring(20, 20)
                                    XlsReport1.Cell("**申請者_所在地3").Value = c_strposition.Substring(40, 20)
                                    XlsReport1.Cell("**申請者_所在地4").Value = c_strposition.Substring(60, (c_strposition.Length) - (60))
                                End If

                                XlsReport1.Cell("**申請者_TEL").Value = Nz(dvModSelect(DCnt)("Yobi4"), "")
                                XlsReport1.Cell("**申請者_FAX").Value = Nz(dvModSelect(DCnt)("Yobi5"), "")

                            End If

                        Case Else
                    End Select
                Next

            End Using
            ' The page and report are closed only after the Using block has disposed its
            ' clsApplication. ErrorNo then decides whether the built document is handed back.
            XlsReport1.Page.End()
            XlsReport1.Report.End()
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' The failure is logged with its stack trace in resume-next mode and turned into
            ' False, so the caller sees a failed print rather than an exception.
            gErrMsg("clsPrintDocment - PrintXlsB05", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try
    End Function
#End Region

End Class
