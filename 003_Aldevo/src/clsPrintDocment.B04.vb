' Fills the two-entry change notice sheet of the XlsReport1 template for one application ID and
' returns the finished report document through objDocument. PrintXlsB04 opens the template or a
' user layout and decorates the first page. It then walks the rows from GetDocData and writes each
' Modtype 4 row whose Yobi5 is 4, and each Modtype 10 row, into slot j of the current page.
' Office, staff and margin data come from one clsApplication instance that stays open for the
' whole loop. A new page starts when both slots are used or the office key changes, and every new
' page repeats the line drawing, margins and licence number. It returns True only when the report
' ends without a VBReport error; any exception is logged and yields False.
Imports System.Drawing
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.awt.geom
Imports GrapeCity.Win.MultiRow
Imports AdvanceSoftware.VBReport8.CellReport
Imports AdvanceSoftware.VBReport8.Viewer
Imports System.Windows.Forms

Imports ExcelOperator
Imports AdvanceSoftware.VBReport8
Imports Minister.UpdateReadxls
Imports System.IO

Partial Public Class clsPrintDocment

#Region " 宅建免許申請書（新規） "
#Region "B04新_xls(ひな形あり)"
    ''' <summary>
    ''' B04新_xlsを出力する。(ひな形あり)
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <param name="strFileName"></param>
    ''' <param name="lngID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PrintXlsB04(ByRef objDocument As AdvanceSoftware.VBReport8.Document, lngCompanyCD As Long, strFileName As String, lngID As Long) As Boolean
        Dim dvDocData As DataView
        Dim dvStaffData As DataView
        Dim dvOfficeData As DataView
        ' Holds the staff row for the before side of a Modtype 10 row. dvStaffData holds the
        ' after-side staff for the same row.
        Dim dvTraderReg As DataView
        ' Index into dvDocData for the main loop.
        Dim i As Integer = 0
        ' Holds the Yobi1 value of the last row written, which is the key passed to GetOfficeData.
        ' It is 0 before any row is written. The page-break tests compare each new row's Yobi1
        ' with it, so the first row never forces a break.
        Dim prefPrintPageCount As Integer = 0
        ' Slot number of the next entry on the current page, 1 or 2. It is concatenated into every
        ' staff cell name, so slot 1 fills "**取引士1_..." cells and slot 2 fills "**取引士2_..." cells.
        ' When it reaches 3, a new page is started.
        Dim j As Integer = 1
        Dim intPrintCopies As Integer      '印刷部数
        Dim dateAddDate As Date            '翌年の日付を設定する
        Dim strWorkCD As String            '作業者IDをセットする（事前に｛MyWork｝クエリーのファイル名を書き換えてください２）
        Dim blnApplicant As Boolean        '申請者情報を印刷するか
        Dim blnPrefForm As Boolean         '知事届出様式を印刷するか
        Dim lngPrefCD As Long              '知事届出様式で印刷する都道府県コード
        Dim blnFormalityAgent As Boolean   '法定代理人情報を印刷するか        
        Dim lngUserInfoID As Long          'ユーザー情報ID

        ' Any exception from here on, including a failed lookup or a malformed date, lands in the
        ' Catch block, and the function returns False.
        Try
            Dim alTemplate As ArrayList = New ArrayList
            Dim alCompany As ArrayList = New ArrayList

            ' The print options are copied from the global gPrtOption once, at the start of the
            ' run.
            intPrintCopies = gPrtOption.intPrintCopies
            dateAddDate = gPrtOption.dateAddDate
            strWorkCD = gPrtOption.strWorkCD
            blnApplicant = gPrtOption.blnApplicant
            blnPrefForm = gPrtOption.blnPrefForm
            lngPrefCD = gPrtOption.lngPrefCD
            blnFormalityAgent = gPrtOption.blnFormalityAgent
            lngUserInfoID = gPrtOption.lngUserInfoID

            '自動設定クラスのプロパティにファイルパスを与える
            Me.XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'ユーザー設定書式対応
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' A non-empty user layout name replaces the default template path. The file is
                ' looked up under the user form folder, and the name must include its own
                ' extension because none is appended here.
                Me.XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' The report is started and the file named in FileName is opened before any page is
            ' begun. Page.Start below relies on that template being loaded.
            Me.XlsReport1.Report.Start()
            ' Opens the template file whose path was set just above.
            Me.XlsReport1.Report.File()

            ' Decorates the first page. The break branches in the loop repeat this same block on
            ' every later page, so all pages look alike.
            With Me.XlsReport1
                ' Opens the first page from Sheet1. If no row qualifies, this page is still closed
                ' and kept at the end, carrying only the lines and the licence number.
                .Page.Start("Sheet1", "1")
                ' The drawing attributes are set through the empty cell name before the two lines
                ' are added. Afterwards the fill goes back to transparent and the weight to 1.5.
                .Cell("").Drawing.FillColor = System.Drawing.Color.Black
                .Cell("").Drawing.LineColor = System.Drawing.Color.Black
                .Cell("").Drawing.LineWeight = 3
                ' Adds the first of two identical lines at B19 and B33, drawn with the black,
                ' weight 3 settings made just above.
                .Cell("B19").Drawing.AddShape(ShapeType.Line, 4.3, 1.2, 5.2, 2)
                .Cell("B33").Drawing.AddShape(ShapeType.Line, 4.3, 1.2, 5.2, 2)
                .Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
                ' Line weight is lowered again after the two lines are drawn.
                .Cell("").Drawing.LineWeight = 1.5

            End With

            'マージン設定取得
            Using frmL As New clsApplication
                'マージン設定取得
                setMargin(frmL.GetTBDocData(strFileName))
            End Using

            ' 事業者の免許
            Call Me.PrintLicenseNumber(lngCompanyCD)

            ' One clsApplication instance serves the document rows, office rows, staff rows and
            ' margin data for the whole loop. Leaving the Using block, including through the early
            ' Return, disposes it.
            Using frm As New clsApplication
                ' Each row of this view is one change entry for application lngID. Its Modtype and
                ' Yobi columns decide how the row is printed.
                dvDocData = frm.GetDocData(lngID)

                ' The cancel flag is checked only once, after the data is loaded and before any
                ' row is written. On cancel the function returns False, and objDocument is left
                ' unchanged.
                If gPrintCancel Then
                    Return False
                End If

                ' An empty view skips the loop, so only the decorated first page is produced.
                For i = 0 To dvDocData.Count - 1

                    ' Only Modtype 4 and 10 produce output. Rows with any other Modtype write
                    ' nothing and do not advance j.
                    Select Case Nz(dvDocData(i).Item("Modtype"), "")
                        '（重要項目の変更の届出）
                        Case 4
                            ' Val of the text in Yobi5 must equal 4. A null or empty Yobi5 gives
                            ' 0, and the row is skipped without taking a slot.
                            If Val(Nz(dvDocData(i).Item("Yobi5"), "")) = 4 Then


                                '-----------------------------------
                                '改ページ処理
                                '-----------------------------------
                                If j > 2 Or prefPrintPageCount <> Nz(dvDocData(i).Item("Yobi1"), "") And prefPrintPageCount > 0 Then


                                    ' The test above reads as j > 2 Or (the office differs And
                                    ' prefPrintPageCount > 0), because And binds tighter than Or.
                                    ' Example: rows for offices 5, 5, 5 fill slots 1 and 2, then j
                                    ' is 3 and the third row goes to a new page. A row for office
                                    ' 7 after office 5 also starts a new page, even when slot 2 is
                                    ' still free.
                                    XlsReport1.Page.End()
                                    ' Each new page is begun from Sheet1 again. Margins, lines and
                                    ' licence number are therefore reapplied below before any cell
                                    ' is filled.
                                    XlsReport1.Page.Start("Sheet1", "1")
                                    'マージン設定取得
                                    setMargin(frm.GetTBDocData(strFileName))

                                    ' Same decoration as the first page: black weight 3 lines at
                                    ' B19 and B33, then transparent fill and weight 1.5.
                                    With Me.XlsReport1
                                        .Cell("").Drawing.FillColor = System.Drawing.Color.Black
                                        .Cell("").Drawing.LineColor = System.Drawing.Color.Black
                                        .Cell("").Drawing.LineWeight = 3
                                        .Cell("B19").Drawing.AddShape(ShapeType.Line, 4.3, 1.2, 5.2, 2)
                                        .Cell("B33").Drawing.AddShape(ShapeType.Line, 4.3, 1.2, 5.2, 2)
                                        .Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
                                        .Cell("").Drawing.LineWeight = 1.5

                                    End With

                                    ' 事業者の免許
                                    Call Me.PrintLicenseNumber(lngCompanyCD)

                                    ' After a break, the row's office is recorded and j goes back
                                    ' to 1, so this row fills slot 1 of the new page.
                                    prefPrintPageCount = Nz(dvDocData(i).Item("Yobi1"), "")
                                    j = 1
                                Else
                                    ' Without a break, the office key is still recorded. This
                                    ' matters for the first row, which turns prefPrintPageCount
                                    ' from 0 into a real key.
                                    prefPrintPageCount = Nz(dvDocData(i).Item("Yobi1"), "")
                                End If

                                ' Looks up the office named by the row's Yobi1 key. Row 0 of the
                                ' result is read without a count check, so an unknown key throws
                                ' and the function returns False.
                                dvOfficeData = frm.GetOfficeData(dvDocData(i).Item("Yobi1"))

                                '事務所の別
                                If dvOfficeData(0).Item("CentralOfficeFlg") Then
                                    ' Because a page break happens whenever the office changes,
                                    ' both slots on a page always share the one office type and
                                    ' name cell.
                                    XlsReport1.Cell("**事務所の別").Value = "1" '主たる事務所
                                Else
                                    ' A false CentralOfficeFlg writes "2" instead of "1".
                                    XlsReport1.Cell("**事務所の別").Value = "2" '従たる事務所
                                End If
                                '事務所の名称
                                XlsReport1.Cell("**事務所の名称").Value = Nz(dvOfficeData(0).Item("OfficeNM"), "")

                                'Noのぶんループさせる
                                XlsReport1.Cell("**取引士" & j & "_変更区分").Value = "2" '「全員の」

                                '変更後 変更年月日
                                If Not IsDBNull(dvDocData(i).Item("ModDate")) Then
                                    ' The change date is printed only when ModDate is not null.
                                    ' Otherwise all seven after-side date cells stay as the
                                    ' template has them.
                                    Dim dateB As Date = CDate(mclsCP.gvarNullToEmpty(dvDocData(i).Item("ModDate")))
                                    Dim E_Date As String = String.Empty

                                    ' The Japanese calendar must be set on this culture so that
                                    ' "gg" yields the era name and "yy" yields the year within the
                                    ' era rather than the Gregorian year.
                                    Dim cultureJP As Globalization.CultureInfo = New Globalization.CultureInfo("ja-JP", True)
                                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                    ' The era name decides the single letter written in front of
                                    ' the digits.
                                    Dim age As String = dateB.ToString("gg", cultureJP)

                                    ' Each known era maps to its initial letter. Any other era
                                    ' name leaves the letter empty, but the digits are still
                                    ' written.
                                    Select Case age
                                        Case "明治"
                                            E_Date = "M"

                                        Case "大正"
                                            E_Date = "T"

                                        Case "昭和"
                                            E_Date = "S"

                                        Case "平成"
                                            E_Date = "H"

                                        Case "令和"
                                            E_Date = "R"

                                        Case Else
                                            E_Date = ""

                                    End Select

                                    ' The date is split over seven cells: era letter, two year
                                    ' digits, two month digits and two day digits. Example:
                                    ' 2019-05-01 falls in 令和 year 1, giving R, 0, 1, 0, 5, 0, 1.
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日1").Value = E_Date
                                    ' The year digits go through CInt and are written as numbers,
                                    ' while the month and day digits below stay one-character
                                    ' strings.
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日2").Value = CInt(dateB.ToString("yy", cultureJP).Substring(0, 1))
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日3").Value = CInt(dateB.ToString("yy", cultureJP).Substring(1, 1))
                                    ' "MM" and "dd" always give two digits, so Substring(0, 1) and
                                    ' Substring(1, 1) cannot run past the end. March gives "0" and
                                    ' "3".
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日4").Value = dateB.ToString("MM", cultureJP).Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日5").Value = dateB.ToString("MM", cultureJP).Substring(1, 1)
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日6").Value = dateB.ToString("dd", cultureJP).Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日7").Value = dateB.ToString("dd", cultureJP).Substring(1, 1)

                                End If

                                '変更前 変更年月日
                                If Not IsDBNull(dvDocData(i).Item("EntryDate")) Then
                                    ' The before-side date comes from EntryDate and uses the same
                                    ' seven-cell split as the after side. A null EntryDate leaves
                                    ' those cells untouched.
                                    Dim dateB As Date = CDate(mclsCP.gvarNullToEmpty(dvDocData(i).Item("EntryDate")))
                                    Dim B_Date As String = String.Empty

                                    Dim cultureJP As Globalization.CultureInfo = New Globalization.CultureInfo("ja-JP", True)
                                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                    Dim age As String = dateB.ToString("gg", cultureJP)

                                    Select Case age
                                        Case "明治"
                                            B_Date = "M"

                                        Case "大正"
                                            B_Date = "T"

                                        Case "昭和"
                                            B_Date = "S"

                                        Case "平成"
                                            B_Date = "H"

                                        Case "令和"
                                            B_Date = "R"

                                        Case Else
                                            B_Date = ""

                                    End Select

                                    ' Example: EntryDate 1989-01-10 falls in 平成 year 1, giving H,
                                    ' 0, 1, 0, 1, 1, 0.
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日1").Value = B_Date
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日2").Value = CInt(dateB.ToString("yy", cultureJP).Substring(0, 1))
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日3").Value = CInt(dateB.ToString("yy", cultureJP).Substring(1, 1))
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日4").Value = dateB.ToString("MM", cultureJP).Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日5").Value = dateB.ToString("MM", cultureJP).Substring(1, 1)
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日6").Value = dateB.ToString("dd", cultureJP).Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日7").Value = dateB.ToString("dd", cultureJP).Substring(1, 1)

                                End If

                                ' Modtype 4 takes its single staff row from Yobi2. That row
                                ' supplies both the after and the before registration number and
                                ' birthday.
                                dvStaffData = frm.GetStaffData(Nz(dvDocData(i).Item("Yobi2"), ""))
                                ' 役名コード
                                If Not IsDBNull(dvDocData(i).Item("Yobi7")) Then
                                    ' The role code in Yobi7 is written into two cells. A
                                    ' one-character code "5" becomes "0" and "5", a two-character
                                    ' code "12" becomes "1" and "2", and any other length writes
                                    ' nothing.
                                    If Nz(dvDocData(i).Item("Yobi7"), "").Length = 1 Then
                                        XlsReport1.Cell("**取引士" & j & "_後_役名コード1").Value = "0"
                                        XlsReport1.Cell("**取引士" & j & "_後_役名コード2").Value = Nz(dvDocData(i).Item("Yobi7"), "")
                                    ElseIf Nz(dvDocData(i).Item("Yobi7"), "").Length = 2 Then
                                        ' Only the after side receives a role code. No before-side
                                        ' role cells are written for Modtype 4.
                                        XlsReport1.Cell("**取引士" & j & "_後_役名コード1").Value = Nz(dvDocData(i).Item("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & j & "_後_役名コード2").Value = Nz(dvDocData(i).Item("Yobi7"), "").Substring(1, 1)
                                    End If
                                End If
                                ' The registration number is written only when its first part is
                                ' not null. dvStaffData(0) is read without a count check, so a
                                ' missing staff row throws and the function returns False.
                                If Not IsDBNull(dvStaffData(0).Item("RegistNumber1")) Then
                                    ' The part lengths choose the zero padding. A null second part
                                    ' counts as length 0, so cells 3 to 8 are left unwritten.
                                    Dim numBkt01Col As Integer = Nz(dvStaffData(0).Item("RegistNumber1"), "").Length
                                    Dim numBkt02Col As Integer = Nz(dvStaffData(0).Item("RegistNumber2"), "").Length

                                    ' 第1番号
                                    If numBkt01Col = 1 Then
                                        ' A one-digit first part is padded on the left: "7" gives
                                        ' 0 and 7. A length other than 1 or 2 writes neither cell.
                                        XlsReport1.Cell("**取引士" & j & "_後_登録番号1").Value = 0
                                        XlsReport1.Cell("**取引士" & j & "_後_登録番号2").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf numBkt01Col = 2 Then
                                        XlsReport1.Cell("**取引士" & j & "_後_登録番号1").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & j & "_後_登録番号2").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' 第2番号
                                    Select Case numBkt02Col
                                        ' The second part is right-aligned into the six cells 3 to
                                        ' 8, and the unused leading cells get 0. Example: "1234"
                                        ' has length 4, so cells 3 and 4 are 0 and cells 5 to 8
                                        ' are 1, 2, 3 and 4. Lengths above 6, or 0, match no case
                                        ' and write nothing.
                                        Case 6
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            ' Length 5: one leading 0, then the five digits in
                                            ' order. For example, "12345" gives 0, 1, 2, 3, 4, 5.
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(4, 1)
                                        ' Length 4: two leading zeros, then the four digits.
                                        Case 4
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            ' Length 3: three leading zeros, then the three
                                            ' digits.
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            ' Length 2: four leading zeros, then the two digits.
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            ' Length 1: five leading zeros, then the single digit
                                            ' in cell 8.
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                    End Select
                                    ' The third part is written whole into cell 9, with no length
                                    ' check or padding.
                                    XlsReport1.Cell("**取引士" & j & "_後_登録番号9").Value = Nz(dvStaffData(0).Item("RegistNumber3"), "")
                                End If

                                ' For Modtype 4, the after-side kana and name come from the
                                ' document row (Yobi4 and AftMod), not from the staff row.
                                XlsReport1.Cell("**取引士" & j & "_後_フリガナ").Value = Nz(dvDocData(i).Item("Yobi4"), "")
                                ' AftMod is the name as changed. The registration number and
                                ' birthday beside it still come from the staff row.
                                XlsReport1.Cell("**取引士" & j & "_後_氏名").Value = Nz(dvDocData(i).Item("AftMod"), "")

                                ' The birthday is printed as one string rather than split digits.
                                ' A null Birthday leaves the cell untouched.
                                If Not IsDBNull(dvStaffData(0).Item("Birthday")) Then
                                    Dim dateB As Date = CDate(mclsCP.gvarNullToEmpty(dvStaffData(0).Item("Birthday")))
                                    Dim E_Date As String = String.Empty

                                    Dim cultureJP As Globalization.CultureInfo = New Globalization.CultureInfo("ja-JP", True)
                                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                    Dim age As String = dateB.ToString("gg", cultureJP)

                                    Select Case age
                                        Case "明治"
                                            E_Date = "M"

                                        Case "大正"
                                            E_Date = "T"

                                        Case "昭和"
                                            E_Date = "S"

                                        Case "平成"
                                            E_Date = "H"

                                        Case "令和"
                                            E_Date = "R"

                                        Case Else
                                            E_Date = ""

                                    End Select

                                    ' The year goes through CInt, so the leading zero is dropped
                                    ' while month and day keep theirs. Example: 1985-07-09 is 昭和
                                    ' year 60, giving S60年07月09日; 1990-01-05 gives H2年01月05日.
                                    XlsReport1.Cell("**取引士" & j & "_後_生年月日").Value = E_Date & CInt(dateB.ToString("yy", cultureJP)) & "年" & dateB.ToString("MM", cultureJP) & "月" & dateB.ToString("dd", cultureJP) & "日"

                                End If

                                ' The before side repeats the same right-aligned padding using the
                                ' same staff row as the after side. In Modtype 4, both
                                ' registration numbers are therefore identical.
                                If Not IsDBNull(dvStaffData(0).Item("RegistNumber1")) Then
                                    Dim numBkt01Col As Integer = Nz(dvStaffData(0).Item("RegistNumber1"), "").Length
                                    Dim numBkt02Col As Integer = Nz(dvStaffData(0).Item("RegistNumber2"), "").Length

                                    ' 第1番号
                                    If numBkt01Col = 1 Then
                                        ' A one-digit first part is padded with a leading 0, just
                                        ' as on the after side.
                                        XlsReport1.Cell("**取引士" & j & "_前_登録番号1").Value = 0
                                        XlsReport1.Cell("**取引士" & j & "_前_登録番号2").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf numBkt01Col = 2 Then
                                        XlsReport1.Cell("**取引士" & j & "_前_登録番号1").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & j & "_前_登録番号2").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' 第2番号
                                    Select Case numBkt02Col
                                        ' Same six-cell padding rule as the after side: length n
                                        ' fills the last n cells and puts 0 in the rest.
                                        Case 6
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                    End Select
                                    ' The third part is copied whole into the before-side cell 9.
                                    XlsReport1.Cell("**取引士" & j & "_前_登録番号9").Value = Nz(dvStaffData(0).Item("RegistNumber3"), "")
                                End If

                                ' The before-side kana comes from Yobi3 of the document row. For
                                ' Modtype 10, Yobi3 holds a staff key instead.
                                XlsReport1.Cell("**取引士" & j & "_前_フリガナ").Value = Nz(dvDocData(i).Item("Yobi3"), "")
                                ' BefMod holds the name as it was before the change.
                                XlsReport1.Cell("**取引士" & j & "_前_氏名").Value = Nz(dvDocData(i).Item("BefMod"), "")

                                ' The same staff birthday is written to the before side, so both
                                ' birthday cells match in Modtype 4.
                                If Not IsDBNull(dvStaffData(0).Item("Birthday")) Then
                                    Dim dateB As Date = CDate(mclsCP.gvarNullToEmpty(dvStaffData(0).Item("Birthday")))
                                    Dim E_Date As String = String.Empty

                                    Dim cultureJP As Globalization.CultureInfo = New Globalization.CultureInfo("ja-JP", True)
                                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                    Dim age As String = dateB.ToString("gg", cultureJP)

                                    Select Case age
                                        Case "明治"
                                            E_Date = "M"

                                        Case "大正"
                                            E_Date = "T"

                                        Case "昭和"
                                            E_Date = "S"

                                        Case "平成"
                                            E_Date = "H"

                                        Case "令和"
                                            E_Date = "R"

                                        Case Else
                                            E_Date = ""

                                    End Select

                                    ' Same era-letter format as the after-side birthday, for
                                    ' example S60年07月09日.
                                    XlsReport1.Cell("**取引士" & j & "_前_生年月日").Value = E_Date & CInt(dateB.ToString("yy", cultureJP)) & "年" & dateB.ToString("MM", cultureJP) & "月" & dateB.ToString("dd", cultureJP) & "日"

                                End If

                                ' アスタリスクに1を足す
                                j = j + 1
                            End If

                        ' Modtype 10 rows always take a slot, with no Yobi5 condition. They mark
                        ' the change as a partial one ("1") rather than "2".
                        Case 10
                            '-----------------------------------
                            '改ページ処理
                            '-----------------------------------
                            If j > 2 Or prefPrintPageCount <> Nz(dvDocData(i).Item("Yobi1"), "") And prefPrintPageCount > 0 Then


                                ' Same break rule and page setup as in the Modtype 4 branch: a
                                ' third entry, or a change of office key after the first row,
                                ' starts a fresh page.
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                'マージン設定取得
                                setMargin(frm.GetTBDocData(strFileName))

                                With Me.XlsReport1
                                    .Cell("").Drawing.FillColor = System.Drawing.Color.Black
                                    .Cell("").Drawing.LineColor = System.Drawing.Color.Black
                                    .Cell("").Drawing.LineWeight = 3
                                    .Cell("B19").Drawing.AddShape(ShapeType.Line, 4.3, 1.2, 5.2, 2)
                                    .Cell("B33").Drawing.AddShape(ShapeType.Line, 4.3, 1.2, 5.2, 2)
                                    .Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
                                    .Cell("").Drawing.LineWeight = 1.5

                                End With
                                ' 事業者の免許
                                Call Me.PrintLicenseNumber(lngCompanyCD)


                                ' After a break, the office is recorded and the row goes into slot
                                ' 1.
                                prefPrintPageCount = Nz(dvDocData(i).Item("Yobi1"), "")
                                j = 1
                            Else
                                ' Without a break, only the office key is recorded.
                                prefPrintPageCount = Nz(dvDocData(i).Item("Yobi1"), "")
                            End If

                            ' As in the Modtype 4 branch, row 0 of the office view is read
                            ' directly, so an unknown Yobi1 key throws and the function returns
                            ' False.
                            dvOfficeData = frm.GetOfficeData(dvDocData(i).Item("Yobi1"))

                            '事務所の別
                            If dvOfficeData(0).Item("CentralOfficeFlg") Then
                                XlsReport1.Cell("**事務所の別").Value = "1" '主たる事務所
                            Else
                                XlsReport1.Cell("**事務所の別").Value = "2" '従たる事務所
                            End If
                            '事務所の名称
                            XlsReport1.Cell("**事務所の名称").Value = Nz(dvOfficeData(0).Item("OfficeNM"), "")

                            'Noのぶんループさせる
                            XlsReport1.Cell("**取引士" & j & "_変更区分").Value = "1" '「一部の」

                            '変更後
                            If Not (Nz(dvDocData(i).Item("Note"), 0) = 2) Then
                                ' 変更後 変更年月日
                                If Not IsDBNull(dvDocData(i).Item("ModDate")) Then
                                    ' The whole after side, including this date, is written unless
                                    ' Note is 2. The before side is written unless Note is 1. A
                                    ' null Note counts as 0, so both sides are printed.
                                    Dim dateB As Date = CDate(mclsCP.gvarNullToEmpty(dvDocData(i).Item("ModDate")))
                                    Dim E_Date As String = String.Empty

                                    Dim cultureJP As Globalization.CultureInfo = New Globalization.CultureInfo("ja-JP", True)
                                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                    Dim age As String = dateB.ToString("gg", cultureJP)

                                    Select Case age
                                        Case "明治"
                                            E_Date = "M"

                                        Case "大正"
                                            E_Date = "T"

                                        Case "昭和"
                                            E_Date = "S"

                                        Case "平成"
                                            E_Date = "H"

                                        Case "令和"
                                            E_Date = "R"

                                        Case Else
                                            E_Date = ""

                                    End Select

                                    ' Same seven-cell era date split as in the Modtype 4 branch.
                                    ' For example, 2021-04-01 gives R, 0, 3, 0, 4, 0, 1.
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日1").Value = E_Date
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日2").Value = CInt(dateB.ToString("yy", cultureJP).Substring(0, 1))
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日3").Value = CInt(dateB.ToString("yy", cultureJP).Substring(1, 1))
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日4").Value = dateB.ToString("MM", cultureJP).Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日5").Value = dateB.ToString("MM", cultureJP).Substring(1, 1)
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日6").Value = dateB.ToString("dd", cultureJP).Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & j & "_後_変更年月日7").Value = dateB.ToString("dd", cultureJP).Substring(1, 1)

                                End If
                                ' For Modtype 10, the after-side staff row is looked up from
                                ' Yobi3, whereas the Modtype 4 branch reads Yobi3 as kana text.
                                ' The meaning of the Yobi columns depends on Modtype.
                                dvStaffData = frm.GetStaffData(Nz(dvDocData(i).Item("Yobi3"), ""))
                                ' 登録番号
                                If Not IsDBNull(dvStaffData(0).Item("RegistNumber1")) Then
                                    ' Padding lengths are taken from this after-side staff row.
                                    Dim numBkt01Col As Integer = Nz(dvStaffData(0).Item("RegistNumber1"), "").Length
                                    Dim numBkt02Col As Integer = Nz(dvStaffData(0).Item("RegistNumber2"), "").Length

                                    ' 第1番号
                                    If numBkt01Col = 1 Then
                                        XlsReport1.Cell("**取引士" & j & "_後_登録番号1").Value = 0
                                        ' The whole one-character value is written here. This
                                        ' gives the same result as the Substring(0, 1) used in the
                                        ' Modtype 4 branch.
                                        XlsReport1.Cell("**取引士" & j & "_後_登録番号2").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "")
                                    ElseIf numBkt01Col = 2 Then
                                        XlsReport1.Cell("**取引士" & j & "_後_登録番号1").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & j & "_後_登録番号2").Value = Nz(dvStaffData(0).Item("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' 第2番号
                                    Select Case numBkt02Col
                                        ' Six-cell right-aligned padding as before. For example,
                                        ' "123" gives 0, 0, 0, 1, 2, 3.
                                        Case 6
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_後_登録番号8").Value = Nz(dvStaffData(0).Item("RegistNumber2"), "").Substring(0, 1)
                                    End Select
                                    ' The third part goes whole into cell 9.
                                    XlsReport1.Cell("**取引士" & j & "_後_登録番号9").Value = Nz(dvStaffData(0).Item("RegistNumber3"), "")
                                End If
                                ' Unlike Modtype 4, the kana and name here come from the staff row
                                ' itself (StaffKana and NM), not from the document row.
                                XlsReport1.Cell("**取引士" & j & "_後_フリガナ").Value = Nz(dvStaffData(0).Item("StaffKana"), "")
                                XlsReport1.Cell("**取引士" & j & "_後_氏名").Value = Nz(dvStaffData(0).Item("NM"), "")

                                If Not IsDBNull(dvStaffData(0).Item("Birthday")) Then
                                    ' The birthday of the after-side staff member is written in
                                    ' the same era-letter form.
                                    Dim dateB As Date = CDate(mclsCP.gvarNullToEmpty(dvStaffData(0).Item("Birthday")))
                                    Dim E_Date As String = String.Empty

                                    Dim cultureJP As Globalization.CultureInfo = New Globalization.CultureInfo("ja-JP", True)
                                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                    Dim age As String = dateB.ToString("gg", cultureJP)

                                    Select Case age
                                        Case "明治"
                                            E_Date = "M"

                                        Case "大正"
                                            E_Date = "T"

                                        Case "昭和"
                                            E_Date = "S"

                                        Case "平成"
                                            E_Date = "H"

                                        Case "令和"
                                            E_Date = "R"

                                        Case Else
                                            E_Date = ""

                                    End Select

                                    ' Example: 1975-11-20 is 昭和 year 50, giving S50年11月20日.
                                    XlsReport1.Cell("**取引士" & j & "_後_生年月日").Value = E_Date & CInt(dateB.ToString("yy", cultureJP)) & "年" & dateB.ToString("MM", cultureJP) & "月" & dateB.ToString("dd", cultureJP) & "日"

                                End If

                            End If

                            ' 変更前
                            If Not (Nz(dvDocData(i).Item("Note"), 0) = 1) Then
                                ' The before side is skipped when Note is 1. Its staff row comes
                                ' from Yobi2 and is kept in dvTraderReg, apart from the after-side
                                ' row in dvStaffData.
                                dvTraderReg = frm.GetStaffData(Nz(dvDocData(i).Item("Yobi2"), ""))

                                ' 変更前 変更年月日
                                If Not IsDBNull(dvDocData(i).Item("EntryDate")) Then
                                    ' The before-side date uses EntryDate. It is split into seven
                                    ' cells in the same way as ModDate.
                                    Dim dateB As Date = CDate(mclsCP.gvarNullToEmpty(dvDocData(i).Item("EntryDate")))
                                    Dim B_Date As String = String.Empty

                                    Dim cultureJP As Globalization.CultureInfo = New Globalization.CultureInfo("ja-JP", True)
                                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                    Dim age As String = dateB.ToString("gg", cultureJP)

                                    Select Case age
                                        Case "明治"
                                            B_Date = "M"

                                        Case "大正"
                                            B_Date = "T"

                                        Case "昭和"
                                            B_Date = "S"

                                        Case "平成"
                                            B_Date = "H"

                                        Case "令和"
                                            B_Date = "R"

                                        Case Else
                                            B_Date = ""

                                    End Select

                                    ' Example: EntryDate 2018-12-03 is 平成 year 30, giving H, 3, 0,
                                    ' 1, 2, 0, 3.
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日1").Value = B_Date
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日2").Value = CInt(dateB.ToString("yy", cultureJP).Substring(0, 1))
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日3").Value = CInt(dateB.ToString("yy", cultureJP).Substring(1, 1))
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日4").Value = dateB.ToString("MM", cultureJP).Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日5").Value = dateB.ToString("MM", cultureJP).Substring(1, 1)
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日6").Value = dateB.ToString("dd", cultureJP).Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & j & "_前_変更年月日7").Value = dateB.ToString("dd", cultureJP).Substring(1, 1)

                                End If


                                ' 登録番号
                                If Not IsDBNull(dvTraderReg(0).Item("RegistNumber1")) Then
                                    ' These lengths select the padding for the before-side
                                    ' registration cells of this staff member.
                                    Dim numBkt01Col As Integer = Nz(dvTraderReg(0).Item("RegistNumber1"), "").Length
                                    Dim numBkt02Col As Integer = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Length

                                    ' 第1番号
                                    If numBkt01Col = 1 Then
                                        XlsReport1.Cell("**取引士" & j & "_前_登録番号1").Value = 0
                                        ' A one-character first part is written whole after a
                                        ' leading 0.
                                        XlsReport1.Cell("**取引士" & j & "_前_登録番号2").Value = Nz(dvTraderReg(0).Item("RegistNumber1"), "")
                                    ElseIf numBkt01Col = 2 Then
                                        XlsReport1.Cell("**取引士" & j & "_前_登録番号1").Value = Nz(dvTraderReg(0).Item("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & j & "_前_登録番号2").Value = Nz(dvTraderReg(0).Item("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' 第2番号
                                    Select Case numBkt02Col
                                        ' Right-aligned into cells 3 to 8 with leading zeros.
                                        ' Lengths outside 1 to 6 write nothing.
                                        Case 6
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**取引士" & j & "_前_登録番号8").Value = Nz(dvTraderReg(0).Item("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    ' The third part of the before-side number goes whole into
                                    ' cell 9.
                                    XlsReport1.Cell("**取引士" & j & "_前_登録番号9").Value = Nz(dvTraderReg(0).Item("RegistNumber3"), "")
                                End If

                                ' The before-side kana and name are taken from the staff row, the
                                ' same way as the after side in this branch.
                                XlsReport1.Cell("**取引士" & j & "_前_フリガナ").Value = Nz(dvTraderReg(0).Item("StaffKana"), "")
                                XlsReport1.Cell("**取引士" & j & "_前_氏名").Value = Nz(dvTraderReg(0).Item("NM"), "")

                                ' A null Birthday on the before-side staff row leaves its birthday
                                ' cell untouched.
                                If Not IsDBNull(dvTraderReg(0).Item("Birthday")) Then
                                    Dim dateB As Date = CDate(mclsCP.gvarNullToEmpty(dvTraderReg(0).Item("Birthday")))
                                    Dim E_Date As String = String.Empty

                                    Dim cultureJP As Globalization.CultureInfo = New Globalization.CultureInfo("ja-JP", True)
                                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                    Dim age As String = dateB.ToString("gg", cultureJP)

                                    Select Case age
                                        Case "明治"
                                            E_Date = "M"

                                        Case "大正"
                                            E_Date = "T"

                                        Case "昭和"
                                            E_Date = "S"

                                        Case "平成"
                                            E_Date = "H"

                                        Case "令和"
                                            E_Date = "R"

                                        Case Else
                                            E_Date = ""

                                    End Select

                                    ' Same birthday format as the after side, with the leading
                                    ' year zero removed by CInt.
                                    XlsReport1.Cell("**取引士" & j & "_前_生年月日").Value = E_Date & CInt(dateB.ToString("yy", cultureJP)) & "年" & dateB.ToString("MM", cultureJP) & "月" & dateB.ToString("dd", cultureJP) & "日"

                                End If


                            End If
                            ' アスタリスクに1を足す
                            j = j + 1

                    End Select
                Next
            End Using

            ' Closes whichever page is open, either the first page or the last one started by a
            ' break. Together with Page.Start, this keeps the page calls balanced.
            XlsReport1.Page.End()
            ' Ends the report. ErrorNo is read only after this call, so problems from any stage
            ' are reflected there.
            XlsReport1.Report.End()

            ' Success is decided by the VBReport error state, not by whether any row was printed.
            If Me.XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NoError Then
                ' objDocument is assigned only on success. On any False result, the caller's
                ' reference is left as it was.
                objDocument = XlsReport1.Document
                Return True
            Else
                ' A VBReport error yields False without raising an exception or logging.
                Return False
            End If

        Catch ex As Exception
            ' Only the stack trace is passed to the error handler, not the exception message.
            Dim strEM As String = ex.StackTrace
            ' Logs through gErrMsg with the resume-next mode, so the caller gets False instead of
            ' an exception.
            gErrMsg("clsPrintDocment - PrintXlsB04", strEM, enmErrMsg.errResumeNext, "")
            ' On an exception, objDocument is not assigned.
            Return False
        Finally
        End Try
    End Function
#End Region
#End Region
End Class
