' Fills the header of one Excel report template through the VBReport8 object XlsReport1.
' Print_HeaderB02_12 draws the stamp boxes, writes the submission date in Japanese-era form and
' picks which fee-payment authority block to print. It then writes the applicant's trade name,
' address and contact details, and last calls PrintLicenseNumber to spread the company's license
' number across one cell per digit. PrintRegistNumber does the same digit spreading for a
' registration number looked up by record ID. Each method opens its own clsApplication and reads
' only row 0 of each DataView it gets. Exceptions are caught, passed to gErrMsg and not rethrown,
' so a failure leaves that method's later cells unwritten while the caller returns normally.
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' 免許番号記載(KBK用)
    ''' </summary>
    ''' <param name="intCompanyCD">法人CD</param>
    Private Sub PrintLicenseNumber(ByVal intCompanyCD As Integer)

        ' Any exception is caught below, whether from view(0) on an empty view when no company row
        ' exists or from a Substring, and cells already written keep their values.
        Try
            Dim view As DataView
            Using clsApp As New clsApplication

                view = clsApp.GetCompanyData(intCompanyCD)
                ' Each part is left-padded with zeros to its fixed width (2, 2, 6) only to test
                ' for an all-zero number; for example "5", "12", "345" give "0512000345". A null
                ' part yields spaces, not zeros, because its fallback already has full width.
                Dim strLicenseNumber As String = Nz(view(0)("LicenseNumber1"), "  ").PadLeft(2, "0"c) &
                                                Nz(view(0)("LicenseNumber2"), "  ").PadLeft(2, "0"c) &
                                                Nz(view(0)("LicenseNumber3"), "      ").PadLeft(6, "0"c)

                ' Printing is skipped only when every part is stored as zeros, e.g. "0", "00", "0"
                ' pads to "0000000000". All-null parts give spaces, pass this test, and then write
                ' nothing because their lengths are 0.
                If strLicenseNumber <> "0000000000" Then

                    ' The raw, unpadded lengths decide placement: each part is right-aligned in
                    ' its cells, and a 0 is written into every leading cell it does not fill.
                    Dim intLicenseNumber1Len As Integer = Nz(view(0)("LicenseNumber1"), "").Length
                    Dim intLicenseNumber2Len As Integer = Nz(view(0)("LicenseNumber2"), "").Length
                    Dim intLicenseNumber3Len As Integer = Nz(view(0)("LicenseNumber3"), "").Length

                    '*** 都道府県020106
                    '免許証*** K000
                    '***号
                    If intLicenseNumber1Len = 1 Then
                        ' A one-digit first part such as "7" prints as 0 and 7 in cells 1 and 2;
                        ' lengths other than 1 or 2 leave both cells as they are.
                        XlsReport1.Cell("**届出時の免許証番号1").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(view(0)("LicenseNumber1"), "").Substring(0, 1)
                    ElseIf intLicenseNumber1Len = 2 Then
                        XlsReport1.Cell("**届出時の免許証番号1").Value = Nz(view(0)("LicenseNumber1"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(view(0)("LicenseNumber1"), "").Substring(1, 1)
                    End If

                    ' The second part is right-aligned across cells 3 and 4 the same way,
                    ' zero-filled on the left when it has one digit.
                    If intLicenseNumber2Len = 1 Then
                        XlsReport1.Cell("**届出時の免許証番号3").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(view(0)("LicenseNumber2"), "").Substring(0, 1)
                    ElseIf intLicenseNumber2Len = 2 Then
                        XlsReport1.Cell("**届出時の免許証番号3").Value = Nz(view(0)("LicenseNumber2"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(view(0)("LicenseNumber2"), "").Substring(1, 1)
                    End If

                    ' The third part fills cells 5 to 10 from the right; e.g. "123" gives 0, 0, 0,
                    ' 1, 2, 3. A length of 0 or above 6 matches no case and writes nothing.
                    Select Case intLicenseNumber3Len
                        Case 6
                            XlsReport1.Cell("**届出時の免許証番号5").Value = Nz(view(0)("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(view(0)("LicenseNumber3"), "").Substring(1, 1)
                            XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(view(0)("LicenseNumber3"), "").Substring(2, 1)
                            XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(view(0)("LicenseNumber3"), "").Substring(3, 1)
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(view(0)("LicenseNumber3"), "").Substring(4, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(view(0)("LicenseNumber3"), "").Substring(5, 1)
                        Case 5
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(view(0)("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(view(0)("LicenseNumber3"), "").Substring(1, 1)
                            XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(view(0)("LicenseNumber3"), "").Substring(2, 1)
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(view(0)("LicenseNumber3"), "").Substring(3, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(view(0)("LicenseNumber3"), "").Substring(4, 1)
                        Case 4
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(view(0)("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(view(0)("LicenseNumber3"), "").Substring(1, 1)
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(view(0)("LicenseNumber3"), "").Substring(2, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(view(0)("LicenseNumber3"), "").Substring(3, 1)
                        Case 3
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(view(0)("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(view(0)("LicenseNumber3"), "").Substring(1, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(view(0)("LicenseNumber3"), "").Substring(2, 1)
                        Case 2
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(view(0)("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(view(0)("LicenseNumber3"), "").Substring(1, 1)
                        Case 1
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号9").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(view(0)("LicenseNumber3"), "").Substring(0, 1)
                    End Select

                End If
            End Using

        Catch ex As Exception
            ' Only the stack trace is handed to gErrMsg, and the exception is not rethrown, so the
            ' calling header method carries on.
            gErrMsg("clsPrintDocment - PrintLicenseNumber", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' 登録番号記載(KBK用)
    ''' </summary>
    ''' <param name="intID">ID</param>
    Private Sub PrintRegistNumber(ByVal intID As Integer)

        ' Same handling as PrintLicenseNumber: a failure is reported, and the cells set before it
        ' stay filled.
        Try
            Dim view As DataView
            Using clsApp As New clsApplication
                Dim intRegistNumberLen As Integer
                Dim intRegistNumber2Len As Integer
                Dim intRegistNumber3Len As Integer

                ' The data comes from GetDeathData keyed by record ID, not by company code. Only
                ' row 0 is read, so an empty result raises an exception that the Catch below
                ' handles.
                view = clsApp.GetDeathData(intID)
                intRegistNumberLen = Nz(view(0)("RegistNumber"), "").Length
                intRegistNumber2Len = Nz(view(0)("RegistNumber2"), "").Length
                intRegistNumber3Len = Nz(view(0)("RegistNumber3"), "").Length
                ' The first registration part is right-aligned into cells 1 and 2 and zero-filled
                ' on the left; any length other than 1 or 2 writes nothing.
                If intRegistNumberLen = 1 Then
                    XlsReport1.Cell("**届出時の登録番号1").Value = 0
                    XlsReport1.Cell("**届出時の登録番号2").Value = Nz(view(0)("RegistNumber"), "").Substring(0, 1)
                ElseIf intRegistNumberLen = 2 Then
                    XlsReport1.Cell("**届出時の登録番号1").Value = Nz(view(0)("RegistNumber"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の登録番号2").Value = Nz(view(0)("RegistNumber"), "").Substring(1, 1)
                End If

                ' The second part occupies six cells (3 to 8), right-aligned; e.g. "4567" prints
                ' 0, 0, 4, 5, 6, 7. Lengths of 0 or above 6 leave these cells untouched.
                Select Case intRegistNumber2Len
                    Case 6
                        XlsReport1.Cell("**届出時の登録番号3").Value = Nz(view(0)("RegistNumber2"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の登録番号4").Value = Nz(view(0)("RegistNumber2"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の登録番号5").Value = Nz(view(0)("RegistNumber2"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の登録番号6").Value = Nz(view(0)("RegistNumber2"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の登録番号7").Value = Nz(view(0)("RegistNumber2"), "").Substring(4, 1)
                        XlsReport1.Cell("**届出時の登録番号8").Value = Nz(view(0)("RegistNumber2"), "").Substring(5, 1)
                    Case 5
                        XlsReport1.Cell("**届出時の登録番号3").Value = 0
                        XlsReport1.Cell("**届出時の登録番号4").Value = Nz(view(0)("RegistNumber2"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の登録番号5").Value = Nz(view(0)("RegistNumber2"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の登録番号6").Value = Nz(view(0)("RegistNumber2"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の登録番号7").Value = Nz(view(0)("RegistNumber2"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の登録番号8").Value = Nz(view(0)("RegistNumber2"), "").Substring(4, 1)
                    Case 4
                        XlsReport1.Cell("**届出時の登録番号3").Value = 0
                        XlsReport1.Cell("**届出時の登録番号4").Value = 0
                        XlsReport1.Cell("**届出時の登録番号5").Value = Nz(view(0)("RegistNumber2"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の登録番号6").Value = Nz(view(0)("RegistNumber2"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の登録番号7").Value = Nz(view(0)("RegistNumber2"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の登録番号8").Value = Nz(view(0)("RegistNumber2"), "").Substring(3, 1)
                    Case 3
                        XlsReport1.Cell("**届出時の登録番号3").Value = 0
                        XlsReport1.Cell("**届出時の登録番号4").Value = 0
                        XlsReport1.Cell("**届出時の登録番号5").Value = 0
                        XlsReport1.Cell("**届出時の登録番号6").Value = Nz(view(0)("RegistNumber2"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の登録番号7").Value = Nz(view(0)("RegistNumber2"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の登録番号8").Value = Nz(view(0)("RegistNumber2"), "").Substring(2, 1)
                    Case 2
                        XlsReport1.Cell("**届出時の登録番号3").Value = 0
                        XlsReport1.Cell("**届出時の登録番号4").Value = 0
                        XlsReport1.Cell("**届出時の登録番号5").Value = 0
                        XlsReport1.Cell("**届出時の登録番号6").Value = 0
                        XlsReport1.Cell("**届出時の登録番号7").Value = Nz(view(0)("RegistNumber2"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の登録番号8").Value = Nz(view(0)("RegistNumber2"), "").Substring(1, 1)
                    Case 1
                        XlsReport1.Cell("**届出時の登録番号3").Value = 0
                        XlsReport1.Cell("**届出時の登録番号4").Value = 0
                        XlsReport1.Cell("**届出時の登録番号5").Value = 0
                        XlsReport1.Cell("**届出時の登録番号6").Value = 0
                        XlsReport1.Cell("**届出時の登録番号7").Value = 0
                        XlsReport1.Cell("**届出時の登録番号8").Value = Nz(view(0)("RegistNumber2"), "").Substring(0, 1)
                End Select

                ' The third part has a single cell (9). It is written only for a one-character
                ' value that is not 0; otherwise cell 9 keeps its template content.
                If intRegistNumber3Len = 1 Then
                    If view(0)("RegistNumber3") <> 0 Then
                        XlsReport1.Cell("**届出時の登録番号9").Value = Nz(view(0)("RegistNumber3"), "").Substring(0, 1)
                    End If
                End If
            End Using

        Catch ex As Exception
            ' The exception is reported and not rethrown.
            gErrMsg("clsPrintDocment - PrintRegistNumber", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Builds the header for form B02_12. The steps run in a fixed order inside one Try: stamp
    ''' boxes, submission date, fee authority, trade name, applicant block, then the license-number
    ''' digits. An exception at any step skips all the steps after it.
    ''' </summary>
    Private Sub Print_HeaderB02_12(ByVal intCompanyCD As Integer)
        Try
            Dim dataview As DataView
            Dim dataviewCompany As DataView
            Dim dataviewOffice As DataView
            Dim dataviewApplicant As DataView
            '申請者が中央官庁の場合、ヘッダーを印字する領域を狭くする
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            '予約
            Dim dateAddDate As Date = gPrtOption.dateAddDate

            ' These start empty, so the applicant name cell is written blank when CorporatePrivate
            ' is null.
            Dim strTRN As String = String.Empty
            Dim strTRNKana As String = String.Empty

            ' The drawing settings are made before the two AddShape calls so the stamp rectangles
            ' are drawn filled black with a weight-3 border. Afterwards the fill becomes
            ' transparent and the weight 1.5 for the strike lines drawn later.
            XlsReport1.Cell("").Drawing.FillColor = Color.Black
            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3
            '←スタンプ押印
            XlsReport1.Cell("B30").Drawing.AddShape(ShapeType.Rectangle, 4.0#, 1.2, 5.0#, 2)
            ' A second rectangle with the same size and offsets is placed at B45.
            XlsReport1.Cell("B45").Drawing.AddShape(ShapeType.Rectangle, 4.0#, 1.2, 5.0#, 2)
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            '予約
            If Not IsDBNull(dateAddDate) Then
                ' The era, year, month and day cells are filled only when the option holds a date
                ' other than the default Date value; otherwise they stay blank.
                If dateAddDate <> Nothing Then
                    Dim d As Date = CDate(mclsCP.gvarNullToEmpty(dateAddDate))
                    Dim o As String = String.Empty
                    ' A ja-JP culture with JapaneseCalendar makes "gg" give the era name and "yy"
                    ' the year within that era. A year string such as "05" is stored as the
                    ' integer 5, and month and day likewise lose their leading zero.
                    Dim JCal As New System.Globalization.CultureInfo("ja-JP", True)
                    JCal.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                    XlsReport1.Cell("**提出日_元号").Value = d.ToString("gg", JCal)
                    XlsReport1.Cell("**提出日_年").Value = CType(d.ToString("yy", JCal), Integer)
                    XlsReport1.Cell("**提出日_月").Value = CType(d.ToString("MM", JCal), Integer)
                    XlsReport1.Cell("**提出日_日").Value = CType(d.ToString("dd", JCal), Integer)
                End If
            End If


            Using clsApp As New clsApplication
                ' Row 0 of the license-holder data decides which authority block is printed. flg
                ' records whether the regional-bureau branch ran.
                dataview = clsApp.GetLicenseHolderData(intCompanyCD)
                Dim flg As Boolean = False
                '登録免許税の納付　地方整備局長
                If Not IsDBNull(dataview(0)("RegionalBureauCD")) Then
                    If Not dataview(0)("RegionalBureauCD") = 0 Then
                        If Not dataview(0)("RegionalBureauCD") = 1 Then
                            If Not dataview(0)("RegionalBureauCD") = 10 Then
                                '北海道地方整備局　の「局」とその下の線を削除
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dataview(0)("RegionalBureauNM")) & "長"
                            ElseIf dataview(0)("RegionalBureauCD") = 10 Then
                                '沖縄総合事務局　の下の線を削除
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dataview(0)("RegionalBureauNM"))
                            End If
                            XlsReport1.Cell("G9").Drawing.AddLine(ShapeType.StraightLine, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("G9").Drawing.AddLine(ShapeType.StraightLine, 20.0, 3.5, 30.0, 3.5)
                            flg = True
                        End If
                    End If
                End If
                ' A null code, 0 or 1 falls through to here. The governor cell gets the license
                ' holder name, the bureau cell gets fixed text, and the double line is drawn in G8
                ' instead of G9.
                If flg = False Then
                    '登録免許税の納付　都道府県知事
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dataview(0)("LicenseHoldersNM"))
                    '登録免許税の納付　地方整備局長
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("G8").Drawing.AddLine(ShapeType.StraightLine, 2.0, 2.5, 27.0, 2.5)
                    XlsReport1.Cell("G8").Drawing.AddLine(ShapeType.StraightLine, 2.0, 3.5, 27.0, 3.5)
                End If

                ' The trade name and its kana come from the company row; when CorporatePrivate is
                ' null, both remain empty strings.
                dataviewCompany = clsApp.GetCompanyData(intCompanyCD)
                If Not IsDBNull(dataviewCompany(0)("CorporatePrivate")) Then
                    ' Value 1 builds the name through TrnEditAldevo, with mode 1 for the name
                    ' and mode 2 for the kana. Other values use the stored text. Kana is converted
                    ' to half-width in both cases.
                    If CDbl(Nz(dataviewCompany(0)("CorporatePrivate"), "")) = 1 Then
                        strTRN = TrnEditAldevo(Nz(dataviewCompany(0)("TRN"), Nothing), Nz(dataviewCompany(0)("CorporateType"), 0), Nz(dataviewCompany(0)("CorporateTypePos"), 1), 1)
                        strTRNKana = StrConv(TrnEditAldevo(Nz(dataviewCompany(0)("TRNKana"), Nothing), Nz(dataviewCompany(0)("CorporateType"), 0), Nz(dataviewCompany(0)("CorporateTypePos"), 1), 2), VbStrConv.Narrow)
                    Else
                        strTRN = Nz(dataviewCompany(0)("TRN"), "")
                        strTRNKana = StrConv(Nz(dataviewCompany(0)("TRNKana"), ""), VbStrConv.Narrow)
                    End If
                End If
                ' The applicant block is printed only when gPrtOption.blnApplicant is set. The
                ' office and applicant rows are looked up by gCompanyInfo.lngCompanyCD, while the
                ' printed trade name comes from the row for intCompanyCD.
                If blnApplicant Then
                    '申請者（本社）
                    dataviewOffice = clsApp.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)
                    '申請者（登記担当者）
                    dataviewApplicant = clsApp.GetApplicantData(gCompanyInfo.lngCompanyCD, True)

                    XlsReport1.Cell("**申請者_商号又は名称").Value = strTRN
                    ' Each lookup is guarded by Count, so an empty result simply leaves its cells
                    ' blank.
                    If dataviewOffice.Count > 0 Then
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(dataviewOffice(0)("ApplicantZipCD"), "")
                        Dim address As String = Nz(dataviewOffice(0)("PrefName1"), "") + Nz(dataviewOffice(0)("PrefName2"), "") + Nz(dataviewOffice(0)("PrefName3"), "") + Nz(dataviewOffice(0)("ApplicantAddress"), "")
                        If address.Length <= 20 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = address.Substring(0, address.Length)
                        ElseIf address.Length > 20 And address.Length <= 40 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = address.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = address.Substring(20, address.Length - 20)
                        ElseIf address.Length > 40 And address.Length <= 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = address.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = address.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = address.Substring(40, address.Length - 40)
                        ElseIf address.Length > 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = address.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = address.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = address.Substring(40, 20)
                            XlsReport1.Cell("**申請者_所在地4").Value = address.Substring(60, address.Length - 60)
                        End If
                        XlsReport1.Cell("**申請者_電話番号").Value = Nz(dataviewOffice(0)("TEL"), "")
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(dataviewOffice(0)("FAX"), "")
                    End If
                    ' Position and name come from the first row returned by GetApplicantData
                    ' called with True.
                    If dataviewApplicant.Count > 0 Then
                        XlsReport1.Cell("**申請者_役職").Value = Nz(dataviewApplicant(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(dataviewApplicant(0)("NM"), "")
                    End If
                End If

                ' The digit cells are filled last. PrintLicenseNumber opens its own clsApplication
                ' and catches its own errors, so a failure there never reaches the Catch below.
                PrintLicenseNumber(intCompanyCD)
            End Using

        Catch ex As Exception
            ' Any failure in the header steps is reported with its stack trace and not rethrown,
            ' so the cells written so far remain.
            gErrMsg("clsPrintDocment - PrintLicenseNumber", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

End Class
