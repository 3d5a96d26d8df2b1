' Fills an Excel template through VBReport8 with officer change entries for one record, then hands
' the finished document back to the caller. PrintXlsB02 loads the rows for lngID, sorts them, and
' walks them in that order. A row whose Modtype is 2, or whose Modtype is 4 with Yobi5 equal to 1,
' fills one officer slot with before and after values; other rows are passed over. Two slots fit
' on a page, and when a third is needed the page is closed and a fresh copy of Sheet1 is started
' with its rectangles, margins and license number drawn again. Dates are split into a Japanese era
' letter plus single digits, and names, role codes and registration numbers are spread one
' character per cell, all through the shared XlsReport1 object, which carries the page state
' across the loop.
Imports GrapeCity.Win.MultiRow
Imports AdvanceSoftware.VBReport8
Imports System.Drawing
Imports VBReport8.Viewer
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Imports System.IO
Imports Aldevo.clsFormPrintClass
Imports Aldevo.mclsCP
Imports Aldevo.mdlPublicDefinition

Partial Public Class clsPrintDocment
    ''' <summary>
    ''' Returns True and sets objDocument to the built document only when VBReport ends with ErrorNo
    ''' 0. It returns False, leaving objDocument as passed, on cancellation, on a nonzero ErrorNo,
    ''' or when an exception is caught. strFileName names the template file and is also the key
    ''' passed to GetTBDocData for margins. lngCompanyCD is handed to PrintLicenseNumber on every
    ''' page, lngID selects the rows, and strSort plus strASC become the DataView sort.
    ''' </summary>
    Function PrintXlsB02(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long, ByVal strSort As String, ByVal strASC As String) As Boolean

        ' Change rows for lngID. Their sorted order decides which entry lands in which slot and on
        ' which page.
        Dim rowData As DataView
        ' Staff row used for the after side of a Modtype 2 entry, and for both sides of a Modtype
        ' 4 entry. Only its row 0 is read, so an empty result throws and ends in the Catch, which
        ' returns False.
        Dim YakuinData As DataView
        ' Staff row for the before side of a Modtype 2 entry, looked up separately from the after
        ' side by Yobi3.
        Dim YakuinKeishoData As DataView
        ' Slot number on the current page, built into every cell name, as in "**役員1_変更区分". It is 1
        ' or 2 while a slot is being filled and reaches 3 after the second slot, which triggers
        ' the next page break. It is reset to 1 on each new page.
        Dim intYakuinCount As Integer = 1

        Try
            Dim arrayRowInfo As New ArrayList
            Dim arrayRowHeight As New ArrayList

            Dim intPrintCount As Integer = CInt(gPrtOption.intPrintCopies)
            Dim dateAddDate As DateTime = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' The template path is gstrFromFilePath followed by strFileName and ".xls". For
            ' example, strFileName "B02" opens gstrFromFilePath & "B02.xls".
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' A nonempty user layout name replaces the whole path with
            ' gConfigOption.strPathFormFileUser plus the name exactly as given. No extension is
            ' added in this case.
            If gPrtOption.strUserLayoutName <> String.Empty Then XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName 'ユーザー設定フォーマット指定時の対応

            ' Report.Start and Report.File run before any page is opened. Every Cell write below
            ' happens between a Page.Start and its matching Page.End.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            ' The first page is a copy of Sheet1 of the template. Each later page break starts
            ' another copy of the same sheet with the same arguments.
            XlsReport1.Page.Start("Sheet1", "1")

            ' A short-lived clsApplication fetches the margin data keyed by strFileName for the
            ' first page. The same setMargin call is repeated after every page break.
            Using cls As New clsApplication
                setMargin(cls.GetTBDocData(strFileName))
            End Using

            ' Drawing defaults on Cell("") are set to black fill, black line and weight 3 before
            ' the two rectangles are added, so both shapes take this heavy black style.
            XlsReport1.Cell("").Drawing.FillColor = Color.Black
            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3
            ' Both rectangles use identical offset and size arguments (4.25, 1.2, 5.25, 2),
            ' anchored at B16 and B34. The same pair is added again at each page break so that
            ' every page carries both.
            XlsReport1.Cell("B16").Drawing.AddShape(ShapeType.Rectangle, 4.25, 1.2, 5.25, 2)

            XlsReport1.Cell("B34").Drawing.AddShape(ShapeType.Rectangle, 4.25, 1.2, 5.25, 2)

            ' Fill returns to transparent and the line weight to 1.5 once the rectangles are
            ' placed, so the heavy black style does not apply to anything drawn afterwards.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' The license number for lngCompanyCD is written on the first page here, and again
            ' after each page break.
            PrintLicenseNumber(lngCompanyCD)

            ' One clsApplication serves every lookup in the loop, including the margin refetch at
            ' page breaks. The Using disposes it on normal exit, on the early Return and when an
            ' exception leaves the block.
            Using cls As New clsApplication

                ' GetDocData_B02 returns the change rows for lngID as a DataView, which the loop
                ' reads by index.
                rowData = cls.GetDocData_B02(lngID)
                ' strSort and strASC are joined with nothing between them, so one of them has to
                ' supply the separating space. For example, "ModDate" and " DESC" give "ModDate
                ' DESC".
                rowData.Sort = strSort & strASC

                ' A pending cancel returns False before any row is written. The report and first
                ' page have been started at this point, but objDocument is not assigned.
                If gPrintCancel = True Then Return False

                ' Rows are visited in the sorted order. An empty view skips the loop and still
                ' produces one page holding only the rectangles and the license number.
                For Line As Integer = 0 To rowData.Count - 1
                    ' Modtype selects the handler. Values 2 and 4 may fill an officer slot, and
                    ' any other value leaves the row unprinted.
                    Select Case Nz(rowData(Line)("Modtype"), "")
                        ' Modtype 2 fills the after side from the staff found by Yobi4 and the
                        ' before side from the staff found by Yobi3. Note decides which of the two
                        ' sides is written.
                        Case 2 '役員
                            ' Page break check before a slot is used. Once two slots are filled
                            ' the counter stands at 3, so the current page is closed and a new one
                            ' opened. Example: three Modtype 2 rows fill slots 1 and 2 on page 1;
                            ' the third closes page 1 and lands in slot 1 of page 2.
                            If Not intYakuinCount < 3 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")

                                ' The new page gets the same margins as the first, refetched
                                ' through the same clsApplication.
                                setMargin(cls.GetTBDocData(strFileName))

                                ' Same black style and rectangle pair as on the first page. The
                                ' style is reset to transparent and 1.5 before the license number
                                ' is written, matching the opening order.
                                XlsReport1.Cell("").Drawing.FillColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineWeight = 3
                                XlsReport1.Cell("B16").Drawing.AddShape(ShapeType.Rectangle, 4.25, 1.2, 5.25, 2)

                                XlsReport1.Cell("B34").Drawing.AddShape(ShapeType.Rectangle, 4.25, 1.2, 5.25, 2)

                                XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
                                XlsReport1.Cell("").Drawing.LineWeight = 1.5
                                PrintLicenseNumber(lngCompanyCD)

                                ' The counter returns to 1 so that the following cell names
                                ' address the top slot of the fresh page.
                                intYakuinCount = 1
                            End If

                            ' The slot's change category cell gets "1" for a Modtype 2 entry; the
                            ' Modtype 4 branch writes "2" instead.
                            XlsReport1.Cell("**役員" & intYakuinCount & "_変更区分").Value = "1"

                            ' The after block runs unless Note is 2, and the before block further
                            ' down runs unless Note is 1. A null Note becomes "0", so both blocks
                            ' run. Example: Note 2 prints only before values, and Note 1 prints
                            ' only after values.
                            If Nz(rowData(Line)("Note"), "0") <> 2 Then

                                ' The after change date comes from EntryDate. A null EntryDate
                                ' leaves the slot's seven after-date cells blank.
                                If Not IsDBNull(rowData(Line)("EntryDate")) Then

                                    ' The value passes through gvarNullToEmpty before it becomes a
                                    ' Date. The IsDBNull test just above keeps null dates out of
                                    ' this conversion.
                                    Dim workDate As Date = gvarNullToEmpty(rowData(Line)("EntryDate"))
                                    Dim wFormat As String = String.Empty
                                    ' A ja-JP culture set to JapaneseCalendar makes "gg" return
                                    ' the era name and "yy" the two-digit year within that era,
                                    ' rather than the Gregorian year.
                                    Dim cultureInfoE As New Globalization.CultureInfo("ja-JP", True)
                                    cultureInfoE.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                                    ' The era name maps to a single letter: Meiji M, Taisho T,
                                    ' Showa S, Heisei H, Reiwa R. Any other name writes an empty
                                    ' letter cell while the digit cells are still filled.
                                    Select Case workDate.ToString("gg", cultureInfoE)
                                        Case "明治"
                                            wFormat = "M"
                                        Case "大正"
                                            wFormat = "T"
                                        Case "昭和"
                                            wFormat = "S"
                                        Case "平成"
                                            wFormat = "H"
                                        Case "令和"
                                            wFormat = "R"
                                        Case Else
                                            wFormat = ""
                                    End Select

                                    ' Seven cells hold the date: era letter, two year digits, two
                                    ' month digits and two day digits. Example: 2019-05-01 is
                                    ' Reiwa 1, so the cells get "R", 0, 1, "0", "5", "0", "1".
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日1").Value = wFormat
                                    ' The year digits go through CInt and are stored as numbers,
                                    ' while the month and day digits stay one-character strings.
                                    ' "yy", "MM" and "dd" are each zero-padded to two characters,
                                    ' so both Substring calls have a character to read.
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日2").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(0, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日3").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(1, 1))
                                    ' Month split. For example, March gives "0" and "3", and
                                    ' November gives "1" and "1".
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日4").Value = workDate.ToString("MM", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日5").Value = workDate.ToString("MM", cultureInfoE).Substring(1, 1)
                                    ' Day split. For example, the 7th gives "0" and "7", and the
                                    ' 25th gives "2" and "5".
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日6").Value = workDate.ToString("dd", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日7").Value = workDate.ToString("dd", cultureInfoE).Substring(1, 1)
                                End If

                                ' The staff row for the after side is looked up by the key in
                                ' Yobi4, and only row 0 of the result is read below.
                                YakuinData = cls.GetStaffData(Nz(rowData(Line)("Yobi4"), ""))

                                ' The role code from Yobi2 fills two cells. A one-character code
                                ' gets a leading "0" (for example, "5" becomes "0" and "5"), a
                                ' two-character code is split, and any other length leaves both
                                ' cells as they were.
                                If Not IsDBNull(rowData(Line)("Yobi2")) Then
                                    If Nz(rowData(Line)("Yobi2"), "").Length = 1 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_役名コード1").Value = "0"
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_役名コード2").Value = Nz(rowData(Line)("Yobi2"), "")
                                    ElseIf Nz(rowData(Line)("Yobi2"), "").Length = 2 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_役名コード1").Value = Nz(rowData(Line)("Yobi2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_役名コード2").Value = Nz(rowData(Line)("Yobi2"), "").Substring(1, 1)
                                    End If
                                End If

                                ' The registration number block runs only when RegistNumber1 is
                                ' not null. RegistNumber2 and RegistNumber3 are then read through
                                ' Nz with "" as the fallback argument.
                                If Not IsDBNull(YakuinData(0)("RegistNumber1")) Then

                                    ' The lengths of the first two parts choose the layout. The
                                    ' first part fills cells 1 and 2, and the second part fills
                                    ' cells 3 to 8.
                                    Dim len1 As Integer = Nz(YakuinData(0)("RegistNumber1"), "").Length
                                    Dim len2 As Integer = Nz(YakuinData(0)("RegistNumber2"), "").Length

                                    ' The first part is two cells wide. A single character is
                                    ' preceded by a numeric 0, two characters are split, and any
                                    ' other length leaves cells 1 and 2 untouched.
                                    If len1 = 1 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号1").Value = 0
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号2").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf len1 = 2 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号1").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号2").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' The second part is right-aligned in six cells with leading
                                    ' zeros, so for lengths 1 to 6 its last character lands in
                                    ' cell 8. Example: "1234" gives 0, 0, "1", "2", "3", "4". A
                                    ' length of 0, or more than 6, matches no case and writes none
                                    ' of cells 3 to 8.
                                    Select Case len2
                                        Case 6
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            ' The padding zeros here are the number 0, while the
                                            ' copied digits are one-character strings.
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                        ' A single character lands in cell 8 after five zeros. For
                                        ' example, "7" gives 0, 0, 0, 0, 0, "7".
                                        Case 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    ' The third part goes whole into cell 9, with no splitting and
                                    ' no length check.
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号9").Value = Nz(YakuinData(0)("RegistNumber3"), "")
                                End If

                                ' The kana reading is spread one character per cell, placed at an
                                ' offset equal to its index from the cell named "**役員n_後_フリガナ1".
                                If Not IsDBNull(YakuinData(0)("StaffKana")) Then
                                    Dim strTextTemp As String = Nz(YakuinData(0)("StaffKana"), "")
                                    ' Up to 20 characters fit in the first run. An empty string
                                    ' writes nothing.
                                    If strTextTemp.Length <= 20 Then
                                        For row1 As Integer = 0 To strTextTemp.Length - 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_フリガナ1", row1, 0).Value = strTextTemp(row1)
                                        Next
                                    Else
                                        ' Longer readings continue in a second run that starts at
                                        ' "**役員n_後_フリガナ21", with the offset restarting at 0.
                                        ' Example: 23 characters put indexes 0 to 19 in the first
                                        ' run and indexes 20 to 22 at offsets 0 to 2 of the
                                        ' second.
                                        If strTextTemp.Length > 20 Then
                                            For row2 As Integer = 0 To 19
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_後_フリガナ1", row2, 0).Value = strTextTemp(row2)
                                            Next
                                            For row2 As Integer = 20 To strTextTemp.Length - 1
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_後_フリガナ21", row2 - 20, 0).Value = strTextTemp(row2)
                                            Next
                                        End If
                                    End If
                                End If

                                ' The name uses the same split as the kana, into the "_後_氏名1" and
                                ' "_後_氏名21" runs. The second loop has no upper bound, so
                                ' characters past index 39 are still written, at offsets beyond 19
                                ' of the second run.
                                If Not IsDBNull(YakuinData(0)("NM")) Then
                                    Dim strTextTemp As String = Nz(YakuinData(0)("NM"), "")
                                    If strTextTemp.Length <= 20 Then
                                        For row1 As Integer = 0 To strTextTemp.Length - 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_氏名1", row1, 0).Value = strTextTemp(row1)
                                        Next
                                    Else
                                        If strTextTemp.Length > 20 Then
                                            For row As Integer = 0 To 19
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_後_氏名1", row, 0).Value = strTextTemp(row)
                                            Next
                                            For row As Integer = 20 To strTextTemp.Length - 1
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_後_氏名21", row - 20, 0).Value = strTextTemp(row)
                                            Next
                                        End If
                                    End If
                                End If

                                ' The birth date of the after-side staff uses the same era-letter
                                ' and digit layout as the change date, written into the "_後_生年月日"
                                ' cells.
                                If Not IsDBNull(YakuinData(0)("Birthday")) Then
                                    Dim workDate As Date = gvarNullToEmpty(YakuinData(0)("Birthday"))
                                    Dim wFormat As String = String.Empty
                                    Dim cultureInfoE As New Globalization.CultureInfo("ja-JP", True)
                                    cultureInfoE.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                                    Select Case workDate.ToString("gg", cultureInfoE)
                                        Case "明治"
                                            wFormat = "M"
                                        Case "大正"
                                            wFormat = "T"
                                        Case "昭和"
                                            wFormat = "S"
                                        Case "平成"
                                            wFormat = "H"
                                        Case "令和"
                                            wFormat = "R"
                                        Case Else
                                            wFormat = ""
                                    End Select

                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日1").Value = wFormat
                                    ' Example: a birthday of 1975-06-15 is Showa 50, so the cells
                                    ' get "S", 5, 0, "0", "6", "1", "5".
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日2").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(0, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日3").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(1, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日4").Value = workDate.ToString("MM", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日5").Value = workDate.ToString("MM", cultureInfoE).Substring(1, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日6").Value = workDate.ToString("dd", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日7").Value = workDate.ToString("dd", cultureInfoE).Substring(1, 1)
                                End If
                            End If

                            ' The before side of a Modtype 2 entry is skipped only when Note is 1.
                            If Nz(rowData(Line)("Note"), "0") <> 1 Then
                                ' The before-side staff is looked up by Yobi3, independently of
                                ' the after-side lookup by Yobi4, so the two sides can show
                                ' different people.
                                YakuinKeishoData = cls.GetStaffData(Nz(rowData(Line)("Yobi3"), ""))

                                ' The before change date is taken from ModDate and written into
                                ' the "_前_変更年月日" cells.
                                If Not IsDBNull(rowData(Line)("ModDate")) Then
                                    Dim workDate As Date = gvarNullToEmpty(rowData(Line)("ModDate"))
                                    Dim wFormat As String = String.Empty
                                    Dim cultureInfoE As New Globalization.CultureInfo("ja-JP", True)
                                    cultureInfoE.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                                    Select Case workDate.ToString("gg", cultureInfoE)
                                        Case "明治"
                                            wFormat = "M"
                                        Case "大正"
                                            wFormat = "T"
                                        Case "昭和"
                                            wFormat = "S"
                                        Case "平成"
                                            wFormat = "H"
                                        Case "令和"
                                            wFormat = "R"
                                        Case Else
                                            wFormat = ""
                                    End Select

                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日1").Value = wFormat
                                    ' Example for the before date: 1989-01-08 is Heisei 1, giving
                                    ' "H", 0, 1, "0", "1", "0", "8".
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日2").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(0, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日3").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(1, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日4").Value = workDate.ToString("MM", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日5").Value = workDate.ToString("MM", cultureInfoE).Substring(1, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日6").Value = workDate.ToString("dd", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日7").Value = workDate.ToString("dd", cultureInfoE).Substring(1, 1)
                                End If

                                ' The before role code comes from Yobi1, with the same one-digit
                                ' padding and two-digit split as the after code.
                                If Not IsDBNull(rowData(Line)("Yobi1")) Then
                                    If Nz(rowData(Line)("Yobi1"), "").Length = 1 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_役名コード1").Value = "0"
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_役名コード2").Value = Nz(rowData(Line)("Yobi1"), "")
                                    ElseIf Nz(rowData(Line)("Yobi1"), "").Length = 2 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_役名コード1").Value = Nz(rowData(Line)("Yobi1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_役名コード2").Value = Nz(rowData(Line)("Yobi1"), "").Substring(1, 1)
                                    End If
                                End If

                                ' The before registration number uses the same two-cell and
                                ' six-cell layout as the after one, but reads the Yobi3 staff row
                                ' and writes the "_前_登録番号" cells.
                                If Not IsDBNull(YakuinKeishoData(0)("RegistNumber1")) Then

                                    Dim len1 As Integer = Nz(YakuinKeishoData(0)("RegistNumber1"), "").Length
                                    Dim len2 As Integer = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Length

                                    If len1 = 1 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号1").Value = 0
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号2").Value = Nz(YakuinKeishoData(0)("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf len1 = 2 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号1").Value = Nz(YakuinKeishoData(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号2").Value = Nz(YakuinKeishoData(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' Same right alignment as the after side. For example, "56789"
                                    ' gives 0, "5", "6", "7", "8", "9".
                                    Select Case len2
                                        Case 6
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinKeishoData(0)("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    ' Cell 9 of the before number also receives RegistNumber3
                                    ' whole.
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号9").Value = Nz(YakuinKeishoData(0)("RegistNumber3"), "")

                                End If

                                ' The before kana and name come from the Yobi3 staff row and fill
                                ' the "_前_" runs, with the same 20-character first run and
                                ' overflow into the run ending in 21.
                                If Not IsDBNull(YakuinKeishoData(0)("StaffKana")) Then
                                    Dim strTextTemp As String = Nz(YakuinKeishoData(0)("StaffKana"), "")
                                    If strTextTemp.Length <= 20 Then
                                        For row1 As Integer = 0 To strTextTemp.Length - 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_フリガナ1", row1, 0).Value = strTextTemp(row1)
                                        Next
                                    Else
                                        If strTextTemp.Length > 20 Then
                                            For row2 As Integer = 0 To 19
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_前_フリガナ1", row2, 0).Value = strTextTemp(row2)
                                            Next
                                            For row2 As Integer = 20 To strTextTemp.Length - 1
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_前_フリガナ21", row2 - 20, 0).Value = strTextTemp(row2)
                                            Next
                                        End If
                                    End If
                                End If

                                ' The before name follows the same pattern. A null name skips the
                                ' block, and an empty one writes no cells.
                                If Not IsDBNull(YakuinKeishoData(0)("NM")) Then
                                    Dim strTextTemp As String = Nz(YakuinKeishoData(0)("NM"), "")
                                    If strTextTemp.Length <= 20 Then
                                        For row1 As Integer = 0 To strTextTemp.Length - 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_氏名1", row1, 0).Value = strTextTemp(row1)
                                        Next
                                    Else
                                        If strTextTemp.Length > 20 Then
                                            For row As Integer = 0 To 19
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_前_氏名1", row, 0).Value = strTextTemp(row)
                                            Next
                                            For row As Integer = 20 To strTextTemp.Length - 1
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_前_氏名21", row - 20, 0).Value = strTextTemp(row)
                                            Next
                                        End If
                                    End If
                                End If

                                ' The before birth date is read from the Yobi3 staff row.
                                If Not IsDBNull(YakuinKeishoData(0)("Birthday")) Then
                                    Dim workDate As Date = gvarNullToEmpty(YakuinKeishoData(0)("Birthday"))
                                    Dim wFormat As String = String.Empty
                                    Dim cultureInfoE As New Globalization.CultureInfo("ja-JP", True)
                                    cultureInfoE.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                                    Select Case workDate.ToString("gg", cultureInfoE)
                                        Case "明治"
                                            wFormat = "M"
                                        Case "大正"
                                            wFormat = "T"
                                        Case "昭和"
                                            wFormat = "S"
                                        Case "平成"
                                            wFormat = "H"
                                        Case "令和"
                                            wFormat = "R"
                                        Case Else
                                            wFormat = ""
                                    End Select

                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日1").Value = wFormat
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日2").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(0, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日3").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(1, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日4").Value = workDate.ToString("MM", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日5").Value = workDate.ToString("MM", cultureInfoE).Substring(1, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日6").Value = workDate.ToString("dd", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日7").Value = workDate.ToString("dd", cultureInfoE).Substring(1, 1)
                                End If
                            End If

                            ' The slot advances after both sides have been handled, even when Note
                            ' suppressed one of them, so each Modtype 2 row uses a full slot.
                            intYakuinCount += 1

                        ' A Modtype 4 entry fills a slot only when Yobi5 is 1; other Modtype 4
                        ' rows use no slot and do not affect paging. In this branch the kana and
                        ' names come straight from the row (Yobi4, AftMod, Yobi3, BefMod).
                        ' Registration numbers and birth dates come from one staff lookup.
                        Case 4
                            '役員・経理に関する事項
                            If Nz(rowData(Line)("Yobi5"), "0") = 1 Then
                                ' Same two-slot page break as in the Modtype 2 branch. Both
                                ' branches share intYakuinCount, so Modtype 2 and Modtype 4
                                ' entries mix on one page in sorted order.
                                If Not intYakuinCount < 3 Then
                                    XlsReport1.Page.End()
                                    XlsReport1.Page.Start("Sheet1", "1")

                                    setMargin(cls.GetTBDocData(strFileName))

                                    XlsReport1.Cell("").Drawing.FillColor = Color.Black
                                    XlsReport1.Cell("").Drawing.LineColor = Color.Black
                                    XlsReport1.Cell("").Drawing.LineWeight = 3
                                    XlsReport1.Cell("B16").Drawing.AddShape(ShapeType.Rectangle, 4.25, 1.2, 5.25, 2)

                                    XlsReport1.Cell("B34").Drawing.AddShape(ShapeType.Rectangle, 4.25, 1.2, 5.25, 2)

                                    XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
                                    XlsReport1.Cell("").Drawing.LineWeight = 1.5
                                    PrintLicenseNumber(lngCompanyCD)

                                    ' The counter is reset here as well, so the slot written next
                                    ' is slot 1 of the new page.
                                    intYakuinCount = 1
                                End If

                                ' Change category "2" marks this slot as a Modtype 4 entry.
                                XlsReport1.Cell("**役員" & intYakuinCount & "_変更区分").Value = "2"

                                ' The after change date comes from ModDate in this branch. Note is
                                ' not read here, so both date blocks run whenever their dates are
                                ' present.
                                If Not IsDBNull(rowData(Line)("ModDate")) Then

                                    Dim workDate As Date = gvarNullToEmpty(rowData(Line)("ModDate"))
                                    Dim wFormat As String = String.Empty
                                    Dim cultureInfoE As New Globalization.CultureInfo("ja-JP", True)
                                    cultureInfoE.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                                    Select Case workDate.ToString("gg", cultureInfoE)
                                        Case "明治"
                                            wFormat = "M"
                                        Case "大正"
                                            wFormat = "T"
                                        Case "昭和"
                                            wFormat = "S"
                                        Case "平成"
                                            wFormat = "H"
                                        Case "令和"
                                            wFormat = "R"
                                        Case Else
                                            wFormat = ""
                                    End Select

                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日1").Value = wFormat
                                    ' Example: 2024-11-30 is Reiwa 6, so the year cells get 0 and
                                    ' 6, and the month and day cells get "1", "1", "3", "0".
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日2").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(0, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日3").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(1, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日4").Value = workDate.ToString("MM", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日5").Value = workDate.ToString("MM", cultureInfoE).Substring(1, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日6").Value = workDate.ToString("dd", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_変更年月日7").Value = workDate.ToString("dd", cultureInfoE).Substring(1, 1)
                                End If

                                ' The before change date comes from EntryDate in this branch.
                                If Not IsDBNull(rowData(Line)("EntryDate")) Then

                                    Dim workDate As Date = gvarNullToEmpty(rowData(Line)("EntryDate"))
                                    Dim wFormat As String = String.Empty
                                    Dim cultureInfoE As New Globalization.CultureInfo("ja-JP", True)
                                    cultureInfoE.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                                    Select Case workDate.ToString("gg", cultureInfoE)
                                        Case "明治"
                                            wFormat = "M"
                                        Case "大正"
                                            wFormat = "T"
                                        Case "昭和"
                                            wFormat = "S"
                                        Case "平成"
                                            wFormat = "H"
                                        Case "令和"
                                            wFormat = "R"
                                        Case Else
                                            wFormat = ""
                                    End Select

                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日1").Value = wFormat
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日2").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(0, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日3").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(1, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日4").Value = workDate.ToString("MM", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日5").Value = workDate.ToString("MM", cultureInfoE).Substring(1, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日6").Value = workDate.ToString("dd", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_変更年月日7").Value = workDate.ToString("dd", cultureInfoE).Substring(1, 1)
                                End If

                                ' A single staff lookup by Yobi2 supplies the registration numbers
                                ' and birth dates for both sides of this slot.
                                YakuinData = cls.GetStaffData(Nz(rowData(Line)("Yobi2"), ""))

                                ' The role code for the after side is read from Yobi7. It uses the
                                ' same padding and split as the other role-code blocks.
                                If Not IsDBNull(rowData(Line)("Yobi7")) Then
                                    If Nz(rowData(Line)("Yobi7"), "").Length = 1 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_役名コード1").Value = "0"
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_役名コード2").Value = Nz(rowData(Line)("Yobi7"), "")
                                    ElseIf Nz(rowData(Line)("Yobi7"), "").Length = 2 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_役名コード1").Value = Nz(rowData(Line)("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_役名コード2").Value = Nz(rowData(Line)("Yobi7"), "").Substring(1, 1)
                                    End If
                                End If

                                ' The after registration number comes from the Yobi2 staff row,
                                ' with the same right-aligned zero padding as in the Modtype 2
                                ' branch.
                                If Not IsDBNull(YakuinData(0)("RegistNumber1")) Then

                                    Dim len1 As Integer = Nz(YakuinData(0)("RegistNumber1"), "").Length
                                    Dim len2 As Integer = Nz(YakuinData(0)("RegistNumber2"), "").Length

                                    If len1 = 1 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号1").Value = 0
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号2").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf len1 = 2 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号1").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号2").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    Select Case len2
                                        Case 6
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    ' Cell 9 takes RegistNumber3 unchanged.
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_登録番号9").Value = Nz(YakuinData(0)("RegistNumber3"), "")
                                End If


                                ' The after-side kana is the row's own Yobi4 text, not a staff
                                ' record field.
                                If Not IsDBNull(rowData(Line)("Yobi4")) Then
                                    Dim strTextTemp As String = Nz(rowData(Line)("Yobi4"), "")
                                    If strTextTemp.Length <= 20 Then
                                        For row1 As Integer = 0 To strTextTemp.Length - 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_フリガナ1", row1, 0).Value = strTextTemp(row1)
                                        Next
                                    Else
                                        If strTextTemp.Length > 20 Then
                                            For row2 As Integer = 0 To 19
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_後_フリガナ1", row2, 0).Value = strTextTemp(row2)
                                            Next
                                            For row2 As Integer = 20 To strTextTemp.Length - 1
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_後_フリガナ21", row2 - 20, 0).Value = strTextTemp(row2)
                                            Next
                                        End If
                                    End If
                                End If

                                ' The after-side name is taken from AftMod, using the same
                                ' 20-character first run and overflow run.
                                If Not IsDBNull(rowData(Line)("AftMod")) Then
                                    Dim strTextTemp As String = Nz(rowData(Line)("AftMod"), "")
                                    If strTextTemp.Length <= 20 Then
                                        For row1 As Integer = 0 To strTextTemp.Length - 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_後_氏名1", row1, 0).Value = strTextTemp(row1)
                                        Next
                                    Else
                                        If strTextTemp.Length > 20 Then
                                            For row As Integer = 0 To 19
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_後_氏名1", row, 0).Value = strTextTemp(row)
                                            Next
                                            For row As Integer = 20 To strTextTemp.Length - 1
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_後_氏名21", row - 20, 0).Value = strTextTemp(row)
                                            Next
                                        End If
                                    End If
                                End If

                                ' The after birth date cells are filled from the Yobi2 staff row.
                                If Not IsDBNull(YakuinData(0)("Birthday")) Then
                                    Dim workDate As Date = gvarNullToEmpty(YakuinData(0)("Birthday"))
                                    Dim wFormat As String = String.Empty
                                    Dim cultureInfoE As New Globalization.CultureInfo("ja-JP", True)
                                    cultureInfoE.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                                    Select Case workDate.ToString("gg", cultureInfoE)
                                        Case "明治"
                                            wFormat = "M"
                                        Case "大正"
                                            wFormat = "T"
                                        Case "昭和"
                                            wFormat = "S"
                                        Case "平成"
                                            wFormat = "H"
                                        Case "令和"
                                            wFormat = "R"
                                        Case Else
                                            wFormat = ""
                                    End Select

                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日1").Value = wFormat
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日2").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(0, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日3").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(1, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日4").Value = workDate.ToString("MM", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日5").Value = workDate.ToString("MM", cultureInfoE).Substring(1, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日6").Value = workDate.ToString("dd", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_後_生年月日7").Value = workDate.ToString("dd", cultureInfoE).Substring(1, 1)
                                End If

                                If Not IsDBNull(rowData(Line)("Yobi7")) Then
                                    If Nz(rowData(Line)("Yobi7"), "").Length = 1 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_役名コード1").Value = "0"
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_役名コード2").Value = Nz(rowData(Line)("Yobi7"), "")
                                    ElseIf Nz(rowData(Line)("Yobi7"), "").Length = 2 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_役名コード1").Value = Nz(rowData(Line)("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_役名コード2").Value = Nz(rowData(Line)("Yobi7"), "").Substring(1, 1)
                                    End If
                                End If

                                ' The before registration cells are filled from the same Yobi2
                                ' staff row as the after side, so both sides show identical
                                ' numbers.
                                If Not IsDBNull(YakuinData(0)("RegistNumber1")) Then

                                    Dim len1 As Integer = Nz(YakuinData(0)("RegistNumber1"), "").Length
                                    Dim len2 As Integer = Nz(YakuinData(0)("RegistNumber2"), "").Length

                                    If len1 = 1 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号1").Value = 0
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号2").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf len1 = 2 Then
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号1").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号2").Value = Nz(YakuinData(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    Select Case len2
                                        Case 6
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号8").Value = Nz(YakuinData(0)("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_登録番号9").Value = Nz(YakuinData(0)("RegistNumber3"), "")
                                End If

                                ' The before-side kana comes from the row's Yobi3 text, written
                                ' into the "_前_フリガナ" runs.
                                If Not IsDBNull(rowData(Line)("Yobi3")) Then
                                    Dim strTextTemp As String = Nz(rowData(Line)("Yobi3"), "")
                                    If strTextTemp.Length <= 20 Then
                                        For row1 As Integer = 0 To strTextTemp.Length - 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_フリガナ1", row1, 0).Value = strTextTemp(row1)
                                        Next
                                    Else
                                        If strTextTemp.Length > 20 Then
                                            For row2 As Integer = 0 To 19
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_前_フリガナ1", row2, 0).Value = strTextTemp(row2)
                                            Next
                                            For row2 As Integer = 20 To strTextTemp.Length - 1
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_前_フリガナ21", row2 - 20, 0).Value = strTextTemp(row2)
                                            Next
                                        End If
                                    End If
                                End If

                                ' The before-side name comes from BefMod as stored on the row.
                                If Not IsDBNull(rowData(Line)("BefMod")) Then
                                    Dim strTextTemp As String = Nz(rowData(Line)("BefMod"), "")
                                    If strTextTemp.Length <= 20 Then
                                        For row1 As Integer = 0 To strTextTemp.Length - 1
                                            XlsReport1.Cell("**役員" & intYakuinCount & "_前_氏名1", row1, 0).Value = strTextTemp(row1)
                                        Next
                                    Else
                                        If strTextTemp.Length > 20 Then
                                            For row As Integer = 0 To 19
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_前_氏名1", row, 0).Value = strTextTemp(row)
                                            Next
                                            For row As Integer = 20 To strTextTemp.Length - 1
                                                XlsReport1.Cell("**役員" & intYakuinCount & "_前_氏名21", row - 20, 0).Value = strTextTemp(row)
                                            Next
                                        End If
                                    End If
                                End If

                                ' The before birth date is also read from the Yobi2 staff row, so
                                ' it matches the after birth date.
                                If Not IsDBNull(YakuinData(0)("Birthday")) Then
                                    Dim workDate As Date = gvarNullToEmpty(YakuinData(0)("Birthday"))
                                    Dim wFormat As String = String.Empty
                                    Dim cultureInfoE As New Globalization.CultureInfo("ja-JP", True)
                                    cultureInfoE.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                                    Select Case workDate.ToString("gg", cultureInfoE)
                                        Case "明治"
                                            wFormat = "M"
                                        Case "大正"
                                            wFormat = "T"
                                        Case "昭和"
                                            wFormat = "S"
                                        Case "平成"
                                            wFormat = "H"
                                        Case "令和"
                                            wFormat = "R"
                                        Case Else
                                            wFormat = ""
                                    End Select

                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日1").Value = wFormat
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日2").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(0, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日3").Value = CInt(workDate.ToString("yy", cultureInfoE).Substring(1, 1))
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日4").Value = workDate.ToString("MM", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日5").Value = workDate.ToString("MM", cultureInfoE).Substring(1, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日6").Value = workDate.ToString("dd", cultureInfoE).Substring(0, 1)
                                    XlsReport1.Cell("**役員" & intYakuinCount & "_前_生年月日7").Value = workDate.ToString("dd", cultureInfoE).Substring(1, 1)
                                End If

                                ' The slot advances only inside the Yobi5 check, so skipped
                                ' Modtype 4 rows leave the counter and page unchanged.
                                intYakuinCount += 1
                            End If
                        ' Other Modtype values land here and leave the page untouched.
                        Case Else

                    End Select
                Next

            End Using

            ' Closes whichever page is open (the first page, or the last one started at a break)
            ' and then finishes the report. Both calls run even when no row was printed.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' ErrorNo is checked after Report.End, so an error recorded by VBReport at any point
            ' in the build turns into False.
            If XlsReport1.ErrorNo = 0 Then
                ' objDocument is ByRef, so the caller receives the built document through it, and
                ' only on this success path.
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception, for example reading row 0 of an empty staff view, is reported through
            ' gErrMsg with its stack trace and errResumeNext. The method then returns False
            ' without assigning objDocument.
            gErrMsg("clsPrintDocment - PrintXlsB02", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function

End Class
