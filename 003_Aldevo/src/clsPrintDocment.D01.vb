' Fills a one-sheet Excel change-notification form from a document's database rows and returns the
' finished report to the caller through objDocument. PrintXlsD01 opens the template (a user layout
' replaces the default), applies margins and draws fixed marks. It then loads the document rows by
' ID and writes the header: submission date, governor name, applicant name, birthday and
' registration number. Next it walks the rows and, by Modtype 31 to 34, fills the name, address,
' registered-domicile or trade-name section. Dates are written in the Japanese imperial calendar,
' and numeric codes are split into one digit per box, with shorter codes padded on the left by 0
' boxes. The report Start, File and Page.Start calls come before any cell write, and Page.End and
' Report.End come after, so a returned document is complete only when the engine reports no error.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports GrapeCity.Win.MultiRow
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

#Region "シート印刷処理"

    ''' <summary>
    ''' Returns True and replaces objDocument only when the report engine finishes with NoError. It
    ''' returns False on an engine error, when gPrintCancel is set before the records are filled, or
    ''' when any exception is logged. strFileName names both the template file and the key for the
    ''' margin lookup, and lngID selects the document rows.
    ''' </summary>
    Public Function PrintXlsD01(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean
        ' Any exception raised while filling cells (for example a missing row or a string shorter
        ' than a Substring index) is caught below, logged through gErrMsg and turned into a False
        ' result.
        Try

            '印刷ページ情報（開始ページ（終了ページ）・現在ページ）
            Dim ArPrintLst As New ArrayList
            Dim ArPGCounter As New ArrayList
            '印刷情報
            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies
            ' Only this option, among the copies taken from the shared print settings, feeds a
            ' cell below: it drives the submission-date boxes, and a Date still at its default
            ' value is treated as not set.
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' One row per change item of the document; row 0 also supplies the Yobi1 key used for
            ' the licence-holder and applicant lookups.
            Dim mdView As DataView        '帳票データビュー
            ' Holds the applicant row first, then is reassigned to city-code rows inside the loop,
            ' so applicant fields must be written before the loop starts.
            Dim dvstaff As DataView         '事業者データ
            Dim dvLicenseHoldersNM As DataView
            ' Licence-holder row looked up from the first document row; its LicenseHoldersNM fills
            ' the governor cell.
            Dim dvModback As DataView

            Dim intDataCnt As Integer       '抽出データ件数
            Dim intPageCnt As Integer       'ページ内繰返し件数
            Dim intLoopCnt As Integer       'ループ変数
            Dim blnNewPage As Boolean       '改ページフラグ
            Dim intPageNo As Integer        'ページ番号

            ' Method-level because only Modtype 34 sets it, from ModDate rather than EntryDate.
            Dim dateMod As Date             ' 変更日付
            Dim strGengoMod As String       ' 変更元号コード

            Dim dateBirthday As Date        ' 生年月日

            'ファイルの設定
            XlsReport1.FileName = gstrFromFilePath + strFileName + ".xls"
            ' A user layout replaces the whole path, with no ".xls" appended: a layout name
            ' "A.xls" gives strPathFormFileUser + "A.xls", so the name must carry its own
            ' extension.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser + gPrtOption.strUserLayoutName
            End If

            'ドキュメントファイル開始
            XlsReport1.Report.Start()

            'ファイルの作成
            XlsReport1.Report.File()

            'ページの定義（シートの設定）
            XlsReport1.Page.Start("Sheet1", "1")

            'Excel設定始
            Using xlsApplication As New clsApplication
                ' Margins are read from the document-definition data keyed by the same template
                ' name and applied before any cell is written; the helper object is disposed as
                ' soon as the lookup is done.
                setMargin(xlsApplication.GetTBDocData(strFileName))
            End Using

            ' Drawing attributes set on Cell("") are used by the shapes added after them, so order
            ' matters: these black, heavy settings apply to the four rectangles below.
            XlsReport1.Cell("").Drawing.FillColor = Color.Black
            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3

            ' Fixed solid black rectangle on the template, drawn on every print whatever the data;
            ' the four numbers are offsets within cell H19.
            XlsReport1.Cell("H19").Drawing.AddShape(ShapeType.Rectangle, 2.5, 1.2, 3.4, 2.0)

            ' The same solid mark at three more rows with identical offsets; moving a template row
            ' means updating the anchor cell here.
            XlsReport1.Cell("H30").Drawing.AddShape(ShapeType.Rectangle, 3.8, 1.2, 4.7, 2.0)
            XlsReport1.Cell("H39").Drawing.AddShape(ShapeType.Rectangle, 3.8, 1.2, 4.7, 2.0)
            XlsReport1.Cell("H47").Drawing.AddShape(ShapeType.Rectangle, 3.8, 1.2, 4.7, 2.0)

            ' Switching to a transparent fill before any data shapes makes the later rounded
            ' rectangles outline-only, so they circle printed text instead of hiding it.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent

            ' Thinner line for every data-driven shape that follows (the suffix circles and the
            ' double lines).
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' One database helper serves all lookups in the record phase and is disposed before
            ' the page is closed.
            Using DB As New clsApplication

                '帳票データの取得
                mdView = DB.GetDocData(lngID)

                ' The first document row must exist: its Yobi1 is passed on (Nothing when null) to
                ' find the licence holder, and the same key is reused for the applicant lookup.
                dvModback = DB.GetLicenseHolderDataFromApply(Nz(mdView.Item(0).Item("Yobi1"), Nothing))

                ''レコードの設定
                '中止ボタン押下判定
                If gPrintCancel Then Return False
                ' With myBlank False, the governor cell below is filled from the first
                ' licence-holder row, so that lookup must return at least one row.
                Dim myBlank As Boolean = False

                If myBlank = False Then
                    ' The governor name printed at the top of the form comes from the licence
                    ' holder tied to the document, not from any row in the loop.
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvModback(0)("LicenseHoldersNM"))
                End If

                ' 提出日
                If Not (IsDBNull(dateAddDate)) Then
                    ' Under Option Strict Off, "0:00:00" converts to the default Date value, so a
                    ' submission date left at its default skips the whole block and the date boxes
                    ' stay blank.
                    If dateAddDate <> "0:00:00" Then
                        Dim dateTmp As Date
                        Dim strGengo As String
                        ' A ja-JP culture whose calendar is JapaneseCalendar makes "gg" produce
                        ' the era name and "yy" the two-digit year within that era; for 2019-05-01
                        ' the cells get the era name, 1, 5 and 1.
                        dateTmp = CDate(mclsCP.gvarNullToEmpty(dateAddDate))
                        strGengo = String.Empty
                        Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                        ' Year, month and day pass through CInt, so leading zeros are dropped:
                        ' month "05" is written as 5.
                        XlsReport1.Cell("**提出日_元号").Value = dateTmp.ToString("gg", ci)
                        XlsReport1.Cell("**提出日_年").Value = CInt(dateTmp.ToString("yy", ci))
                        XlsReport1.Cell("**提出日_月").Value = CInt(dateTmp.ToString("MM", ci))
                        XlsReport1.Cell("**提出日_日").Value = CInt(dateTmp.ToString("dd", ci))
                    End If
                End If

                ' 届出者データ取得
                dvstaff = DB.GetStaffData(Nz(mdView.Item(0).Item("Yobi1"), Nothing))

                ' The applicant's name comes from the staff row found with the first document
                ' row's Yobi1; a null name prints empty.
                XlsReport1.Cell("**申請者_氏名").Value = Nz(dvstaff.Item(0).Item("NM"), "")

                ' 生年月日
                If Not (IsDBNull(dvstaff.Item(0).Item("Birthday"))) Then
                    Dim dateTmp As Date
                    Dim strGengo As String
                    ' The birthday is formatted the same way as the submission date, but its month
                    ' and day stay strings, so "05" keeps its leading zero while the year is
                    ' converted to a number.
                    dateTmp = CDate(mclsCP.gvarNullToEmpty(dvstaff.Item(0).Item("Birthday")))
                    strGengo = String.Empty
                    Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                    ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                    XlsReport1.Cell("**申請者_生年月日_元号").Value = dateTmp.ToString("gg", ci)
                    XlsReport1.Cell("**申請者_生年月日_年").Value = CInt(dateTmp.ToString("yy", ci))
                    XlsReport1.Cell("**申請者_生年月日_月").Value = dateTmp.ToString("MM", ci)
                    XlsReport1.Cell("**申請者_生年月日_日").Value = dateTmp.ToString("dd", ci)
                End If

                ' The registration number is printed in three parts: RegistNumber1 fills two digit
                ' boxes, RegistNumber2 fills six boxes right-aligned, and RegistNumber3 goes whole
                ' into box 9. The block is skipped entirely when RegistNumber1 is null.
                If Not IsDBNull(dvstaff(0)("RegistNumber1")) Then
                    Dim txtRegist1Length As Integer = Nz(dvstaff(0)("RegistNumber1"), "").Length
                    Dim txtRegist2Length As Integer = Nz(dvstaff(0)("RegistNumber2"), "").Length
                    ' A one-digit first part is padded with a 0 box: "5" gives box1 = 0 and box2 =
                    ' "5". Lengths other than 1 or 2 leave both boxes blank.
                    If txtRegist1Length = 1 Then
                        XlsReport1.Cell("**申請時の登録番号1").Value = 0
                        XlsReport1.Cell("**申請時の登録番号2").Value = Nz(dvstaff(0)("RegistNumber1"), "").Substring(0, 1)

                    ElseIf txtRegist1Length = 2 Then
                        XlsReport1.Cell("**申請時の登録番号1").Value = Nz(dvstaff(0)("RegistNumber1"), "").Substring(0, 1)
                        XlsReport1.Cell("**申請時の登録番号2").Value = Nz(dvstaff(0)("RegistNumber1"), "").Substring(1, 1)
                    End If

                    ' The second part is right-aligned in boxes 3 to 8, with 0 written into each
                    ' leading box it does not reach: "1234" gives 0, 0, "1", "2", "3", "4".
                    ' Lengths of 0 or over 6 match no case and leave the boxes blank.
                    Select Case txtRegist2Length
                        Case 6
                            XlsReport1.Cell("**申請時の登録番号3").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(0, 1)
                            XlsReport1.Cell("**申請時の登録番号4").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(1, 1)
                            XlsReport1.Cell("**申請時の登録番号5").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(2, 1)
                            XlsReport1.Cell("**申請時の登録番号6").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(3, 1)
                            XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(4, 1)
                            XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(5, 1)
                        Case 5
                            XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            XlsReport1.Cell("**申請時の登録番号4").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(0, 1)
                            XlsReport1.Cell("**申請時の登録番号5").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(1, 1)
                            XlsReport1.Cell("**申請時の登録番号6").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(2, 1)
                            XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(3, 1)
                            XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(4, 1)
                        Case 4
                            XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            XlsReport1.Cell("**申請時の登録番号4").Value = 0
                            XlsReport1.Cell("**申請時の登録番号5").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(0, 1)
                            XlsReport1.Cell("**申請時の登録番号6").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(1, 1)
                            XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(2, 1)
                            XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(3, 1)
                        Case 3
                            XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            XlsReport1.Cell("**申請時の登録番号4").Value = 0
                            XlsReport1.Cell("**申請時の登録番号5").Value = 0
                            XlsReport1.Cell("**申請時の登録番号6").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(0, 1)
                            XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(1, 1)
                            XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(2, 1)
                        Case 2
                            XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            XlsReport1.Cell("**申請時の登録番号4").Value = 0
                            XlsReport1.Cell("**申請時の登録番号5").Value = 0
                            XlsReport1.Cell("**申請時の登録番号6").Value = 0
                            XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(0, 1)
                            XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(1, 1)
                        Case 1
                            XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            XlsReport1.Cell("**申請時の登録番号4").Value = 0
                            XlsReport1.Cell("**申請時の登録番号5").Value = 0
                            XlsReport1.Cell("**申請時の登録番号6").Value = 0
                            XlsReport1.Cell("**申請時の登録番号7").Value = 0
                            XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvstaff(0)("RegistNumber2"), "").Substring(0, 1)
                    End Select
                    ' The third part is not split; the whole string, or empty when null, goes into
                    ' one cell.
                    XlsReport1.Cell("**申請時の登録番号9").Value = Nz(dvstaff(0)("RegistNumber3"), "")
                End If

                ' Every document row is visited in view order. If two rows share a Modtype, the
                ' later row overwrites the earlier one's cells, except cells the later row leaves
                ' unwritten (shorter text, a null field).
                intDataCnt = mdView.Count


                For intLoopCnt = 0 To intDataCnt - 1
                    ' Modtype picks the form section a row fills, as the cell names show: 31 name,
                    ' 32 address, 33 registered domicile, 34 trade name. Other values are ignored.
                    ' Under Option Strict Off the string value is compared numerically with these
                    ' cases.
                    Select Case Nz(mdView.Item(intLoopCnt).Item("Modtype"), "")
                        ' Name change: the change date comes from EntryDate, the new reading and
                        ' name are spread one character per box, and the old reading and name go
                        ' whole into single cells.
                        Case 31
                            '変更年月日
                            If Not (IsDBNull(mdView.Item(intLoopCnt).Item("EntryDate"))) Then
                                '登録年月日
                                Dim dateRegist As Date
                                Dim strRegGengo As String
                                Dim strRegistDate As String
                                ' EntryDate is used as the change date for this section; the block
                                ' is skipped when it is null, leaving the date boxes blank.
                                dateRegist = CDate(mclsCP.gvarNullToEmpty(mdView.Item(intLoopCnt).Item("EntryDate")))
                                strRegGengo = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                '区分号コード
                                Dim Nengo As String

                                ' 元号取得
                                Nengo = dateRegist.ToString("gg", ci)
                                ' The era name is reduced to its one-letter initial for the era
                                ' box; any era not listed yields an empty box while the digits are
                                ' still written.
                                Select Case Nengo
                                    Case "明治"
                                        strRegGengo = "M"
                                    Case "大正"
                                        strRegGengo = "T"
                                    Case "昭和"
                                        strRegGengo = "S"
                                    Case "平成"
                                        strRegGengo = "H"
                                    Case "令和"
                                        strRegGengo = "R"
                                    Case Else
                                        strRegGengo = ""
                                End Select

                                ' Year, month and day are each split into two boxes. For
                                ' 2020-03-15 (Reiwa 2), "yy" is "02", so the boxes read R, 0, 2,
                                ' "0", "3", "1", "5".
                                XlsReport1.Cell("**氏名_後_変更年月日1").Value = strRegGengo
                                XlsReport1.Cell("**氏名_後_変更年月日2").Value = CInt(dateRegist.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**氏名_後_変更年月日3").Value = CInt(dateRegist.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**氏名_後_変更年月日4").Value = dateRegist.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**氏名_後_変更年月日5").Value = dateRegist.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**氏名_後_変更年月日6").Value = dateRegist.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**氏名_後_変更年月日7").Value = dateRegist.ToString("dd", ci).Substring(1, 1)
                            End If

                            '変更後　フリガナ　Aftfname　Yobi3
                            If Not IsDBNull(mdView.Item(intLoopCnt).Item("Yobi3")) Then
                                Dim fName As String
                                Dim i As Integer
                                ' The new reading is narrowed to half-width before being laid out,
                                ' and only the first 20 characters are printed. Cell(name, i * 4,
                                ' 0) puts each character four columns right of the previous one,
                                ' so "ABC" lands at offsets 0, 4 and 8.
                                fName = StrConv(Nz(mdView.Item(intLoopCnt).Item("Yobi3"), ""), VbStrConv.Narrow)
                                ' The two branches together cover every length: up to 20
                                ' characters prints them all, and anything longer is cut to the
                                ' first 20.
                                If fName.Length <= 20 Then
                                    For i = 0 To fName.Length - 1
                                        XlsReport1.Cell("**氏名_後_フリガナ", i * 4, 0).Value = fName.Chars(i)
                                    Next
                                ElseIf fName.Length > 20 Then
                                    For i = 0 To 19
                                        XlsReport1.Cell("**氏名_後_フリガナ", i * 4, 0).Value = fName.Chars(i)
                                    Next
                                End If
                            End If

                            '変更後　氏名　AftMod　
                            If Not IsDBNull(mdView.Item(intLoopCnt).Item("AftMod")) Then
                                Dim Name As String
                                Dim i As Integer
                                ' The new name uses the same 20-character, four-column layout as
                                ' the reading but is not narrowed, so full-width characters stay
                                ' full-width.
                                Name = Nz(mdView.Item(intLoopCnt).Item("AftMod"), "")
                                If Name.Length <= 20 Then
                                    For i = 0 To Name.Length - 1
                                        XlsReport1.Cell("**氏名_後_氏名", i * 4, 0).Value = Name.Chars(i)
                                    Next
                                ElseIf Name.Length > 20 Then
                                    For i = 0 To 19
                                        XlsReport1.Cell("**氏名_後_氏名", i * 4, 0).Value = Name.Chars(i)
                                    Next
                                End If
                            End If


                            '変更前　フリガナ　Yobi2
                            XlsReport1.Cell("**氏名_前_フリガナ").Value = StrConv(Nz(mdView.Item(intLoopCnt).Item("Yobi2"), Nothing), VbStrConv.Narrow)
                            '変更前　氏名　BefMod
                            XlsReport1.Cell("**氏名_前_氏名").Value = Nz(mdView.Item(intLoopCnt).Item("BefMod"), Nothing)

                        ' Address change: the change date, postal code, six city-code boxes,
                        ' circled prefecture/city/town suffixes, the new address and phone number
                        ' one character per box, and the old address as one string.
                        Case 32
                            ' 変更年月日
                            If Not (IsDBNull(mdView.Item(intLoopCnt).Item("EntryDate"))) Then

                                '変更年月日
                                Dim dateRegist As Date
                                Dim strRegGengo As String
                                Dim strRegistDate As String
                                dateRegist = CDate(mclsCP.gvarNullToEmpty(mdView.Item(intLoopCnt).Item("EntryDate")))
                                strRegGengo = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                '区分号コード
                                Dim Nengo As String

                                ' 元号取得
                                Nengo = dateRegist.ToString("gg", ci)
                                Select Case Nengo
                                    Case "明治"
                                        strRegGengo = "M"
                                    Case "大正"
                                        strRegGengo = "T"
                                    Case "昭和"
                                        strRegGengo = "S"
                                    Case "平成"
                                        strRegGengo = "H"
                                    Case "令和"
                                        strRegGengo = "R"
                                    Case Else
                                        strRegGengo = ""
                                End Select

                                XlsReport1.Cell("**住所_後_変更年月日1").Value = strRegGengo
                                XlsReport1.Cell("**住所_後_変更年月日2").Value = CInt(dateRegist.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**住所_後_変更年月日3").Value = CInt(dateRegist.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**住所_後_変更年月日4").Value = dateRegist.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**住所_後_変更年月日5").Value = dateRegist.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**住所_後_変更年月日6").Value = dateRegist.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**住所_後_変更年月日7").Value = dateRegist.ToString("dd", ci).Substring(1, 1)
                            End If

                            '変更後　郵便番号　Yobi2
                            If Not IsDBNull(mdView.Item(intLoopCnt).Item("Yobi2")) AndAlso mdView.Item(intLoopCnt).Item("Yobi2") <> "" AndAlso mdView.Item(intLoopCnt).Item("Yobi2").ToString.Length = 8 Then
                                XlsReport1.Cell("**住所_後_郵便番号1").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi2"), "").Substring(0, 1)
                                XlsReport1.Cell("**住所_後_郵便番号2").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi2"), "").Substring(1, 1)
                                XlsReport1.Cell("**住所_後_郵便番号3").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi2"), "").Substring(2, 1)
                                XlsReport1.Cell("**住所_後_郵便番号4").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi2"), "").Substring(4, 1)
                                XlsReport1.Cell("**住所_後_郵便番号5").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi2"), "").Substring(5, 1)
                                XlsReport1.Cell("**住所_後_郵便番号6").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi2"), "").Substring(6, 1)
                                XlsReport1.Cell("**住所_後_郵便番号7").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi2"), "").Substring(7, 1)
                            End If

                            Dim GSyokanCD As String     'CityCD(5桁)
                            Dim j As Integer
                            ' Yobi3 holds the city code (0 when null); CalctCityCD turns it into
                            ' the string whose first six characters fill the code boxes.
                            GSyokanCD = mclsCP.CalctCityCD(Nz(mdView.Item(intLoopCnt).Item("Yobi3"), 0), False)

                            ' Mid returns an empty string for positions past the end, so a result
                            ' shorter than six characters leaves the trailing boxes blank instead
                            ' of failing.
                            For j = 1 To 6
                                XlsReport1.Cell("**住所_後_市区町村コード" & j).Value = Mid(GSyokanCD, j, 1)
                            Next

                            ' An empty Yobi3 is replaced by 0 in the view row itself, and only
                            ' after CalctCityCD has already seen the empty value; the replacement
                            ' feeds the lookup on the next line.
                            If Not IsDBNull(mdView.Item(intLoopCnt).Item("Yobi3")) AndAlso mdView.Item(intLoopCnt).Item("Yobi3") = "" Then
                                mdView.Item(intLoopCnt).Item("Yobi3") = 0
                            End If
                            ' Reassigning dvstaff drops the applicant row, which is safe only
                            ' because all applicant cells were written before the loop.
                            dvstaff = DB.GetCityCDData(Nz(mdView.Item(intLoopCnt).Item("Yobi3"), 0))
                            ' Each of the three name parts (PrefName1 to PrefName3) is handled the
                            ' same way. The last character is treated as the suffix, the rest goes
                            ' into the text cell, and a rounded rectangle is drawn over the
                            ' matching printed suffix on the form.
                            If dvstaff.Count > 0 Then
                                If Not IsDBNull(dvstaff(0)("PrefName1")) Then
                                    Dim pref As String
                                    Dim prefLength As String
                                    Dim prefName As String

                                    ' Right on the field value takes the suffix; a null part is
                                    ' skipped above, and an empty one fails the check below, so
                                    ' neither writes anything.
                                    pref = Right(dvstaff(0)("PrefName1"), 1)

                                    If pref <> String.Empty Then
                                        ' The length is held in a String variable and converted
                                        ' back to a number for Substring under Option Strict Off.
                                        ' For "東京都" the text cell gets "東京", and the suffix "都"
                                        ' selects the first circle position.
                                        prefLength = dvstaff(0)("PrefName1").Length
                                        prefName = dvstaff(0)("PrefName1").Substring(0, prefLength - 1)

                                        XlsReport1.Cell("**住所_後_都道府県").Value = prefName

                                        ' Each suffix has its own horizontal span inside BS25; a
                                        ' suffix not listed still writes the name text but draws
                                        ' no circle.
                                        Select Case pref
                                            Case "都"
                                                XlsReport1.Cell("BS25").Drawing.AddShape(ShapeType.RoundedRectangle, 1.1, 1.0, 6.1, 6)
                                            Case "道"
                                                XlsReport1.Cell("BS25").Drawing.AddShape(ShapeType.RoundedRectangle, 4.6, 1.0, 9.6, 6)
                                            Case "府"
                                                XlsReport1.Cell("BS25").Drawing.AddShape(ShapeType.RoundedRectangle, 7.4, 1.0, 12.4, 6)
                                            Case "県"
                                                XlsReport1.Cell("BS25").Drawing.AddShape(ShapeType.RoundedRectangle, 10.5, 1.0, 15.5, 6)
                                        End Select
                                    End If
                                End If
                                ' The second name part circles 市, 郡 or 区 inside CM25, following
                                ' the same split as the first.
                                If Not IsDBNull(dvstaff(0)("PrefName2")) Then
                                    Dim pref As String
                                    Dim prefLength As String
                                    Dim prefName As String

                                    pref = Right(dvstaff(0)("PrefName2"), 1)

                                    If pref <> String.Empty Then
                                        prefLength = dvstaff(0)("PrefName2").Length
                                        prefName = dvstaff(0)("PrefName2").Substring(0, prefLength - 1)

                                        XlsReport1.Cell("**住所_後_市郡区").Value = prefName

                                        Select Case pref
                                            Case "市"
                                                XlsReport1.Cell("CM25").Drawing.AddShape(ShapeType.RoundedRectangle, 1.1, 1.0, 6.1, 6)
                                            Case "郡"
                                                XlsReport1.Cell("CM25").Drawing.AddShape(ShapeType.RoundedRectangle, 4.3, 1.0, 9.3, 6)
                                            Case "区"
                                                XlsReport1.Cell("CM25").Drawing.AddShape(ShapeType.RoundedRectangle, 7.4, 1.0, 12.4, 6)
                                        End Select
                                    End If
                                End If
                                ' The third name part circles 区, 町 or 村 inside DD25; 区 can
                                ' therefore be circled at both the second and the third level.
                                If Not IsDBNull(dvstaff(0)("PrefName3")) Then
                                    Dim pref As String
                                    Dim prefLength As String
                                    Dim prefName As String

                                    pref = Right(dvstaff(0)("PrefName3"), 1)

                                    If pref <> String.Empty Then
                                        prefLength = dvstaff(0)("PrefName3").Length
                                        prefName = dvstaff(0)("PrefName3").Substring(0, prefLength - 1)

                                        XlsReport1.Cell("**住所_後_区町村").Value = prefName

                                        Select Case pref
                                            Case "区"
                                                XlsReport1.Cell("DD25").Drawing.AddShape(ShapeType.RoundedRectangle, 2.7, 1.0, 7.7, 6)
                                            Case "町"
                                                XlsReport1.Cell("DD25").Drawing.AddShape(ShapeType.RoundedRectangle, 5.6, 1.0, 10.6, 6)
                                            Case "村"
                                                XlsReport1.Cell("DD25").Drawing.AddShape(ShapeType.RoundedRectangle, 8.7, 1.0, 13.7, 6)
                                        End Select
                                    End If
                                End If

                            End If

                            '変更後　住所　Yobi4　Yobi5　
                            Dim y1 As String
                            ' The new address is Yobi4 followed directly by Yobi5 and is capped at
                            ' 40 characters, one per numbered cell; a 45-character address prints
                            ' its first 40.
                            y1 = Nz(mdView.Item(intLoopCnt).Item("Yobi4"), "") + Nz(mdView.Item(intLoopCnt).Item("Yobi5"), "")
                            Dim h As Integer
                            Dim i As Integer
                            h = y1.Length
                            If h > 40 Then
                                h = 40
                            End If
                            For i = 1 To h
                                XlsReport1.Cell("**住所_後_住所" & i).Value = y1.Chars(i - 1)
                            Next

                            '変更後　電話番号　Yobi6
                            Dim y2 As String
                            ' The phone number is capped at 13 characters. Any separators in the
                            ' stored value take a box like any digit.
                            y2 = Nz(mdView.Item(intLoopCnt).Item("Yobi6"), "")
                            Dim h2 As Integer
                            h2 = y2.Length
                            If h2 > 13 Then
                                h2 = 13
                            End If
                            For i = 1 To h2
                                XlsReport1.Cell("**住所_後_電話番号" & i).Value = y2.Chars(i - 1)
                            Next

                            '変更前　住所　Note
                            XlsReport1.Cell("**住所_前_住所").Value = Nz(mdView.Item(intLoopCnt).Item("Note"), "")

                        ' Registered-domicile change: it follows the address branch for the change
                        ' date, city code and suffix circles, using the row-35 anchors and its own
                        ' cells, but has no postal code or phone.
                        Case 33
                            If Not (IsDBNull(mdView.Item(intLoopCnt).Item("EntryDate"))) Then

                                '変更年月日
                                Dim dateRegist As Date
                                Dim strRegGengo As String
                                Dim strRegistDate As String
                                dateRegist = CDate(mclsCP.gvarNullToEmpty(mdView.Item(intLoopCnt).Item("EntryDate")))
                                strRegGengo = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                '区分号コード
                                Dim Nengo As String

                                ' 元号取得
                                Nengo = dateRegist.ToString("gg", ci)
                                Select Case Nengo
                                    Case "明治"
                                        strRegGengo = "M"
                                    Case "大正"
                                        strRegGengo = "T"
                                    Case "昭和"
                                        strRegGengo = "S"
                                    Case "平成"
                                        strRegGengo = "H"
                                    Case "令和"
                                        strRegGengo = "R"
                                    Case Else
                                        strRegGengo = ""
                                End Select

                                XlsReport1.Cell("**本籍_後_変更年月日1").Value = strRegGengo
                                XlsReport1.Cell("**本籍_後_変更年月日2").Value = CInt(dateRegist.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**本籍_後_変更年月日3").Value = CInt(dateRegist.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**本籍_後_変更年月日4").Value = dateRegist.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**本籍_後_変更年月日5").Value = dateRegist.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**本籍_後_変更年月日6").Value = dateRegist.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**本籍_後_変更年月日7").Value = dateRegist.ToString("dd", ci).Substring(1, 1)
                            End If


                            Dim GSyokanCD2 As String     'CityCD(5桁)
                            Dim j2 As Integer
                            ' The city code is derived from Yobi3 here too, with the same Mid
                            ' padding into six boxes.
                            GSyokanCD2 = mclsCP.CalctCityCD(Nz(mdView.Item(intLoopCnt).Item("Yobi3"), 0), False)

                            For j2 = 1 To 6
                                XlsReport1.Cell("**本籍_後_市区町村コード" & j2).Value = Mid(GSyokanCD2, j2, 1)
                            Next

                            ' As in the address branch, an empty Yobi3 is replaced by 0 only after
                            ' the code has been derived, and dvstaff is overwritten again.
                            If Not IsDBNull(mdView.Item(intLoopCnt).Item("Yobi3")) AndAlso mdView.Item(intLoopCnt).Item("Yobi3") = "" Then
                                mdView.Item(intLoopCnt).Item("Yobi3") = 0
                            End If
                            dvstaff = DB.GetCityCDData(Nz(mdView.Item(intLoopCnt).Item("Yobi3"), 0))
                            ' Same three-part suffix logic as the address section; only the
                            ' anchors BS35, CM35 and DD35 and the target cells differ.
                            If dvstaff.Count > 0 Then
                                If Not IsDBNull(dvstaff(0)("PrefName1")) Then
                                    Dim pref As String
                                    Dim prefLength As String
                                    Dim prefName As String

                                    pref = Right(dvstaff(0)("PrefName1"), 1)

                                    If pref <> String.Empty Then
                                        prefLength = dvstaff(0)("PrefName1").Length
                                        prefName = dvstaff(0)("PrefName1").Substring(0, prefLength - 1)

                                        XlsReport1.Cell("**本籍_後_都道府県").Value = prefName

                                        Select Case pref
                                            Case "都"
                                                XlsReport1.Cell("BS35").Drawing.AddShape(ShapeType.RoundedRectangle, 1.1, 1.0, 6.1, 6)
                                            Case "道"
                                                XlsReport1.Cell("BS35").Drawing.AddShape(ShapeType.RoundedRectangle, 4.6, 1.0, 9.6, 6)
                                            Case "府"
                                                XlsReport1.Cell("BS35").Drawing.AddShape(ShapeType.RoundedRectangle, 7.4, 1.0, 12.4, 6)
                                            Case "県"
                                                XlsReport1.Cell("BS35").Drawing.AddShape(ShapeType.RoundedRectangle, 10.5, 1.0, 15.5, 6)
                                        End Select
                                    End If
                                End If
                                If Not IsDBNull(dvstaff(0)("PrefName2")) Then
                                    Dim pref As String
                                    Dim prefLength As String
                                    Dim prefName As String

                                    pref = Right(dvstaff(0)("PrefName2"), 1)

                                    If pref <> String.Empty Then
                                        prefLength = dvstaff(0)("PrefName2").Length
                                        prefName = dvstaff(0)("PrefName2").Substring(0, prefLength - 1)

                                        XlsReport1.Cell("**本籍_後_市郡区").Value = prefName

                                        Select Case pref
                                            Case "市"
                                                XlsReport1.Cell("CM35").Drawing.AddShape(ShapeType.RoundedRectangle, 1.1, 1.0, 6.1, 6)
                                            Case "郡"
                                                XlsReport1.Cell("CM35").Drawing.AddShape(ShapeType.RoundedRectangle, 4.3, 1.0, 9.3, 6)
                                            Case "区"
                                                XlsReport1.Cell("CM35").Drawing.AddShape(ShapeType.RoundedRectangle, 7.4, 1.0, 12.4, 6)
                                        End Select
                                    End If
                                End If
                                If Not IsDBNull(dvstaff(0)("PrefName3")) Then
                                    Dim pref As String
                                    Dim prefLength As String
                                    Dim prefName As String

                                    pref = Right(dvstaff(0)("PrefName3"), 1)

                                    If pref <> String.Empty Then
                                        prefLength = dvstaff(0)("PrefName3").Length
                                        prefName = dvstaff(0)("PrefName3").Substring(0, prefLength - 1)

                                        XlsReport1.Cell("**本籍_後_区町村").Value = prefName

                                        Select Case pref
                                            Case "区"
                                                XlsReport1.Cell("DD35").Drawing.AddShape(ShapeType.RoundedRectangle, 2.7, 1.0, 7.7, 6)
                                            Case "町"
                                                XlsReport1.Cell("DD35").Drawing.AddShape(ShapeType.RoundedRectangle, 5.6, 1.0, 10.6, 6)
                                            Case "村"
                                                XlsReport1.Cell("DD35").Drawing.AddShape(ShapeType.RoundedRectangle, 8.7, 1.0, 13.7, 6)
                                        End Select
                                    End If
                                End If

                            End If

                            '本籍　本籍　Yobi4
                            Dim y3 As String
                            ' Only Yobi4 forms the new domicile text here (nothing is appended),
                            ' capped at 40 characters, one per cell.
                            y3 = Nz(mdView.Item(intLoopCnt).Item("Yobi4"), "")
                            Dim h3 As Integer
                            Dim i As Integer
                            h3 = y3.Length
                            If h3 > 40 Then
                                h3 = 40
                            End If
                            For i = 1 To h3
                                XlsReport1.Cell("**本籍_後_本籍" & i).Value = y3.Chars(i - 1)
                            Next

                            '変更前　本籍　Note
                            XlsReport1.Cell("**本籍_前_本籍").Value = Nz(mdView.Item(intLoopCnt).Item("Note"), "")
                        ' Trade-name change: the new date comes from ModDate into the method-level
                        ' dateMod. EntryDate is printed as the date on the before side.
                        Case 34
                            '変更年月日
                            If Not IsDBNull(mdView.Item(intLoopCnt).Item("ModDate")) Then
                                ' A null ModDate leaves the new-date boxes blank but does not stop
                                ' the rest of the branch.
                                dateMod = CDate(mclsCP.gvarNullToEmpty(mdView.Item(intLoopCnt).Item("ModDate")))
                                strGengoMod = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                Dim strGengou As String
                                strGengou = dateMod.ToString("gg", ci)
                                Select Case strGengou
                                    Case "明治"
                                        strGengoMod = "M"
                                    Case "大正"
                                        strGengoMod = "T"
                                    Case "昭和"
                                        strGengoMod = "S"
                                    Case "平成"
                                        strGengoMod = "H"
                                    Case "令和"
                                        strGengoMod = "R"
                                    Case Else
                                        strGengoMod = ""
                                End Select

                                XlsReport1.Cell("**商号_後_変更年月日1").Value = strGengoMod
                                XlsReport1.Cell("**商号_後_変更年月日2").Value = CInt(dateMod.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**商号_後_変更年月日3").Value = CInt(dateMod.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**商号_後_変更年月日4").Value = dateMod.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**商号_後_変更年月日5").Value = dateMod.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**商号_後_変更年月日6").Value = dateMod.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**商号_後_変更年月日7").Value = dateMod.ToString("dd", ci).Substring(1, 1)
                            End If
                            '変更後　名称　AftMod
                            Dim S1 As String
                            ' The new trade name is narrowed to half-width and capped at 40
                            ' characters, one per numbered cell.
                            S1 = StrConv(Nz(mdView.Item(intLoopCnt).Item("AftMod"), ""), VbStrConv.Narrow)
                            Dim h4 As Integer
                            Dim i As Integer
                            h4 = S1.Length
                            If h4 > 40 Then
                                h4 = 40
                            End If
                            For i = 1 To h4
                                XlsReport1.Cell("**商号_後_商号" & i).Value = S1.Chars(i - 1)   '名称
                            Next
                            '免許証番号　Yobi5　Yobi6　Yobi7
                            Dim t1 As Integer
                            Dim t2 As Integer
                            Dim t3 As Integer
                            ' The new licence number is in three parts. Yobi5 and Yobi6 fill two
                            ' boxes each, padded with a leading 0, and Yobi7 fills six boxes
                            ' right-aligned. For "3", "12", "345", boxes 1 to 10 read 0, "3", "1",
                            ' "2", 0, 0, 0, "3", "4", "5".
                            t1 = Nz(mdView.Item(intLoopCnt).Item("Yobi5"), "").Length
                            t2 = Nz(mdView.Item(intLoopCnt).Item("Yobi6"), "").Length
                            t3 = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Length
                            If t1 = 1 Then
                                XlsReport1.Cell("**商号_後_免許証番号1").Value = 0
                                XlsReport1.Cell("**商号_後_免許証番号2").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi5"), "").Substring(0, 1)
                            ElseIf t1 = 2 Then
                                XlsReport1.Cell("**商号_後_免許証番号1").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi5"), "").Substring(0, 1)
                                XlsReport1.Cell("**商号_後_免許証番号2").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi5"), "").Substring(1, 1)
                            End If
                            If t2 = 1 Then
                                XlsReport1.Cell("**商号_後_免許証番号3").Value = 0
                                XlsReport1.Cell("**商号_後_免許証番号4").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi6"), "").Substring(0, 1)
                            ElseIf t2 = 2 Then
                                XlsReport1.Cell("**商号_後_免許証番号3").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi6"), "").Substring(0, 1)
                                XlsReport1.Cell("**商号_後_免許証番号4").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi6"), "").Substring(1, 1)
                            End If
                            ' Yobi7 lengths of 0 or over 6 match no case and leave boxes 5 to 10
                            ' blank, just as lengths other than 1 or 2 do for the first two parts.
                            Select Case t3
                                Case 6
                                    XlsReport1.Cell("**商号_後_免許証番号5").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号6").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(1, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号7").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(2, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号8").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(3, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(4, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(5, 1)
                                Case 5
                                    XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号6").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号7").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(1, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号8").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(2, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(3, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(4, 1)
                                Case 4
                                    XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号6").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号7").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号8").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(1, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(2, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(3, 1)
                                Case 3
                                    XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号6").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号7").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号8").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(1, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(2, 1)
                                Case 2
                                    XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号6").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号7").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号8").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(1, 1)
                                Case 1
                                    XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号6").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号7").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号8").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号9").Value = 0
                                    XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi7"), "").Substring(0, 1)
                            End Select
                            '変更前　年月日（登録年月日等　EntryDate）
                            If Not (IsDBNull(mdView.Item(intLoopCnt).Item("EntryDate"))) Then

                                '変更年月日
                                Dim dateRegist As Date
                                Dim strRegGengo As String
                                Dim strRegistDate As String
                                ' Here EntryDate fills the before-change date boxes rather than
                                ' the change date; the split follows the other date blocks.
                                dateRegist = CDate(mclsCP.gvarNullToEmpty(mdView.Item(intLoopCnt).Item("EntryDate")))
                                strRegGengo = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                                '区分号コード
                                Dim Nengo As String

                                ' 元号取得
                                Nengo = dateRegist.ToString("gg", ci)
                                Select Case Nengo
                                    Case "明治"
                                        strRegGengo = "M"
                                    Case "大正"
                                        strRegGengo = "T"
                                    Case "昭和"
                                        strRegGengo = "S"
                                    Case "平成"
                                        strRegGengo = "H"
                                    Case "令和"
                                        strRegGengo = "R"
                                    Case Else
                                        strRegGengo = ""
                                End Select

                                XlsReport1.Cell("**商号_前_変更年月日1").Value = strRegGengo
                                XlsReport1.Cell("**商号_前_変更年月日2").Value = CInt(dateRegist.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**商号_前_変更年月日3").Value = CInt(dateRegist.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**商号_前_変更年月日4").Value = dateRegist.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**商号_前_変更年月日5").Value = dateRegist.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**商号_前_変更年月日6").Value = dateRegist.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**商号_前_変更年月日7").Value = dateRegist.ToString("dd", ci).Substring(1, 1)
                            End If
                            '変更前　名称　BefMod
                            XlsReport1.Cell("**商号_前_商号").Value = Nz(mdView.Item(intLoopCnt).Item("BefMod"), Nothing)
                            ' Yobi2 holds a numeric code for the previous licensing authority; an
                            ' empty or null value skips the governor cell and both double lines.
                            If Nz(mdView.Item(intLoopCnt).Item("Yobi2"), "") <> String.Empty Then


                                ' Under Option Strict Off the code is compared as a number. Codes
                                ' above 0 look up a name and strike through one line of the form,
                                ' 0 strikes through a different span on the next row, and negative
                                ' codes draw nothing.
                                If Nz((mdView.Item(intLoopCnt).Item("Yobi2")), Nothing) > 0 Then
                                    dvLicenseHoldersNM = DB.GetLicenseHoldersNMData(Nz(mdView.Item(intLoopCnt).Item("Yobi2"), Nothing))

                                    ' Codes up to 47 print LicenseHoldersNM and codes 51 to 65
                                    ' print PrefNM. Codes 48 to 50 or above 65 leave the cell
                                    ' blank, but the double line below is still drawn.
                                    If mdView.Item(intLoopCnt).Item("Yobi2") <= 47 Then
                                        XlsReport1.Cell("**知事_前").Value = Nz(dvLicenseHoldersNM(0)("LicenseHoldersNM"), Nothing)
                                    ElseIf mdView.Item(intLoopCnt).Item("Yobi2") >= 51 And mdView.Item(intLoopCnt).Item("Yobi2") <= 65 Then
                                        XlsReport1.Cell("**知事_前").Value = Nz(dvLicenseHoldersNM(0)("PrefNM"), Nothing)
                                    End If

                                    ' Two parallel horizontal lines, 1.0 apart, across the AS51
                                    ' area, drawn with the transparent, 1.5-weight settings chosen
                                    ' before the record phase.
                                    XlsReport1.Cell("AS51").Drawing.AddLine(ShapeType.Line, 6.0, 2.5, 31.0, 2.5)
                                    XlsReport1.Cell("AS51").Drawing.AddLine(ShapeType.Line, 6.0, 3.5, 31.0, 3.5)
                                ElseIf Nz((mdView.Item(intLoopCnt).Item("Yobi2")), Nothing) = 0 Then
                                    ' For code 0 the double line is shorter and sits one row
                                    ' lower, in AS52.
                                    XlsReport1.Cell("AS52").Drawing.AddLine(ShapeType.Line, 22.0, 2.5, 32.0, 2.5)
                                    XlsReport1.Cell("AS52").Drawing.AddLine(ShapeType.Line, 22.0, 3.5, 32.0, 3.5)
                                End If
                            End If
                            '免許証番号　Yobi3 Yobi4
                            XlsReport1.Cell("**商号_前_免許証番号1").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi3"), Nothing)
                            ' The old licence number is printed in two whole parts from Yobi3 and
                            ' Yobi4, not split into boxes; a null part gives Nothing.
                            XlsReport1.Cell("**商号_前_免許証番号2").Value = Nz(mdView.Item(intLoopCnt).Item("Yobi4"), Nothing)
                    End Select
                Next
            End Using

            'ページの終了
            XlsReport1.Page.End()

            'ドキュメントファイルの終了
            XlsReport1.Report.End()

            'エラーのチェック
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NoError Then

                'ドキュメントオブジェクトの作成
                objDocument = XlsReport1.Document

                ' objDocument is replaced only on this path, so on False the caller's document
                ' reference is left unchanged.
                Return True

            Else
                ' An engine error after Report.End yields False without logging; only exceptions
                ' go through gErrMsg.
                Return False

            End If

        Catch ex As Exception
            ' The stack trace is logged with the resume-next mode, so the error is reported and
            ' the caller simply receives False.
            gErrMsg("clsPrintDocment - PrintXlsD01", ex.StackTrace, enmErrMsg.errResumeNext, "")
            PrintXlsD01 = False
        Finally
        End Try

    End Function

#End Region

End Class
