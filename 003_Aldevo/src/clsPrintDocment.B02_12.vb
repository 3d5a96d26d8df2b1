' Fills an Excel report template with officer change records for one application and returns the
' rendered document through objDocument. PrintXlsB02_12 opens the company template, or a per-user
' layout when one is named, then sets margins, the header and the permit number. It then walks the
' sorted change rows; each qualifying row fills one of two officer slots on the current page, and
' a third row closes the page and starts a fresh copy of Sheet1. Report.Start, File and Page.Start
' must run before any cell is written, and Page.End and Report.End must follow the loop before
' XlsReport1.Document is read.
Imports AdvanceSoftware.VBReport8
Imports GrapeCity.Win.MultiRow

Partial Public Class clsPrintDocment

    ' //***************************************************
    ' //NAME             : clsPrintDocment.PrintXlsB02_12()
    ' //
    ' //MEMO             : Bタイプ
    ' //                 : 変更事項等
    ' //                 : Bタイプのプリントのエクセルファイルへのデータ転記処理
    ' //***************************************************
    Public Function PrintXlsB02_12(ByRef objDocument As Document, _
                                    ByVal lngCompanyCD As Long, _
                                    ByVal strFileName As String, _
                                    ByVal lngID As Long, _
                                    ByVal strSort As String, ByVal strASC As String) As Boolean



        'ファイル名（例 Sheet1.xls）()
        '①SEQ数
        Dim Excel_No As Integer = 1                'エクセルシート番号

        ' tblData holds the change rows for lngID. tblStaff and tblStaff2 are reloaded for each
        ' row from staff lookups keyed by columns of that row. They are declared outside the Try
        ' so each row only reassigns them.
        Dim tblData As DataView
        Dim tblStaff As DataView
        Dim tblStaff2 As DataView

        ' Any exception inside this block goes to the Catch at the end and makes the function
        ' return False. That includes a date or staff lookup that fails part way through a page,
        ' and indexing row 0 of a staff view that came back empty. objDocument then keeps whatever
        ' the caller passed in.
        Try
            Dim ComID As New ArrayList

            Dim ComSEQ As New ArrayList
            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies

            Dim dateAddDate As Date = gPrtOption.dateAddDate

            Dim strWorkCD As String = gPrtOption.strWorkCD

            Dim blnApplicant As Boolean = gPrtOption.blnApplicant

            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD

            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent

            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            ' 個別レイアウト変更機能用の個人情報を追加
            '個別レイアウト変更機能セット
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"    'ファイル名取得
            ' userLayoutName = String.Empty ではない場合は、個別レイアウト変更の処理を行う。
            If (gPrtOption.strUserLayoutName <> String.Empty) Then
                '个別レイアウトしたフォルダを取得する
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            ' The report, file and first page must be opened in this order before any Cell call.
            ' Every later write lands on the page opened most recently, whether here or at one of
            ' the page breaks inside the loop.
            XlsReport1.Report.Start()                            'レポートスタート
            XlsReport1.Report.File()                             'ファイルスタート
            ' Each Page.Start creates a new page from the template sheet "Sheet1". That is why the
            ' loop repeats the margin and header calls after every later Page.Start, not only
            ' here.
            XlsReport1.Page.Start("Sheet1", "1")                 'ページ  "にDataSet1の顧客テーブルの番号１番目のデータを挿入'


            ' A short-lived application object is used only to read the print settings for
            ' strFileName, and the Using block disposes it before the main data object below is
            ' created.
            Using cls As New Aldevo.clsApplication
                '印刷設定データの取得
                setMargin(cls.GetTBDocData(strFileName))
            End Using


            ' The header is written once for the first page. The page-break branches inside the
            ' loop call the same routine again, so every page carries the header for lngCompanyCD.
            Print_HeaderB02_12(lngCompanyCD)        '見出し
            ' This instance serves every data read in the loop, including margin reloads on new
            ' pages. The Finally of the inner Try disposes it whether the loop finishes, returns
            ' early or throws.
            Dim clsApplication As New clsApplication

            ' The inner Try has only a Finally. Exceptions still reach the outer Catch, but
            ' clsApplication is disposed first.
            Try
                'データセットの初期化を行う


                '許可申請番号をエクセルに書く
                PrintLicenseNumber(lngCompanyCD)

                ' One row per officer change for this application id. The columns Modtype, Note,
                ' Yobi2 to Yobi7, EntryDate, ModDate, AftMod and BefMod decide what each row
                ' prints.
                tblData = clsApplication.GetDocData_B02(lngID)        'データ取得
                ' The sort column and direction are joined with nothing in between, so the caller
                ' must supply any separating space. For example, "ModDate" and " DESC" give
                ' "ModDate DESC". The sort fixes the order in which rows take slots and pages.
                tblData.Sort = strSort & strASC
                ' The cancel flag is checked once, after the data load and before any officer is
                ' written. Returning here runs the inner Finally but skips Page.End, Report.End
                ' and the assignment to objDocument.
                If gPrintCancel = True Then Return False      'プレビュー画面の印刷キャンセルボタンを押したらここで処理を抜ける

                ' Excel_No is the slot on the current page, 1 or 2, and it carries over from row
                ' to row. Only rows that print advance it: Modtype "2", and Modtype "4" with Yobi5
                ' equal to 1. Every other row leaves no trace on the page.
                For i As Integer = 0 To tblData.Count - 1

                    Dim strModtype As String

                    ' Modtype selects the layout. "2" prints a full-time officer change with
                    ' change kind "1". "4" prints a part-time officer change with change kind "2".
                    ' Any other value skips the row.
                    strModtype = Nz(tblData(i)("Modtype"), "")
                    If strModtype = "2" Then
                        '常勤役員1
                        If Excel_No >= 3 Then
                            ' The check runs before the slot is written, so a page is closed only
                            ' when a third printable row arrives. Five printable rows give pages
                            ' holding 2, 2 and 1 slots, and the last page is closed after the
                            ' loop.
                            XlsReport1.Page.End()



                            ' A new page restarts from the template sheet, so margins and header
                            ' are applied again. Excel_No goes back to 1 so that cell names such
                            ' as "**役員1_..." point at the first slot of the new page.
                            XlsReport1.Page.Start("Sheet1", "1")
                            setMargin(clsApplication.GetTBDocData(strFileName))
                            Print_HeaderB02_12(lngCompanyCD)
                            Excel_No = 1                            'ページ
                        End If

                        'データセット（１人目）
                        XlsReport1.Cell("**役員" & Excel_No & "_変更区分").Value = "1"

                        ' Note chooses which halves of the slot are filled. The "後" half is
                        ' skipped when Note is 2, and the "前" half, from the block further down,
                        ' is skipped when Note is 1. So Note 1 prints only "後", Note 2 prints only
                        ' "前", and a null (read as "0") or any other value prints both. Because
                        ' the text is compared with a number, a non-numeric Note fails the
                        ' conversion and ends in the Catch.
                        If Nz(tblData(i)("Note"), "0") <> 2 Then
                            '役名コード1

                            '後_変更年月日

                            If Not IsDBNull(tblData(i)("EntryDate")) Then
                                ' The IsDBNull guard above keeps a null out of this conversion to
                                ' Date. In this Modtype "2" branch, EntryDate feeds the "後" change
                                ' date and ModDate feeds the "前" one. The Modtype "4" branch uses
                                ' the opposite pairing.
                                Dim ModDate As Date = mclsCP.gvarNullToEmpty(tblData(i)("EntryDate"))
                                ' 変換後の値を入れる変数
                                Dim syri As String = String.Empty

                                ' The culture is built with the Japanese calendar so that "gg"
                                ' yields the era name and "yy" the year within that era rather
                                ' than the Western year. Every date block in this method builds
                                ' its own copy this way.
                                Dim JpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                                JpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                ' 元号を取得
                                Dim gengo As String = ModDate.ToString("gg", JpCalendar)

                                ' The era name becomes the single letter printed in the first date
                                ' cell. An era outside the five listed leaves that cell blank,
                                ' while the digit cells are still written.
                                Select Case gengo
                                    Case "明治"
                                        syri = "M"
                                    Case "大正"
                                        syri = "T"
                                    Case "昭和"
                                        syri = "S"
                                    Case "平成"
                                        syri = "H"
                                    Case "令和"
                                        syri = "R"
                                    Case Else
                                        syri = ""
                                End Select


                                ' The date is split into one digit per cell: letter, two year
                                ' digits, two month digits and two day digits. For example,
                                ' 2019-05-01 is Reiwa 1, so the cells get "R", 0, 1, "0", "5",
                                ' "0", "1". The year digits are written as integers and the month
                                ' and day digits as one-character strings.
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日1").Value = syri             '変更年月日（和暦）-元号
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日2").Value = CInt(ModDate.ToString("yy", JpCalendar).Substring(0, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日3").Value = CInt(ModDate.ToString("yy", JpCalendar).Substring(1, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日4").Value = ModDate.ToString("MM", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日5").Value = ModDate.ToString("MM", JpCalendar).Substring(1, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日6").Value = ModDate.ToString("dd", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日7").Value = ModDate.ToString("dd", JpCalendar).Substring(1, 1)

                            End If

                            ' ModDate fills the "前" change date of the same slot using the same
                            ' era and digit layout. A null ModDate leaves those seven cells as the
                            ' template has them.
                            If Not IsDBNull(tblData(i)("ModDate")) Then
                                Dim ModDate As Date = mclsCP.gvarNullToEmpty(tblData(i)("ModDate"))
                                ' 変換後の値を入れる変数
                                Dim syri As String = String.Empty

                                Dim JpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                                JpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                ' 元号を取得
                                Dim gengo As String = ModDate.ToString("gg", JpCalendar)

                                Select Case gengo
                                    Case "明治"
                                        syri = "M"
                                    Case "大正"
                                        syri = "T"
                                    Case "昭和"
                                        syri = "S"
                                    Case "平成"
                                        syri = "H"
                                    Case "令和"
                                        syri = "R"
                                    Case Else
                                        syri = ""
                                End Select


                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日1").Value = syri             '変更年月日（和暦）-元号
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日2").Value = CInt(ModDate.ToString("yy", JpCalendar).Substring(0, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日3").Value = CInt(ModDate.ToString("yy", JpCalendar).Substring(1, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日4").Value = ModDate.ToString("MM", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日5").Value = ModDate.ToString("MM", JpCalendar).Substring(1, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日6").Value = ModDate.ToString("dd", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日7").Value = ModDate.ToString("dd", JpCalendar).Substring(1, 1)

                            End If

                            ' The staff record for the "後" person is found through Yobi4 of the
                            ' change row. Only row 0 of the result is read below, so the lookup
                            ' must return at least one row whenever the later column checks run.
                            tblStaff = clsApplication.GetStaffData(Nz(tblData(i)("Yobi4"), ""))

                            '役名コード（後）
                            If Not IsDBNull(tblData(i)("Yobi2")) Then

                                ' The role code is split into two one-character cells. A code of
                                ' length 1, such as "5", prints as "0" and "5". A code of length
                                ' 2, such as "12", prints as "1" and "2". Any other length leaves
                                ' both cells untouched.
                                If Nz(tblData(i)("Yobi2"), "").Length = 1 Then

                                    XlsReport1.Cell("**役員" & Excel_No & "_後_役名コード1").Value = "0"
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_役名コード2").Value = Nz(tblData(i)("Yobi2"), "")

                                ElseIf Nz(tblData(i)("Yobi2"), "").Length = 2 Then

                                    XlsReport1.Cell("**役員" & Excel_No & "_後_役名コード1").Value = Nz(tblData(i)("Yobi2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_役名コード2").Value = Nz(tblData(i)("Yobi2"), "").Substring(1, 1)

                                End If
                            End If




                            'データを取得し、表示する
                            '登録番号
                            '登録番号１
                            If Not IsDBNull(tblStaff(0)("RegistNumber1")) Then

                                ' The whole registration number block is gated only on
                                ' RegistNumber1 not being DBNull. RegistNumber2 and RegistNumber3
                                ' are read inside it without their own null check.
                                Dim int_rn1 As Integer = Nz(tblStaff(0)("RegistNumber1"), "").Length
                                Dim int_rn2 As Integer = Nz(tblStaff(0)("RegistNumber2"), "").Length

                                ' The first part fills two cells and is padded on the left with 0
                                ' when it has one character. For example, "7" prints as 0 and "7".
                                ' A length other than 1 or 2 leaves both cells blank.
                                If int_rn1 = 1 Then
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号1").Value = 0
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号2").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                ElseIf int_rn1 = 2 Then
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号1").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号2").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(1, 1)
                                End If
                                '登録番号２
                                Select Case int_rn2
                                    ' The second part is right-aligned into cells 3 to 8, with
                                    ' zeros filling the unused cells on the left. For example,
                                    ' "1234" (length 4) prints as 0, 0, "1", "2", "3", "4". An
                                    ' empty value or one longer than six characters matches no
                                    ' case and leaves cells 3 to 8 unwritten.
                                    Case 6
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select


                                '登録番号３
                                XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号9").Value = Nz(tblStaff(0)("RegistNumber3"), "")

                            End If
                            '氏名
                            'フリガナ
                            If Not IsDBNull(tblStaff(0)("StaffKana")) Then

                                ' The kana reading is written one character per cell. The second
                                ' Cell argument steps sideways from the named start cell by the
                                ' character index.
                                Dim strKana As String = Nz(tblStaff(0)("StaffKana"), "")

                                ' The first 20 characters go into the run that starts at "フリガナ1"
                                ' and any rest into the run that starts at "フリガナ21". For example,
                                ' a 25-character reading fills positions 0 to 19 of the first run
                                ' and 0 to 4 of the second. An empty string writes nothing.
                                If strKana.Length <= 20 Then
                                    For i2 As Integer = 0 To strKana.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_フリガナ1", i2, 0).Value = strKana(i2)
                                    Next
                                ElseIf strKana.Length > 20 Then
                                    For i3 As Integer = 0 To 19
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_フリガナ1", i3, 0).Value = strKana(i3)
                                    Next
                                    For i3 As Integer = 20 To strKana.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_フリガナ21", i3 - 20, 0).Value = strKana(i3)
                                    Next
                                End If


                            End If

                            '氏名First、Last
                            If Not IsDBNull(tblStaff(0)("NM")) Then
                                ' The full name uses the same 20-character split as the reading,
                                ' across the runs starting at "氏名1" and "氏名21".
                                Dim strNM As String = Nz(tblStaff(0)("NM"), "")
                                If strNM.Length <= 20 Then

                                    For i2 As Integer = 0 To strNM.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_氏名1", i2, 0).Value = strNM(i2)
                                    Next
                                ElseIf strNM.Length > 20 Then
                                    For i3 As Integer = 0 To 19
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_氏名1", i3, 0).Value = strNM(i3)
                                    Next
                                    For i3 As Integer = 20 To strNM.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_氏名21", i3 - 20, 0).Value = strNM(i3)
                                    Next
                                End If
                            End If

                            '生年月日
                            '生年月日（令和）
                            If Not IsDBNull(tblStaff(0)("Birthday")) Then

                                ' データベースから取得した生年月日（西暦）を取得
                                Dim birthday As Date = mclsCP.gvarNullToEmpty(tblStaff(0)("Birthday"))
                                ' 変換後の値を入れる変数
                                Dim syri As String = String.Empty

                                ' The birthday uses the same Japanese-calendar split as the change
                                ' dates. For example, 1985-03-07 is Showa 60 and prints as "S", 6,
                                ' 0, "0", "3", "0", "7".
                                Dim JpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                                JpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                ' 元号を取得
                                Dim gengo As String = birthday.ToString("gg", JpCalendar)

                                Select Case gengo
                                    Case "明治"
                                        syri = "M"
                                    Case "大正"
                                        syri = "T"
                                    Case "昭和"
                                        syri = "S"
                                    Case "平成"
                                        syri = "H"
                                    Case "令和"
                                        syri = "R"
                                    Case Else
                                        syri = ""
                                End Select


                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日1").Value = syri             '生年月日（和暦）-元号
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日2").Value = CInt(birthday.ToString("yy", JpCalendar).Substring(0, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日3").Value = CInt(birthday.ToString("yy", JpCalendar).Substring(1, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日4").Value = birthday.ToString("MM", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日5").Value = birthday.ToString("MM", JpCalendar).Substring(1, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日6").Value = birthday.ToString("dd", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日7").Value = birthday.ToString("dd", JpCalendar).Substring(1, 1)

                            End If


                        End If
                        ' This half fills the "前" person of the same slot and runs unless Note is
                        ' 1. The staff record for this person is looked up through Yobi3 of the
                        ' change row into tblStaff2.
                        If Nz(tblData(i)("Note"), "0") <> 1 Then

                            'データセット（常勤役員1 後２人目）
                            tblStaff2 = clsApplication.GetStaffData(Nz(tblData(i)("Yobi3"), ""))

                            '役名コード（前）
                            If Not IsDBNull(tblData(i)("Yobi2")) Then


                                ' The "前" role code is taken from the same Yobi2 value as the "後"
                                ' role code above. Both halves of a Modtype "2" slot therefore
                                ' show the same role, padded or split by the same length rule.
                                If Nz(tblData(i)("Yobi2"), "").Length = 1 Then

                                    XlsReport1.Cell("**役員" & Excel_No & "_前_役名コード1").Value = "0"
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_役名コード2").Value = Nz(tblData(i)("Yobi2"), "")

                                ElseIf Nz(tblData(i)("Yobi2"), "").Length = 2 Then

                                    XlsReport1.Cell("**役員" & Excel_No & "_前_役名コード1").Value = Nz(tblData(i)("Yobi2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_役名コード2").Value = Nz(tblData(i)("Yobi2"), "").Substring(1, 1)

                                End If
                            End If

                            'データを取得し、表示する
                            '登録番号
                            '登録番号１
                            If Not IsDBNull(tblStaff2(0)("RegistNumber1")) Then

                                ' The registration number of the "前" person uses the same rules as
                                ' the "後" block. Only the staff view differs, and the cells come
                                ' from the "_前_" names.
                                Dim int_rn1 As Integer = Nz(tblStaff2(0)("RegistNumber1"), "").Length
                                Dim int_rn2 As Integer = Nz(tblStaff2(0)("RegistNumber2"), "").Length

                                If int_rn1 = 1 Then
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号1").Value = 0
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号2").Value = Nz(tblStaff2(0)("RegistNumber1"), "").Substring(0, 1)
                                ElseIf int_rn1 = 2 Then
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号1").Value = Nz(tblStaff2(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号2").Value = Nz(tblStaff2(0)("RegistNumber1"), "").Substring(1, 1)
                                End If
                                '登録番号２
                                Select Case int_rn2
                                    Case 6
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff2(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select


                                '登録番号３
                                XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号9").Value = Nz(tblStaff2(0)("RegistNumber3"), "")

                            End If
                            '氏名
                            'フリガナ
                            If Not IsDBNull(tblStaff2(0)("StaffKana")) Then

                                ' The kana of the "前" person comes from the staff record, in the
                                ' same 20-plus-rest split as the "後" reading.
                                Dim strKana As String = Nz(tblStaff2(0)("StaffKana"), "")


                                If strKana.Length <= 20 Then
                                    For i2 As Integer = 0 To strKana.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_フリガナ1", i2, 0).Value = strKana(i2)
                                    Next
                                ElseIf strKana.Length > 20 Then
                                    For i3 As Integer = 0 To 19
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_フリガナ1", i3, 0).Value = strKana(i3)
                                    Next
                                    For i3 As Integer = 20 To strKana.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_フリガナ21", i3 - 20, 0).Value = strKana(i3)
                                    Next
                                End If
                            End If
                            '氏名First、Last
                            If Not IsDBNull(tblStaff2(0)("NM")) Then
                                Dim strNM As String = Nz(tblStaff2(0)("NM"), "")
                                If strNM.Length <= 20 Then
                                    For i2 As Integer = 0 To strNM.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_氏名1", i2, 0).Value = strNM(i2)
                                    Next
                                ElseIf strNM.Length > 20 Then
                                    For i3 As Integer = 0 To 19
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_氏名1", i3, 0).Value = strNM(i3)
                                    Next
                                    For i3 As Integer = 20 To strNM.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_氏名21", i3 - 20, 0).Value = strNM(i3)
                                    Next
                                End If

                            End If

                            '生年月日
                            '生年月日（令和）
                            If Not IsDBNull(tblStaff2(0)("Birthday")) Then

                                ' データベースから取得した生年月日（西暦）を取得
                                Dim birthday As Date = mclsCP.gvarNullToEmpty(tblStaff2(0)("Birthday"))
                                ' 変換後の値を入れる変数
                                Dim syri As String = String.Empty

                                ' The birthday of the "前" person is taken from tblStaff2 and split
                                ' into era letter and digit cells exactly as above.
                                Dim JpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                                JpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                ' 元号を取得
                                Dim gengo As String = birthday.ToString("gg", JpCalendar)

                                Select Case gengo
                                    Case "明治"
                                        syri = "M"
                                    Case "大正"
                                        syri = "T"
                                    Case "昭和"
                                        syri = "S"
                                    Case "平成"
                                        syri = "H"
                                    Case "令和"
                                        syri = "R"
                                    Case Else
                                        syri = ""
                                End Select


                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日1").Value = syri             '生年月日（和暦）-元号
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日2").Value = CInt(birthday.ToString("yy", JpCalendar).Substring(0, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日3").Value = CInt(birthday.ToString("yy", JpCalendar).Substring(1, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日4").Value = birthday.ToString("MM", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日5").Value = birthday.ToString("MM", JpCalendar).Substring(1, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日6").Value = birthday.ToString("dd", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日7").Value = birthday.ToString("dd", JpCalendar).Substring(1, 1)

                            End If


                        End If

                        ' The slot advances only after both halves are written. A row whose Note
                        ' skips both halves still uses a slot, which then shows just the change
                        ' kind and nothing else.
                        Excel_No += 1
                        'データセット(常勤役員1)終了

                    ElseIf strModtype = "4" Then
                        '非常勤'


                        'データセット（非常勤役員1　変更事項）
                        If Nz(tblData(i)("Yobi5"), "0") = 1 Then

                            ' Only Modtype "4" rows with Yobi5 equal to 1 print; other part-time
                            ' rows take no slot and trigger no page break. The page-break check is
                            ' the same one the full-time branch uses, because both branches share
                            ' Excel_No and the page.
                            If Excel_No >= 3 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                setMargin(clsApplication.GetTBDocData(strFileName))
                                Print_HeaderB02_12(lngCompanyCD)
                                Excel_No = 1                            'ページ
                            End If

                            ' The change kind "2" marks the slot as a part-time officer change,
                            ' against "1" in the full-time branch.
                            XlsReport1.Cell("**役員" & Excel_No & "_変更区分").Value = "2"

                            '変更年月日（後）
                            If Not IsDBNull(tblData(i)("ModDate")) Then
                                ' In this branch ModDate feeds the "後" change date and EntryDate
                                ' the "前" one, the reverse of the full-time branch. The digit
                                ' layout and the era letters are the same.
                                Dim ModDate As Date = mclsCP.gvarNullToEmpty(tblData(i)("ModDate"))
                                ' 変換後の値を入れる変数
                                Dim syri As String = String.Empty

                                Dim JpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                                JpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                ' 元号を取得
                                Dim gengo As String = ModDate.ToString("gg", JpCalendar)

                                Select Case gengo
                                    Case "明治"
                                        syri = "M"
                                    Case "大正"
                                        syri = "T"
                                    Case "昭和"
                                        syri = "S"
                                    Case "平成"
                                        syri = "H"
                                    Case "令和"
                                        syri = "R"
                                    Case Else
                                        syri = ""
                                End Select


                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日1").Value = syri             '変更年月日（和暦）-元号
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日2").Value = CInt(ModDate.ToString("yy", JpCalendar).Substring(0, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日3").Value = CInt(ModDate.ToString("yy", JpCalendar).Substring(1, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日4").Value = ModDate.ToString("MM", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日5").Value = ModDate.ToString("MM", JpCalendar).Substring(1, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日6").Value = ModDate.ToString("dd", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_変更年月日7").Value = ModDate.ToString("dd", JpCalendar).Substring(1, 1)
                            End If

                            '変更年月日（前）
                            If Not IsDBNull(tblData(i)("EntryDate")) Then
                                ' The "前" change date comes from EntryDate and uses the same seven
                                ' cells and era mapping as the "後" date above.
                                Dim ModDate As Date = mclsCP.gvarNullToEmpty(tblData(i)("EntryDate"))
                                ' 変換後の値を入れる変数
                                Dim syri As String = String.Empty

                                Dim JpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                                JpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                ' 元号を取得
                                Dim gengo As String = ModDate.ToString("gg", JpCalendar)

                                Select Case gengo
                                    Case "明治"
                                        syri = "M"
                                    Case "大正"
                                        syri = "T"
                                    Case "昭和"
                                        syri = "S"
                                    Case "平成"
                                        syri = "H"
                                    Case "令和"
                                        syri = "R"
                                    Case Else
                                        syri = ""
                                End Select


                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日1").Value = syri             '変更年月日（和暦）-元号
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日2").Value = CInt(ModDate.ToString("yy", JpCalendar).Substring(0, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日3").Value = CInt(ModDate.ToString("yy", JpCalendar).Substring(1, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日4").Value = ModDate.ToString("MM", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日5").Value = ModDate.ToString("MM", JpCalendar).Substring(1, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日6").Value = ModDate.ToString("dd", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_変更年月日7").Value = ModDate.ToString("dd", JpCalendar).Substring(1, 1)
                            End If


                            '後


                            '後_役名コード


                            tblStaff = clsApplication.GetStaffData(Nz(tblData(i)("Yobi2"), ""))

                            ' Before this check, a single staff lookup through Yobi2 fills
                            ' tblStaff. That one record supplies the registration number and the
                            ' birthday for both halves of this slot. The role code for both halves
                            ' comes from Yobi7 under the same length-1 or length-2 rule.
                            If Not IsDBNull(tblData(i)("Yobi7")) Then

                                If Nz(tblData(i)("Yobi7"), "").Length = 1 Then

                                    XlsReport1.Cell("**役員" & Excel_No & "_後_役名コード1").Value = "0"
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_役名コード2").Value = Nz(tblData(i)("Yobi7"), "")

                                ElseIf Nz(tblData(i)("Yobi7"), "").Length = 2 Then

                                    XlsReport1.Cell("**役員" & Excel_No & "_後_役名コード1").Value = Nz(tblData(i)("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_役名コード2").Value = Nz(tblData(i)("Yobi7"), "").Substring(1, 1)

                                End If
                            End If


                            '登録番号
                            If Not IsDBNull(tblStaff(0)("RegistNumber1")) Then

                                ' The registration number of the "後" half is taken from the one
                                ' staff record looked up through Yobi2, with the same padding as
                                ' elsewhere.
                                Dim int_rn1 As Integer = Nz(tblStaff(0)("RegistNumber1"), "").Length
                                Dim int_rn2 As Integer = Nz(tblStaff(0)("RegistNumber2"), "").Length

                                If int_rn1 = 1 Then
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号1").Value = 0
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号2").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                ElseIf int_rn1 = 2 Then
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号1").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号2").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(1, 1)
                                End If
                                '登録番号２
                                Select Case int_rn2
                                    Case 6
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号7").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select


                                '登録番号３
                                XlsReport1.Cell("**役員" & Excel_No & "_後_登録番号9").Value = Nz(tblStaff(0)("RegistNumber3"), "")

                            End If

                            '後_フリガナ
                            If Not IsDBNull(tblData(i)("Yobi4")) Then

                                ' In this branch the kana and the names come straight from the
                                ' change row: Yobi4 and AftMod for "後", Yobi3 and BefMod for "前".
                                ' They are split across the "1" and "21" runs at 20 characters.
                                Dim strKana As String = Nz(tblData(i)("Yobi4"), "")

                                If strKana.Length <= 20 Then
                                    For i2 As Integer = 0 To strKana.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_フリガナ1", i2, 0).Value = strKana(i2)
                                    Next
                                ElseIf strKana.Length > 20 Then
                                    For i3 As Integer = 0 To 19
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_フリガナ1", i3, 0).Value = strKana(i3)
                                    Next
                                    For i3 As Integer = 20 To strKana.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_フリガナ21", i3 - 20, 0).Value = strKana(i3)
                                    Next
                                End If
                            End If
                            '後_氏名
                            If Not IsDBNull(tblData(i)("AftMod")) Then
                                ' AftMod is the name written to the "後" half. Names longer than 20
                                ' characters continue in the "氏名21" run.
                                Dim strFullname As String = Nz(tblData(i)("AftMod"), "")

                                If strFullname.Length <= 20 Then
                                    For i2 As Integer = 0 To strFullname.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_氏名1", i2, 0).Value = strFullname(i2)
                                    Next
                                ElseIf strFullname.Length > 20 Then
                                    For i3 As Integer = 0 To 19
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_氏名1", i3, 0).Value = strFullname(i3)
                                    Next
                                    For i3 As Integer = 20 To strFullname.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_後_氏名21", i3 - 20, 0).Value = strFullname(i3)
                                    Next

                                End If
                            End If

                            '生年月日
                            If Not IsDBNull(tblStaff(0)("Birthday")) Then

                                ' データベースから取得した生年月日（西暦）を取得

                                Dim birthday As Date = mclsCP.gvarNullToEmpty(tblStaff(0)("Birthday"))
                                ' 変換後の値を入れる変数
                                Dim syri As String = String.Empty

                                ' The birthday for the "後" half is read from the shared staff
                                ' record, so this block and the "前" birthday further down print
                                ' the same date.
                                Dim JpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                                JpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                ' 元号を取得
                                Dim gengo As String = birthday.ToString("gg", JpCalendar)

                                Select Case gengo
                                    Case "明治"
                                        syri = "M"
                                    Case "大正"
                                        syri = "T"
                                    Case "昭和"
                                        syri = "S"
                                    Case "平成"
                                        syri = "H"
                                    Case "令和"
                                        syri = "R"
                                    Case Else
                                        syri = ""
                                End Select


                                ' The era letter and digit cells follow the same layout as every
                                ' other date in this method.
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日1").Value = syri             '生年月日（和暦）-元号
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日2").Value = CInt(birthday.ToString("yy", JpCalendar).Substring(0, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日3").Value = CInt(birthday.ToString("yy", JpCalendar).Substring(1, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日4").Value = birthday.ToString("MM", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日5").Value = birthday.ToString("MM", JpCalendar).Substring(1, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日6").Value = birthday.ToString("dd", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_後_生年月日7").Value = birthday.ToString("dd", JpCalendar).Substring(1, 1)

                            End If
                            '役名コード--
                            If Not IsDBNull(tblData(i)("Yobi7")) Then

                                ' The "前" role code repeats the Yobi7 value used for "後", so both
                                ' halves show the same code.
                                If Nz(tblData(i)("Yobi7"), "").Length = 1 Then

                                    XlsReport1.Cell("**役員" & Excel_No & "_前_役名コード1").Value = "0"
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_役名コード2").Value = Nz(tblData(i)("Yobi7"), "")


                                ElseIf Nz(tblData(i)("Yobi7"), "").Length = 2 Then

                                    XlsReport1.Cell("**役員" & Excel_No & "_前_役名コード1").Value = Nz(tblData(i)("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_役名コード2").Value = Nz(tblData(i)("Yobi7"), "").Substring(1, 1)

                                End If
                            End If
                            '前
                            '登録番号
                            If Not IsDBNull(tblStaff(0)("RegistNumber1")) Then

                                ' The "前" registration number is read from the same tblStaff
                                ' record as the "後" one, so both halves print the same digits.
                                Dim int_rn1 As Integer = Nz(tblStaff(0)("RegistNumber1"), "").Length
                                Dim int_rn2 As Integer = Nz(tblStaff(0)("RegistNumber2"), "").Length

                                If int_rn1 = 1 Then
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号1").Value = 0
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号2").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                ElseIf int_rn1 = 2 Then
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号1").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号2").Value = Nz(tblStaff(0)("RegistNumber1"), "").Substring(1, 1)
                                End If
                                '登録番号２
                                Select Case int_rn2
                                    Case 6
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号7").Value = 0
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号8").Value = Nz(tblStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select


                                '登録番号３
                                XlsReport1.Cell("**役員" & Excel_No & "_前_登録番号9").Value = Nz(tblStaff(0)("RegistNumber3"), "")

                            End If

                            '前_フリガナ
                            If Not IsDBNull(tblData(i)("Yobi3")) Then

                                ' The "前" kana comes from Yobi3 of the change row, not from a
                                ' staff record.
                                Dim strKana As String = Nz(tblData(i)("Yobi3"), "")

                                If strKana.Length <= 20 Then
                                    For i2 As Integer = 0 To strKana.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_フリガナ1", i2, 0).Value = strKana(i2)
                                    Next
                                ElseIf strKana.Length > 20 Then
                                    For i3 As Integer = 0 To 19
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_フリガナ1", i3, 0).Value = strKana(i3)
                                    Next
                                    For i3 As Integer = 20 To strKana.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_フリガナ21", i3 - 20, 0).Value = strKana(i3)
                                    Next
                                End If
                            End If

                            '前_氏名
                            If Not IsDBNull(tblData(i)("BefMod")) Then

                                ' BefMod is the name written to the "前" half, split at 20
                                ' characters like the other names.
                                Dim strFullname As String = Nz(tblData(i)("BefMod"), "")

                                If strFullname.Length <= 20 Then
                                    For i2 As Integer = 0 To strFullname.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_氏名1", i2, 0).Value = strFullname(i2)
                                    Next
                                ElseIf strFullname.Length > 20 Then
                                    For i3 As Integer = 0 To 19
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_氏名1", i3, 0).Value = strFullname(i3)
                                    Next
                                    For i3 As Integer = 20 To strFullname.Length - 1
                                        XlsReport1.Cell("**役員" & Excel_No & "_前_氏名21", i3 - 20, 0).Value = strFullname(i3)
                                    Next

                                End If
                            End If

                            '生年月日
                            If Not IsDBNull(tblStaff(0)("Birthday")) Then

                                ' データベースから取得した生年月日（西暦）を取得
                                Dim birthday As Date = mclsCP.gvarNullToEmpty(tblStaff(0)("Birthday"))
                                ' 変換後の値を入れる変数
                                Dim syri As String = String.Empty

                                ' This is the "前" birthday, again taken from the shared tblStaff
                                ' record and converted to the era letter and digits.
                                Dim JpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                                JpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                ' 元号を取得
                                Dim gengo As String = birthday.ToString("gg", JpCalendar)

                                Select Case gengo
                                    Case "明治"
                                        syri = "M"
                                    Case "大正"
                                        syri = "T"
                                    Case "昭和"
                                        syri = "S"
                                    Case "平成"
                                        syri = "H"
                                    Case "令和"
                                        syri = "R"
                                    Case Else
                                        syri = ""
                                End Select


                                ' These are the last writes for a part-time slot. Excel_No is
                                ' advanced right after them, so the next printable row goes to the
                                ' other slot or to a new page.
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日1").Value = syri             '生年月日（和暦）-元号
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日2").Value = CInt(birthday.ToString("yy", JpCalendar).Substring(0, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日3").Value = CInt(birthday.ToString("yy", JpCalendar).Substring(1, 1))
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日4").Value = birthday.ToString("MM", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日5").Value = birthday.ToString("MM", JpCalendar).Substring(1, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日6").Value = birthday.ToString("dd", JpCalendar).Substring(0, 1)
                                XlsReport1.Cell("**役員" & Excel_No & "_前_生年月日7").Value = birthday.ToString("dd", JpCalendar).Substring(1, 1)

                            End If

                            'データセット(非常勤変更事項)終了

                            Excel_No += 1

                        End If
                    End If

                Next

            Finally
                ' The data object is disposed here on every path out of the inner Try: normal
                ' completion, the cancel return and any exception.
                If clsApplication IsNot Nothing Then
                    clsApplication.Dispose()
                End If
            End Try
            ' This closes the page that is still open after the loop, whether it holds one or two
            ' slots. If no row printed, it closes the first page, which then has only the header
            ' and the permit number.
            XlsReport1.Page.End()

            ' Report.End must come after the last Page.End. Only then are ErrorNo and Document
            ' read.
            XlsReport1.Report.End()                              'レポートエンド

            ' Success is judged from the report component's own error number, not just from the
            ' absence of exceptions. When that number is anything other than NoError, the function
            ' returns False and objDocument is left unchanged.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                ' The rendered document is handed back through the ByRef parameter only on
                ' success, for the caller to preview or print.
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' The stack trace goes to the shared error routine with resume-next handling. The
            ' False return then tells the caller that no document was produced.
            gErrMsg("clsPrintDocment - PrintXlsB02_12", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function
End Class
