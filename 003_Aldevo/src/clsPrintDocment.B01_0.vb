Option Explicit On

Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment
    ''' <summary>
    ''' Fills one change-notification sheet from the template. It returns True and puts the finished
    ''' document in objDocument only when the report engine ends without error. lngCompanyCD selects
    ''' the licence and company data, strFileName the template and margins, and lngID the change
    ''' rows. The remaining inputs come from gPrtOption and gCompanyInfo.
    ''' </summary>
    Public Function PrintXlsB01_0(ByRef objDocument As Document, lngCompanyCD As Long, strFileName As String, lngID As Long) As Boolean

        ' Each view is filled inside the second Using block and read only there. Rows are read by
        ' index (0), usually without a Count check, so an empty view throws at its first read and
        ' ends in the Catch with a False result. objSO and objPR1 are the exceptions; their Count
        ' is checked before use.
        Dim objDR2 As DataView
        ' objDC1 is reassigned for every qualifying change row. In Modtype 3 it holds the new
        ' representative's staff row, keyed by Yobi4. In Modtype 4 it holds the single staff row
        ' keyed by Yobi2, which feeds both the before and after sides.
        Dim objDC1 As DataView
        ' objDC2 is filled only in Modtype 3, for the former representative's staff row keyed by
        ' Yobi3.
        Dim objDC2 As DataView
        ' Holds the company row for lngCompanyCD. It supplies both the trade name and the three
        ' licence-number parts.
        Dim objCP As DataView
        ' Holds the licence-holder row for lngCompanyCD. It decides whether the regional bureau or
        ' the governor is printed as the authority.
        Dim objCO As DataView
        ' Holds the user row for gPrtOption.lngUserInfoID. Row 0 is indexed only inside the agent
        ' block, so an empty view matters only when that block runs.
        Dim objDR1 As DataView
        ' objSO and objPR1 are read only when blnApplicant is set. Both are guarded by a Count
        ' check before row 0 is used.
        Dim objSO As DataView
        Dim objPR1 As DataView

        ' Both strings stay empty when CorporatePrivate is null. They are set from the company row
        ' before the applicant block, and a Modtype 1 row later assigns them again.
        Dim strTRN As String = String.Empty
        Dim strTRNKana As String = String.Empty
        ' Tracks whether the page and report are open without a matching End. Finally closes them
        ' only while this is True, so an exception after Page.Start, or the cancel Return, still
        ' closes them. The normal path clears the flag before closing them itself.
        Dim blnReportOpen As Boolean = False

        Try

            Dim objDataList As New ArrayList
            Dim objDataList1 As New ArrayList

            ' The print options are copied once at the start. Of these locals, dateAddDate drives
            ' the submission date, blnApplicant the applicant block and blnProxyApply the agent
            ' block.
            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            ' When True, the central-office and executive reads run and the applicant cells are
            ' filled. When False, those cells keep whatever the template holds.
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            ' Because this is held as a Long, the agent block below runs for any nonzero value and
            ' is skipped for 0.
            Dim blnProxyApply As Long = gPrtOption.blnProxyApply
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            ' This holds the same value that GetUserData later reads directly from gPrtOption.
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID


            ' By default the template is strFileName plus ".xls" under gstrFromFilePath. A user
            ' layout name replaces that path entirely, under the user form path, and is used with
            ' whatever extension it already has.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            '・契約書様式ファイル名
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' The user form path and the layout name are joined exactly as they are, with no
                ' separator added. The same holds for gstrFromFilePath and strFileName above.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If


            ' Opens the template and the page "Sheet1" that every cell write below targets;
            ' Page.End and Report.End near the end close them.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")
            ' This is set only after Report.Start, File and Page.Start have all returned. If one
            ' of them throws, the flag is still False and Finally does not call the End methods.
            blnReportOpen = True

            Using objApp As New clsApplication
                ' Margins come from the document record for strFileName. This objApp is disposed
                ' at once, and a new one is opened for the data reads.
                setMargin(objApp.GetTBDocData(strFileName))
            End Using

            ' These drawing settings are made before the two ellipses and changed again right
            ' after them. The ellipses therefore get a black fill and weight 3, while every later
            ' line and arrow uses the settings below; keep the ellipses between the two groups.
            XlsReport1.Cell("").Drawing.FillColor = Color.Black
            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3.0

            ' Both ellipses use identical offsets and sizes, so they differ only in their anchor
            ' cells, L38 and L49.
            XlsReport1.Cell("L38").Drawing.AddShape(ShapeType.Ellipse, 1.5, 1.0, 2.5, 2.0)
            XlsReport1.Cell("L49").Drawing.AddShape(ShapeType.Ellipse, 1.5, 1.0, 2.5, 2.0)

            ' From here on shapes are drawn with a transparent fill and weight 1.5; this must stay
            ' after the ellipses and before the first line or arrow.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            ' LineColor is not changed here, so every later line and arrow is still drawn in
            ' black.
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            Dim dateSubmit As Date, strYear As String
            Dim objCultureInfo_ As Globalization.CultureInfo

            ' A Date value is never DBNull, so only the comparison with Nothing filters anything
            ' here. An unset date equals Date.MinValue and leaves the four submission-date cells
            ' blank.
            If Not IsDBNull(dateAddDate) Then
                If dateAddDate <> Nothing Then

                    ' CDate turns whatever gvarNullToEmpty returns back into a Date. A value it
                    ' cannot convert throws and the method returns False through the Catch.
                    dateSubmit = CDate(mclsCP.gvarNullToEmpty(dateAddDate))
                    strYear = String.Empty

                    ' With the Japanese calendar set, "gg" yields the era name and "yy" the
                    ' two-digit year within that era, e.g. 2020-04-01 gives 令和 and "02".
                    objCultureInfo_ = New Globalization.CultureInfo("ja-JP", True)
                    objCultureInfo_.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                    ' Here the era is printed as its full name. The trade-name, representative and
                    ' birth dates further down map the era to a single letter instead.
                    XlsReport1.Cell("**提出日_元号").Value = dateSubmit.ToString("gg", objCultureInfo_)
                    ' CInt drops the leading zero, so "02" is written as the number 2.
                    XlsReport1.Cell("**提出日_年").Value = CInt(dateSubmit.ToString("yy", objCultureInfo_))
                    ' Month and day are written as integers, so 1 April prints 4 and 1. The
                    ' per-digit date boxes further down split the two-character strings instead
                    ' and keep the leading zero.
                    XlsReport1.Cell("**提出日_月").Value = CInt(dateSubmit.ToString("MM", objCultureInfo_))
                    XlsReport1.Cell("**提出日_日").Value = CInt(dateSubmit.ToString("dd", objCultureInfo_))

                End If
            End If


            ' This second clsApplication serves every data read. The views stay usable for the
            ' whole loop, and End Using disposes it before the page and report are closed.
            Using objApp As New clsApplication
                ' This runs before the data reads and before the cancel check, with page 1 and
                ' True.
                PrintFormalityAgent(strFileName, 1, True)
                '許可行政庁データ
                objCO = objApp.GetLicenseHolderData(lngCompanyCD)

                ' The agent's details come from the user chosen in gPrtOption.lngUserInfoID.
                objDR1 = objApp.GetUserData(gPrtOption.lngUserInfoID)

                ' A cancel flagged by this point returns False before any cell below is filled.
                ' objApp is still disposed by the Using block, and objDocument keeps whatever the
                ' caller passed in.
                If gPrintCancel Then
                    ' Because this Return sits inside the Try, Finally still runs. With
                    ' blnReportOpen True, it ends the page and the report.
                    Return False
                End If

                '代理人代理人郵便番号
                If blnProxyApply Then
                    ' The six agent fields are written as read from row 0, without Nz or
                    ' gvarNullToEmpty. A null column is therefore passed to the cell as DBNull
                    ' rather than as an empty string.
                    XlsReport1.Cell("**代理人郵便番号").Value = objDR1(0)("ZipCD")
                    XlsReport1.Cell("**代理人事務所所在地1").Value = objDR1(0)("Address1")
                    XlsReport1.Cell("**代理人事務所所在地2").Value = objDR1(0)("Address2")
                    XlsReport1.Cell("**代理人氏名").Value = objDR1(0)("DaihyouNM")
                    XlsReport1.Cell("**代理人電話番号").Value = objDR1(0)("TEL")
                    XlsReport1.Cell("**代理人ファクシミリ番号").Value = objDR1(0)("FAX")
                End If

                ' This records that one of the bureau branches has already filled the authority
                ' cell and drawn its rules. The governor block further down tests it and is
                ' skipped when it is True.
                Dim blnTateflag1 As Boolean = False

                ' Authority routing by RegionalBureauCD. A null or 0 falls to the governor branch
                ' below. A code of 1 prints the bureau name as stored and rules H9 and part of
                ' H11. A code of 10 prints the name as stored, and any other code appends 長; both
                ' rule H10 and part of H11.
                If Not IsDBNull(objCO(0)("RegionalBureauCD")) Then
                    ' The tests run in order. For example, a code of 3 is not 0, not 1 and not 10,
                    ' so it reaches the first inner branch: the stored name gets 長 appended, then
                    ' H10 and the right part of H11 are ruled.
                    If Not objCO(0)("RegionalBureauCD") = 0 Then
                        If Not objCO(0)("RegionalBureauCD") = 1 Then
                            If Not objCO(0)("RegionalBureauCD") = 10 Then
                                ' With a null RegionalBureauNM, gvarNullToEmpty's result is joined
                                ' with 長 and written to the cell.
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(objCO(0)("RegionalBureauNM")) & "長"
                            ElseIf objCO(0)("RegionalBureauCD") = 10 Then
                                ' A code of 10 prints the stored name without the 長 suffix. It
                                ' still gets the same H10 and H11 rules as the other non-1 codes.
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(objCO(0)("RegionalBureauNM"))
                            End If


                            ' Each AddLine pair at heights 2.5 and 3.5 draws a double line; the
                            ' H11 pair starts at 20.0 and covers only part of that cell.
                            XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("H11").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("H11").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                            blnTateflag1 = True

                        Else
                            ' Code 1 also prints the stored name unchanged. It rules H9 instead of
                            ' H10, plus the same right part of H11.
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(objCO(0)("RegionalBureauNM"))

                            XlsReport1.Cell("H9").Drawing.AddLine(ShapeType.Line, 5.0, 2.5, 30.0, 2.5)
                            ' For code 1, H9 is ruled from 5.0 to 30.0, leaving the left part of
                            ' the cell unruled.
                            XlsReport1.Cell("H9").Drawing.AddLine(ShapeType.Line, 5.0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("H11").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("H11").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                            blnTateflag1 = True

                        End If
                    End If
                End If

                ' This runs when RegionalBureauCD is null or 0. The governor name comes from
                ' LicenseHoldersNM, the bureau cell gets the fixed text 地方整備局長, and H9 and H10 are
                ' ruled instead.
                If Not blnTateflag1 Then

                    ' The governor cell is written only in this branch. When a bureau code is
                    ' present, it keeps whatever the template holds.
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(objCO(0)("LicenseHoldersNM"))
                    ' The bureau cell receives this fixed title, not a name taken from the
                    ' licence-holder row.
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                    ' In this branch H9 is ruled from 2.0 to 27.0, a different span from the 5.0
                    ' to 30.0 used for code 1. H10 gets the full 0.0 to 30.0 width.
                    XlsReport1.Cell("H9").Drawing.AddLine(ShapeType.Line, 2.0, 2.5, 27.0, 2.5)
                    XlsReport1.Cell("H9").Drawing.AddLine(ShapeType.Line, 2.0, 3.5, 27.0, 3.5)
                    XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                    XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)


                End If

                '会社情報
                objCP = objApp.GetCompanyData(lngCompanyCD)


                '会社マスタ商号又は名称


                If Not IsDBNull(objCP(0)("CorporatePrivate")) Then
                    ' Only a CorporatePrivate of 1 runs the name through TrnEditAldevo, with
                    ' CorporateType defaulting to 0 and CorporateTypePos to 1. The last argument
                    ' is 1 for the name and 2 for the kana. Any other non-null value uses TRN and
                    ' TRNKana as stored, and a null CorporatePrivate leaves both strings empty.
                    If Nz(objCP(0)("CorporatePrivate"), "") = 1 Then
                        strTRN = TrnEditAldevo(Nz(objCP(0)("TRN"), Nothing), Nz(objCP(0)("CorporateType"), 0), Nz(objCP(0)("CorporateTypePos"), 1), 1)
                        ' StrConv with Narrow turns full-width characters, including katakana,
                        ' into half-width before printing.
                        strTRNKana = StrConv(TrnEditAldevo(Nz(objCP(0)("TRNKana"), Nothing), Nz(objCP(0)("CorporateType"), 0), Nz(objCP(0)("CorporateTypePos"), 1), 2), VbStrConv.Narrow)

                    Else
                        ' In this branch only the kana is narrowed to half-width. The name keeps
                        ' the width it was stored with.
                        strTRN = Nz(objCP(0)("TRN"), "")
                        strTRNKana = StrConv(Nz(objCP(0)("TRNKana"), ""), VbStrConv.Narrow)

                    End If
                End If

                '承認申請者

                If blnApplicant Then
                    '本社
                    objSO = objApp.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)
                    '役職者
                    objPR1 = objApp.GetApplicantData(gCompanyInfo.lngCompanyCD, True)

                    XlsReport1.Cell("**申請者_商号又は名称").Value = strTRN

                    ' With no central-office row, the postcode, address, phone and fax cells stay
                    ' blank; the name cell above is still filled from strTRN.
                    If objSO.Count > 0 Then
                        ' Nz turns a null postcode into an empty string, so the cell is blanked
                        ' rather than left as the template had it.
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(objSO(0)("ApplicantZipCD"), "")
                        Dim strAddress As String
                        ' The prefecture parts and the address are joined with no separator before
                        ' being cut into rows.
                        strAddress = Nz(objSO(0)("PrefName1"), "") & Nz(objSO(0)("PrefName2"), "") & Nz(objSO(0)("PrefName3"), "") & Nz(objSO(0)("ApplicantAddress"), "")
                        ' The address is cut into rows of 20 characters. The fourth row takes
                        ' everything past 60 with no limit, e.g. a 45-character address prints as
                        ' 20, 20 and 5.
                        If strAddress.Length <= 20 Then
                            ' An empty address also takes this branch. Substring(0, 0) writes an
                            ' empty string to row 1, and rows 2 to 4 are not touched.
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, strAddress.Length)
                        ElseIf strAddress.Length > 20 And strAddress.Length <= 40 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, strAddress.Length - 20)
                        ElseIf strAddress.Length > 40 And strAddress.Length <= 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, strAddress.Length - 40)
                        ElseIf strAddress.Length > 60 Then
                            ' For example, a 70-character address prints 20 characters in each of
                            ' rows 1 to 3 and the remaining 10 in row 4.
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, 20)
                            XlsReport1.Cell("**申請者_所在地4").Value = strAddress.Substring(60, strAddress.Length - 60)
                        End If
                        ' Phone and fax are filled only inside the Count check. With no
                        ' central-office row they stay as the template has them, while the name
                        ' cell above is still written.
                        XlsReport1.Cell("**申請者_電話番号").Value = Nz(objSO(0)("TEL"), "")
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(objSO(0)("FAX"), "")
                    End If
                    ' With no executive row, the title and name cells stay blank.
                    If objPR1.Count > 0 Then
                        ' Nz turns a null title or name into an empty string before it is written.
                        XlsReport1.Cell("**申請者_役職").Value = Nz(objPR1(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(objPR1(0)("NM"), "")

                    End If
                End If

                ' Each licence-number part is laid out one digit per box. A null part counts as
                ' length 0 and leaves its boxes blank.
                Dim intLicense1 As Integer = Nz(objCP(0)("LicenseNumber1"), "").Length
                Dim intLicense2 As Integer = Nz(objCP(0)("LicenseNumber2"), "").Length
                Dim intLicense3 As Integer = Nz(objCP(0)("LicenseNumber3"), "").Length

                ' A one-digit part is zero-padded into two boxes, so "5" prints 0 and 5. Any
                ' length other than 1 or 2 leaves both boxes blank.
                If intLicense1 = 1 Then
                    ' Padding zeros are written as the integer 0, while the digits themselves are
                    ' one-character strings taken with Substring.
                    XlsReport1.Cell("**届出時の免許証番号1").Value = 0
                    XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(objCP(0)("LicenseNumber1"), "").Substring(0, 1)

                ElseIf intLicense1 = 2 Then
                    XlsReport1.Cell("**届出時の免許証番号1").Value = Nz(objCP(0)("LicenseNumber1"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(objCP(0)("LicenseNumber1"), "").Substring(1, 1)
                End If

                ' Part 2 follows the same two-box rule as part 1. For example, "12" prints 1 and 2
                ' in boxes 3 and 4, and "7" prints 0 and 7.
                If intLicense2 = 1 Then
                    XlsReport1.Cell("**届出時の免許証番号3").Value = 0
                    XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(objCP(0)("LicenseNumber2"), "").Substring(0, 1)

                ElseIf intLicense2 = 2 Then
                    XlsReport1.Cell("**届出時の免許証番号3").Value = Nz(objCP(0)("LicenseNumber2"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(objCP(0)("LicenseNumber2"), "").Substring(1, 1)

                End If


                ' The third part is right-aligned in six boxes with zeros on the left, so "1234"
                ' prints 0, 0, 1, 2, 3, 4. A length of 0 or over 6 leaves all six boxes blank.
                Select Case intLicense3
                    Case 6
                        XlsReport1.Cell("**届出時の免許証番号5").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(4, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(5, 1)
                    ' A five-digit part gets one leading zero. For example, "12345" prints 0, 1,
                    ' 2, 3, 4 and 5 in boxes 5 to 10.
                    Case 5
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(4, 1)
                    Case 4
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(3, 1)
                    Case 3
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(2, 1)
                    Case 2
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(1, 1)
                    ' A single digit fills box 10 and zeros boxes 5 to 9. For example, "7" prints
                    ' 0, 0, 0, 0, 0 and 7.
                    Case 1
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号9").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(objCP(0)("LicenseNumber3"), "").Substring(0, 1)

                End Select

                ' Every change row for lngID is handled in order. When a Modtype appears in more
                ' than one row, its arrow is drawn again and its cells are overwritten, so the
                ' last such row decides the printed values.
                objDR2 = objApp.GetDocData(lngID)
                Dim intCount As Integer

                ' When lngID has no change rows, intCount is 0 and the loop body never runs. Only
                ' the header, authority, applicant and licence parts of the sheet are filled.
                intCount = objDR2.Count

                ' objApp stays open for the whole loop because Modtypes 3 and 4 call GetStaffData
                ' for each qualifying row.
                For i = 0 To intCount - 1

                    ' Modtype picks where the arrow is drawn on row 6 or 7. Only 1 (trade name)
                    ' and 3 and 4 (representative) fill cells; the other codes only draw an arrow,
                    ' and codes 5 to 8 share AZ6. A numeric value matching none of the cases draws
                    ' nothing.
                    Select Case Nz(objDR2(i)("Modtype"), "")
                        Case 1
                            ' The trade-name change is marked by an arrow at D6; the offsets match
                            ' those of the other arrows except AP6.
                            XlsReport1.Cell("D6").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)

                            ' A null ModDate leaves all seven trade-name date boxes as the
                            ' template has them. The arrow, kana and name are still written.
                            If Not IsDBNull(objDR2(i)("ModDate")) Then
                                Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDR2(i)("ModDate")))
                                Dim strEra As String = String.Empty

                                ' A fresh Japanese-calendar culture is built inside each date
                                ' block. The same era lookup and digit split then follow in every
                                ' date block of the loop.
                                Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                ' Era names map to single letters. An era other than the five
                                ' listed leaves box 1 blank while the digit boxes are still
                                ' filled.
                                Select Case strGengou
                                    Case "明治"
                                        strEra = "M"
                                    Case "大正"
                                        strEra = "T"
                                    Case "昭和"
                                        strEra = "S"
                                    Case "平成"
                                        strEra = "H"
                                    Case "令和"
                                        strEra = "R"
                                    Case Else
                                        strEra = String.Empty

                                End Select
                                XlsReport1.Cell("**商号_後_変更年月日1").Value = strEra
                                ' The "yy" and "MM"/"dd" strings are always two characters, so
                                ' each splits into two boxes; e.g. 2023-03-07 gives R, 0, 5, 0, 3,
                                ' 0, 7 across boxes 1 to 7. Year digits are written as integers,
                                ' month and day digits as one-character strings.
                                XlsReport1.Cell("**商号_後_変更年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                XlsReport1.Cell("**商号_後_変更年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                ' Month and day digits stay strings, so a leading zero is written
                                ' as the text "0". The year digits above are converted to
                                ' integers.
                                XlsReport1.Cell("**商号_後_変更年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**商号_後_変更年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                XlsReport1.Cell("**商号_後_変更年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**商号_後_変更年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)
                            End If

                            ' This replaces the company-master kana built earlier; the trade-name
                            ' cells below print the new kana taken from Yobi5.
                            strTRNKana = StrConv(Nz(objDR2(i)("Yobi5"), ""), VbStrConv.Narrow)
                            ' Each character goes in its own cell, offset j * 3 from the anchor
                            ' cell. Characters from the 21st on restart at the "21" anchor, e.g.
                            ' 25 characters print 20 at the first anchor and 5 at the second; the
                            ' second anchor has no upper limit.
                            If strTRNKana.Length <= 20 Then

                                For j = 0 To strTRNKana.Length - 1
                                    XlsReport1.Cell("**商号_後_フリガナ1", j * 3, 0).Value = strTRNKana(j)
                                Next
                            ElseIf strTRNKana.Length > 20 Then
                                For j = 0 To 19
                                    XlsReport1.Cell("**商号_後_フリガナ1", j * 3, 0).Value = strTRNKana(j)
                                Next
                                For j = 20 To strTRNKana.Length - 1
                                    ' Subtracting 20 restarts the offset at 0. The 21st character
                                    ' (j = 20) lands at offset 0 of the second anchor, and the
                                    ' 22nd at offset 3.
                                    XlsReport1.Cell("**商号_後_フリガナ21", (j - 20) * 3, 0).Value = strTRNKana(j)
                                Next
                            End If


                            ' strTRN is reassigned to the new name here. The applicant block above
                            ' has already printed the company-master name, so moving that block
                            ' below this loop would change what the applicant name cell shows.
                            strTRN = Nz(objDR2(i)("AftMod"), "")
                            ' The name uses the same 20-per-anchor split as the kana. For example,
                            ' a 23-character name prints 20 characters at the first anchor and 3
                            ' at the second, at offsets 0, 3 and 6.
                            If strTRN.Length <= 20 Then

                                For j = 0 To strTRN.Length - 1
                                    XlsReport1.Cell("**商号_後_商号又は名称1", j * 3, 0).Value = strTRN(j)
                                Next
                            ElseIf strTRN.Length > 20 Then
                                For j = 0 To 19
                                    XlsReport1.Cell("**商号_後_商号又は名称1", j * 3, 0).Value = strTRN(j)
                                Next
                                For j = 20 To strTRN.Length - 1
                                    XlsReport1.Cell("**商号_後_商号又は名称21", (j - 20) * 3, 0).Value = strTRN(j)
                                Next
                            End If

                            ' The before-change kana and name each go into a single cell and are
                            ' not split per character.
                            XlsReport1.Cell("**商号_前_フリガナ").Value = StrConv(Nz(objDR2(i)("Yobi6"), ""), VbStrConv.Narrow)
                            XlsReport1.Cell("**商号_前_商号又は名称").Value = Nz(objDR2(i)("BefMod"), "")

                        Case 2
                            ' This arrow uses offsets 2.0 and 7.0, unlike the 1.0 and 6.0 used
                            ' elsewhere.
                            XlsReport1.Cell("AP6").Drawing.AddShape(ShapeType.WingedArrow, 2.0, -1.0, 7.0, 5.0)
                        Case 3
                            ' V6 is also the arrow position for Modtype 4, so a representative
                            ' change of either kind is marked in the same place.
                            XlsReport1.Cell("V6").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)
                            ' The change category here is "1"; Modtype 4 with Yobi5 = 2 writes "2"
                            ' to the same cell, so the last such row decides it.
                            XlsReport1.Cell("**代表_変更区分").Value = "1"
                            ' ModDate fills the after-change date boxes and EntryDate the
                            ' before-change date boxes; a null date leaves its seven boxes blank.
                            If Not IsDBNull(objDR2(i)("ModDate")) Then
                                Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDR2(i)("ModDate")))
                                Dim strEra As String = String.Empty

                                Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                Select Case strGengou
                                    Case "明治"
                                        strEra = "M"
                                    Case "大正"
                                        strEra = "T"
                                    Case "昭和"
                                        strEra = "S"
                                    Case "平成"
                                        strEra = "H"
                                    Case "令和"
                                        strEra = "R"
                                    Case Else
                                        strEra = String.Empty

                                End Select
                                XlsReport1.Cell("**代表_後_変更年月日1").Value = strEra
                                ' The digit split is the same as for the trade-name date, written
                                ' to the representative's after-change cells.
                                XlsReport1.Cell("**代表_後_変更年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                XlsReport1.Cell("**代表_後_変更年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                XlsReport1.Cell("**代表_後_変更年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**代表_後_変更年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                XlsReport1.Cell("**代表_後_変更年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**代表_後_変更年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)
                            End If
                            If Not IsDBNull(objDR2(i)("EntryDate")) Then
                                Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDR2(i)("EntryDate")))
                                Dim strEra As String = String.Empty

                                Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                Select Case strGengou
                                    Case "明治"
                                        strEra = "M"
                                    Case "大正"
                                        strEra = "T"
                                    Case "昭和"
                                        strEra = "S"
                                    Case "平成"
                                        strEra = "H"
                                    Case "令和"
                                        strEra = "R"
                                    Case Else
                                        strEra = String.Empty

                                End Select
                                ' The before-change boxes take the EntryDate digits in the same
                                ' layout. A date that CDate cannot convert throws into the Catch
                                ' like the others.
                                XlsReport1.Cell("**代表_前_変更年月日1").Value = strEra
                                XlsReport1.Cell("**代表_前_変更年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                XlsReport1.Cell("**代表_前_変更年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                XlsReport1.Cell("**代表_前_変更年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**代表_前_変更年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                XlsReport1.Cell("**代表_前_変更年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**代表_前_変更年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)

                            End If

                            ' The new representative's staff row is keyed by Yobi4, and the former
                            ' one's further below by Yobi3. Each view must hold a row, or
                            ' objDC1(0) throws and the form returns False.
                            objDC1 = objApp.GetStaffData(Nz(objDR2(i)("Yobi4"), ""))
                            ' Role code Yobi2 fills two boxes, with a single digit padded by "0";
                            ' any other length leaves both boxes blank.
                            If Nz(objDR2(i)("Yobi2"), "").Length = 1 Then
                                ' Padding here is the string "0". The licence and register boxes
                                ' are padded with the integer 0 instead.
                                XlsReport1.Cell("**代表_後_役名コード1").Value = "0"
                                XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(objDR2(i)("Yobi2"), "")
                            ElseIf Nz(objDR2(i)("Yobi2"), "").Length = 2 Then
                                XlsReport1.Cell("**代表_後_役名コード1").Value = Nz(objDR2(i)("Yobi2"), "").Substring(0, 1)
                                XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(objDR2(i)("Yobi2"), "").Substring(1, 1)
                            End If

                            ' A null register part counts as length 0 and leaves its boxes blank.
                            Dim intRegist1 As Integer = Nz(objDC1(0)("RegistNumber1"), "").Length
                            Dim intRegist2 As Integer = Nz(objDC1(0)("RegistNumber2"), "").Length

                            ' Register number part 1 uses the same two-box zero padding as the
                            ' licence number.
                            If intRegist1 = 1 Then
                                XlsReport1.Cell("**代表_後_登録番号1").Value = 0
                                XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(0, 1)

                            ElseIf intRegist1 = 2 Then
                                XlsReport1.Cell("**代表_後_登録番号1").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(0, 1)
                                XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(1, 1)
                            End If

                            ' Part 2 is right-aligned in six boxes like the licence number, e.g.
                            ' "345" prints 0, 0, 0, 3, 4, 5; a length of 0 or over 6 leaves them
                            ' blank.
                            Select Case intRegist2
                                Case 6
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(4, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(5, 1)
                                Case 5
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(4, 1)
                                Case 4
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                Case 3
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)

                                Case 2
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                Case 1
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                            End Select
                            ' Part 3 goes into one cell as stored, with no split or padding.
                            XlsReport1.Cell("**代表_後_登録番号9").Value = Nz(objDC1(0)("RegistNumber3"), "")

                            ' The kana is narrowed to half-width before the per-character split;
                            ' the name below is printed as stored.
                            Dim strStaffKana1 As String = StrConv(Nz(objDC1(0)("StaffKana"), ""), VbStrConv.Narrow)
                            ' The narrowed kana is split with the same 20-per-anchor rule as the
                            ' trade-name kana, starting at the representative's own anchors.
                            If strStaffKana1.Length <= 20 Then
                                For j = 0 To strStaffKana1.Length - 1
                                    XlsReport1.Cell("**代表_後_フリガナ1", j * 3, 0).Value = strStaffKana1(j)
                                Next
                            ElseIf strStaffKana1.Length > 20 Then
                                For j = 0 To 19
                                    XlsReport1.Cell("**代表_後_フリガナ1", j * 3, 0).Value = strStaffKana1(j)
                                Next
                                For j = 20 To strStaffKana1.Length - 1
                                    XlsReport1.Cell("**代表_後_フリガナ21", (j - 20) * 3, 0).Value = strStaffKana1(j)
                                Next
                            End If

                            ' The name from the staff row is not narrowed. Each stored character
                            ' goes into its own cell, 20 at the first anchor and the rest at the
                            ' second.
                            Dim strStaffName1 As String = Nz(objDC1(0)("NM"), "")
                            If strStaffName1.Length <= 20 Then
                                For j = 0 To strStaffName1.Length - 1
                                    XlsReport1.Cell("**代表_後_氏名1", j * 3, 0).Value = strStaffName1(j)
                                Next
                            ElseIf strStaffName1.Length > 20 Then
                                For j = 0 To 19
                                    XlsReport1.Cell("**代表_後_氏名1", j * 3, 0).Value = strStaffName1(j)
                                Next
                                For j = 20 To strStaffName1.Length - 1
                                    XlsReport1.Cell("**代表_後_氏名21", (j - 20) * 3, 0).Value = strStaffName1(j)
                                Next
                            End If

                            ' The birthday uses the same era and digit layout as the change dates,
                            ' e.g. 1985-07-20 gives S, 6, 0, 0, 7, 2, 0.
                            If Not IsDBNull(objDC1(0)("Birthday")) Then
                                Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDC1(0)("Birthday")))
                                Dim strEra As String = String.Empty

                                Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                Select Case strGengou
                                    Case "明治"
                                        strEra = "M"
                                    Case "大正"
                                        strEra = "T"
                                    Case "昭和"
                                        strEra = "S"
                                    Case "平成"
                                        strEra = "H"
                                    Case "令和"
                                        strEra = "R"
                                    Case Else
                                        strEra = String.Empty

                                End Select
                                ' If the birthday's era is not one of the five listed, box 1 gets
                                ' an empty string while the six digit boxes are still filled.
                                XlsReport1.Cell("**代表_後_生年月日1").Value = strEra
                                XlsReport1.Cell("**代表_後_生年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                XlsReport1.Cell("**代表_後_生年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                XlsReport1.Cell("**代表_後_生年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**代表_後_生年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                XlsReport1.Cell("**代表_後_生年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**代表_後_生年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)

                            End If

                            ' For the former representative the staff row comes from Yobi3 and the
                            ' role code from Yobi1, laid out like the new one above.
                            objDC2 = objApp.GetStaffData(Nz(objDR2(i)("Yobi3"), ""))

                            If Nz(objDR2(i)("Yobi1"), "").Length = 1 Then
                                XlsReport1.Cell("**代表_前_役名コード1").Value = "0"
                                XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(objDR2(i)("Yobi1"), "")
                            ElseIf Nz(objDR2(i)("Yobi1"), "").Length = 2 Then
                                XlsReport1.Cell("**代表_前_役名コード1").Value = Nz(objDR2(i)("Yobi1"), "").Substring(0, 1)
                                XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(objDR2(i)("Yobi1"), "").Substring(1, 1)
                            End If

                            ' These lengths are measured on the former representative's row,
                            ' objDC2, independently of the lengths used for the new representative
                            ' above.
                            Dim intRegist3 As Integer = Nz(objDC2(0)("RegistNumber1"), "").Length
                            Dim intRegist4 As Integer = Nz(objDC2(0)("RegistNumber2"), "").Length

                            If intRegist3 = 1 Then
                                XlsReport1.Cell("**代表_前_登録番号1").Value = 0
                                XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(objDC2(0)("RegistNumber1"), "").Substring(0, 1)

                            ElseIf intRegist3 = 2 Then
                                XlsReport1.Cell("**代表_前_登録番号1").Value = Nz(objDC2(0)("RegistNumber1"), "").Substring(0, 1)
                                XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(objDC2(0)("RegistNumber1"), "").Substring(1, 1)
                            End If

                            ' A six-digit part fills all six boxes without padding. For example,
                            ' "123456" prints 1 to 6 in boxes 3 to 8.
                            Select Case intRegist4
                                Case 6
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(3, 1)
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(4, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(5, 1)
                                Case 5
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(3, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(4, 1)
                                Case 4
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(3, 1)
                                Case 3
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(2, 1)

                                Case 2
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(1, 1)
                                Case 1
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC2(0)("RegistNumber2"), "").Substring(0, 1)
                            End Select
                            XlsReport1.Cell("**代表_前_登録番号9").Value = Nz(objDC2(0)("RegistNumber3"), "")

                            ' The former representative's kana is narrowed and split exactly like
                            ' the new one's, but at the before-change anchors.
                            Dim strStaffKana2 As String = StrConv(Nz(objDC2(0)("StaffKana"), ""), VbStrConv.Narrow)
                            If strStaffKana2.Length <= 20 Then
                                For j = 0 To strStaffKana2.Length - 1
                                    XlsReport1.Cell("**代表_前_フリガナ1", j * 3, 0).Value = strStaffKana2(j)
                                Next
                            ElseIf strStaffKana2.Length > 20 Then
                                For j = 0 To 19
                                    XlsReport1.Cell("**代表_前_フリガナ1", j * 3, 0).Value = strStaffKana2(j)
                                Next
                                For j = 20 To strStaffKana2.Length - 1
                                    XlsReport1.Cell("**代表_前_フリガナ21", (j - 20) * 3, 0).Value = strStaffKana2(j)
                                Next
                            End If

                            ' As on the after side, the name is printed at the width it was stored
                            ' with, one character per cell.
                            Dim strStaffName2 As String = Nz(objDC2(0)("NM"), "")
                            If strStaffName2.Length <= 20 Then
                                For j = 0 To strStaffName2.Length - 1
                                    XlsReport1.Cell("**代表_前_氏名1", j * 3, 0).Value = strStaffName2(j)
                                Next
                            ElseIf strStaffName2.Length > 20 Then
                                For j = 0 To 19
                                    XlsReport1.Cell("**代表_前_氏名1", j * 3, 0).Value = strStaffName2(j)
                                Next
                                For j = 20 To strStaffName2.Length - 1
                                    XlsReport1.Cell("**代表_前_氏名21", (j - 20) * 3, 0).Value = strStaffName2(j)
                                Next
                            End If

                            ' The former representative's birthday comes from objDC2. In Modtype
                            ' 4, by contrast, both birthdays read objDC1.
                            If Not IsDBNull(objDC2(0)("Birthday")) Then
                                Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDC2(0)("Birthday")))
                                Dim strEra As String = String.Empty

                                Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                Select Case strGengou
                                    Case "明治"
                                        strEra = "M"
                                    Case "大正"
                                        strEra = "T"
                                    Case "昭和"
                                        strEra = "S"
                                    Case "平成"
                                        strEra = "H"
                                    Case "令和"
                                        strEra = "R"
                                    Case Else
                                        strEra = String.Empty

                                End Select
                                XlsReport1.Cell("**代表_前_生年月日1").Value = strEra
                                XlsReport1.Cell("**代表_前_生年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                XlsReport1.Cell("**代表_前_生年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                XlsReport1.Cell("**代表_前_生年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**代表_前_生年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                XlsReport1.Cell("**代表_前_生年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                XlsReport1.Cell("**代表_前_生年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)

                            End If

                        Case 4
                            ' The arrow is drawn before the Yobi5 test. A Modtype 4 row whose
                            ' Yobi5 is not 2 therefore still marks V6.
                            XlsReport1.Cell("V6").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)

                            ' A null Yobi5 counts as 0. CDbl throws for a non-numeric Yobi5, the
                            ' exception reaches the outer Catch and the whole form returns False.
                            ' A numeric value other than 2 leaves only the arrow drawn for this
                            ' row.
                            If CDbl(Nz(objDR2(i)("Yobi5"), 0)) = 2 Then
                                ' This overwrites the "1" that a Modtype 3 row may have written,
                                ' or is itself overwritten by a later Modtype 3 row.
                                XlsReport1.Cell("**代表_変更区分").Value = "2"

                                ' As in Modtype 3, ModDate fills the after-change date and
                                ' EntryDate the before-change date.
                                If Not IsDBNull(objDR2(i)("ModDate")) Then
                                    Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDR2(i)("ModDate")))
                                    Dim strEra As String = String.Empty

                                    Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                    objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                    Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                    Select Case strGengou
                                        Case "明治"
                                            strEra = "M"
                                        Case "大正"
                                            strEra = "T"
                                        Case "昭和"
                                            strEra = "S"
                                        Case "平成"
                                            strEra = "H"
                                        Case "令和"
                                            strEra = "R"
                                        Case Else
                                            strEra = String.Empty

                                    End Select
                                    ' The same seven-box layout is used as in Modtype 3, so a
                                    ' later row of either type overwrites these boxes.
                                    XlsReport1.Cell("**代表_後_変更年月日1").Value = strEra
                                    XlsReport1.Cell("**代表_後_変更年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                    XlsReport1.Cell("**代表_後_変更年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                    XlsReport1.Cell("**代表_後_変更年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)
                                End If

                                If Not IsDBNull(objDR2(i)("EntryDate")) Then
                                    Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDR2(i)("EntryDate")))
                                    Dim strEra As String = String.Empty

                                    Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                    objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                    Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                    Select Case strGengou
                                        Case "明治"
                                            strEra = "M"
                                        Case "大正"
                                            strEra = "T"
                                        Case "昭和"
                                            strEra = "S"
                                        Case "平成"
                                            strEra = "H"
                                        Case "令和"
                                            strEra = "R"
                                        Case Else
                                            strEra = String.Empty

                                    End Select
                                    XlsReport1.Cell("**代表_前_変更年月日1").Value = strEra
                                    XlsReport1.Cell("**代表_前_変更年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                    XlsReport1.Cell("**代表_前_変更年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                    XlsReport1.Cell("**代表_前_変更年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)
                                End If

                                ' Only one staff row is read for Modtype 4, keyed by Yobi2. The
                                ' register numbers and birthdays on both the before and after
                                ' sides come from this same row, while the names and kana come
                                ' from AftMod/BefMod and Yobi4/Yobi3.
                                objDC1 = objApp.GetStaffData(Nz(objDR2(i)("Yobi2"), ""))
                                ' In this branch Yobi7 supplies the role code. Modtype 3 used
                                ' Yobi2 for the new representative and Yobi1 for the former one.
                                If Nz(objDR2(i)("Yobi7"), "").Length = 1 Then
                                    XlsReport1.Cell("**代表_後_役名コード1").Value = "0"
                                    XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(objDR2(i)("Yobi7"), "")
                                ElseIf Nz(objDR2(i)("Yobi7"), "").Length = 2 Then
                                    XlsReport1.Cell("**代表_後_役名コード1").Value = Nz(objDR2(i)("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(objDR2(i)("Yobi7"), "").Substring(1, 1)
                                End If

                                ' These two lengths are measured once here and reused for the
                                ' before-side register boxes further down.
                                Dim intRegist1 As Integer = Nz(objDC1(0)("RegistNumber1"), "").Length
                                Dim intRegist2 As Integer = Nz(objDC1(0)("RegistNumber2"), "").Length

                                If intRegist1 = 1 Then
                                    XlsReport1.Cell("**代表_後_登録番号1").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(0, 1)

                                ElseIf intRegist1 = 2 Then
                                    XlsReport1.Cell("**代表_後_登録番号1").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(1, 1)
                                End If

                                Select Case intRegist2
                                    Case 6
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)

                                    Case 2
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                ' Part 3 is written as stored into one cell. The before side below
                                ' writes the same objDC1 value.
                                XlsReport1.Cell("**代表_後_登録番号9").Value = Nz(objDC1(0)("RegistNumber3"), "")

                                ' In this branch the kana and name come from the change row (Yobi4
                                ' and AftMod), not from the staff row.
                                Dim strStaffKana1 As String = StrConv(Nz(objDR2(i)("Yobi4"), ""), VbStrConv.Narrow)
                                ' Yobi4 is narrowed to half-width and split 20 per anchor, like
                                ' the kana taken from the staff row in Modtype 3.
                                If strStaffKana1.Length <= 20 Then
                                    For j = 0 To strStaffKana1.Length - 1
                                        XlsReport1.Cell("**代表_後_フリガナ1", j * 3, 0).Value = strStaffKana1(j)
                                    Next
                                ElseIf strStaffKana1.Length > 20 Then
                                    For j = 0 To 19
                                        XlsReport1.Cell("**代表_後_フリガナ1", j * 3, 0).Value = strStaffKana1(j)
                                    Next
                                    For j = 20 To strStaffKana1.Length - 1
                                        XlsReport1.Cell("**代表_後_フリガナ21", (j - 20) * 3, 0).Value = strStaffKana1(j)
                                    Next
                                End If

                                ' AftMod is printed character by character at its stored width,
                                ' with the same split at the 21st character.
                                Dim strStaffName1 As String = Nz(objDR2(i)("AftMod"), "")
                                If strStaffName1.Length <= 20 Then
                                    For j = 0 To strStaffName1.Length - 1
                                        XlsReport1.Cell("**代表_後_氏名1", j * 3, 0).Value = strStaffName1(j)
                                    Next
                                ElseIf strStaffName1.Length > 20 Then
                                    For j = 0 To 19
                                        XlsReport1.Cell("**代表_後_氏名1", j * 3, 0).Value = strStaffName1(j)
                                    Next
                                    For j = 20 To strStaffName1.Length - 1
                                        XlsReport1.Cell("**代表_後_氏名21", (j - 20) * 3, 0).Value = strStaffName1(j)
                                    Next
                                End If

                                ' This birthday reads objDC1, the staff row keyed by Yobi2 for
                                ' this change row.
                                If Not IsDBNull(objDC1(0)("Birthday")) Then
                                    Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDC1(0)("Birthday")))
                                    Dim strEra As String = String.Empty

                                    Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                    objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                    Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                    Select Case strGengou
                                        Case "明治"
                                            strEra = "M"
                                        Case "大正"
                                            strEra = "T"
                                        Case "昭和"
                                            strEra = "S"
                                        Case "平成"
                                            strEra = "H"
                                        Case "令和"
                                            strEra = "R"
                                        Case Else
                                            strEra = String.Empty

                                    End Select
                                    XlsReport1.Cell("**代表_後_生年月日1").Value = strEra
                                    XlsReport1.Cell("**代表_後_生年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                    XlsReport1.Cell("**代表_後_生年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                    XlsReport1.Cell("**代表_後_生年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_生年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_生年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_生年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)

                                End If

                                ' Yobi7 fills the role code on the before side as well as the
                                ' after side, with the same two-box padding rule.
                                If Nz(objDR2(i)("Yobi7"), "").Length = 1 Then
                                    XlsReport1.Cell("**代表_前_役名コード1").Value = "0"
                                    XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(objDR2(i)("Yobi7"), "")
                                ElseIf Nz(objDR2(i)("Yobi7"), "").Length = 2 Then
                                    XlsReport1.Cell("**代表_前_役名コード1").Value = Nz(objDR2(i)("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(objDR2(i)("Yobi7"), "").Substring(1, 1)
                                End If

                                ' intRegist1 and intRegist2 are the lengths measured for the after
                                ' side above, and the digits come from the same objDC1 row, so the
                                ' before-side register boxes show the same number.
                                If intRegist1 = 1 Then
                                    XlsReport1.Cell("**代表_前_登録番号1").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(0, 1)

                                ElseIf intRegist1 = 2 Then
                                    XlsReport1.Cell("**代表_前_登録番号1").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(objDC1(0)("RegistNumber1"), "").Substring(1, 1)
                                End If

                                Select Case intRegist2
                                    Case 6
                                        ' These digits come from objDC1 with the lengths measured
                                        ' for the after side. For example, "1234" prints 0, 0, 1,
                                        ' 2, 3 and 4 on both sides.
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(2, 1)

                                    Case 2
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(objDC1(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                ' Part 3 on the before side also comes from objDC1, so it matches
                                ' box 9 on the after side.
                                XlsReport1.Cell("**代表_前_登録番号9").Value = Nz(objDC1(0)("RegistNumber3"), "")

                                ' The former kana and name come from Yobi3 and BefMod of the
                                ' change row.
                                Dim strStaffKana2 As String = StrConv(Nz(objDR2(i)("Yobi3"), ""), VbStrConv.Narrow)
                                ' Yobi3 is narrowed and split at the before-change anchors in the
                                ' same 20-per-anchor way.
                                If strStaffKana2.Length <= 20 Then
                                    For j = 0 To strStaffKana2.Length - 1
                                        XlsReport1.Cell("**代表_前_フリガナ1", j * 3, 0).Value = strStaffKana2(j)
                                    Next
                                ElseIf strStaffKana2.Length > 20 Then
                                    For j = 0 To 19
                                        XlsReport1.Cell("**代表_前_フリガナ1", j * 3, 0).Value = strStaffKana2(j)
                                    Next
                                    For j = 20 To strStaffKana2.Length - 1
                                        XlsReport1.Cell("**代表_前_フリガナ21", (j - 20) * 3, 0).Value = strStaffKana2(j)
                                    Next
                                End If

                                ' BefMod is printed at its stored width, with characters past the
                                ' 20th continuing at the second anchor.
                                Dim strStaffName2 As String = Nz(objDR2(i)("BefMod"), "")
                                If strStaffName2.Length <= 20 Then
                                    For j = 0 To strStaffName2.Length - 1
                                        XlsReport1.Cell("**代表_前_氏名1", j * 3, 0).Value = strStaffName2(j)
                                    Next
                                ElseIf strStaffName2.Length > 20 Then
                                    For j = 0 To 19
                                        XlsReport1.Cell("**代表_前_氏名1", j * 3, 0).Value = strStaffName2(j)
                                    Next
                                    For j = 20 To strStaffName2.Length - 1
                                        XlsReport1.Cell("**代表_前_氏名21", (j - 20) * 3, 0).Value = strStaffName2(j)
                                    Next
                                End If

                                ' This birthday also reads objDC1, the row used for the after
                                ' side, so both birthday blocks in this branch print the same
                                ' date.
                                If Not IsDBNull(objDC1(0)("Birthday")) Then
                                    ' Like the after side, this converts objDC1's Birthday. A
                                    ' value CDate cannot convert throws into the Catch.
                                    Dim dateValue As Date = CDate(mclsCP.gvarNullToEmpty(objDC1(0)("Birthday")))
                                    Dim strEra As String = String.Empty

                                    Dim objCulture As New Globalization.CultureInfo("ja-JP", True)
                                    objCulture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                    Dim strGengou As String = dateValue.ToString("gg", objCulture)
                                    Select Case strGengou
                                        Case "明治"
                                            strEra = "M"
                                        Case "大正"
                                            strEra = "T"
                                        Case "昭和"
                                            strEra = "S"
                                        Case "平成"
                                            strEra = "H"
                                        Case "令和"
                                            strEra = "R"
                                        Case Else
                                            strEra = String.Empty

                                    End Select
                                    XlsReport1.Cell("**代表_前_生年月日1").Value = strEra
                                    XlsReport1.Cell("**代表_前_生年月日2").Value = CInt(dateValue.ToString("yy", objCulture).Substring(0, 1))
                                    XlsReport1.Cell("**代表_前_生年月日3").Value = CInt(dateValue.ToString("yy", objCulture).Substring(1, 1))
                                    XlsReport1.Cell("**代表_前_生年月日4").Value = dateValue.ToString("MM", objCulture).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_生年月日5").Value = dateValue.ToString("MM", objCulture).Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_生年月日6").Value = dateValue.ToString("dd", objCulture).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_生年月日7").Value = dateValue.ToString("dd", objCulture).Substring(1, 1)

                                End If

                            End If

                        ' Codes 5 to 8 all draw the same arrow at AZ6, so rows with several of
                        ' them stack identical arrows there.
                        Case 5
                            XlsReport1.Cell("AZ6").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)
                        Case 6
                            XlsReport1.Cell("AZ6").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)
                        Case 7
                            XlsReport1.Cell("AZ6").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)
                        Case 8
                            XlsReport1.Cell("AZ6").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)
                        Case 9
                            ' BL6 is marked only by code 9.
                            XlsReport1.Cell("BL6").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)

                        Case 10
                            ' Code 10 is the only one marked on row 7.
                            XlsReport1.Cell("D7").Drawing.AddShape(ShapeType.WingedArrow, 1.0, -1.0, 6.0, 5.0)

                    End Select
                Next


            End Using

            ' The page and report are closed before ErrorNo and Document are read.
            blnReportOpen = False
            ' The flag was cleared just before these calls. If Page.End or Report.End throws here,
            ' Finally does not call them a second time.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' The document is returned only when the engine reports no error; otherwise
            ' objDocument is left as passed in and the result is False.
            If XlsReport1.ErrorNo = 0 Then

                ' objDocument is passed ByRef, so this assignment is what hands the finished
                ' document back to the caller.
                objDocument = XlsReport1.Document

                ' The function name holds the result, so execution continues through Finally,
                ' which finds blnReportOpen False, and the function returns True.
                PrintXlsB01_0 = True

            Else
                ' A nonzero ErrorNo gives False even though no exception was raised. gErrMsg is
                ' not called on this path.
                PrintXlsB01_0 = False
            End If


        Catch ex As Exception
            ' Any exception, including an empty view indexed with (0) or a failed CDbl or CDate,
            ' is logged with its stack trace and the method returns False without assigning
            ' objDocument.
            Call gErrMsg("clsPrintDocment - PrintXlsB01_0", ex.StackTrace, enmErrMsg.errResumeNext, "")

            ' Setting the function name lets Finally run and then ends the function with False.
            ' That Finally call closes the page and report if the exception came while they were
            ' open.
            PrintXlsB01_0 = False
        Finally
            ' This is True only when an exception, or the cancel Return, left the page and report
            ' open after Page.Start. In that case both are ended here in the same order as on the
            ' normal path.
            If blnReportOpen Then
                XlsReport1.Page.End()
                XlsReport1.Report.End()
            End If
        End Try


    End Function

End Class
