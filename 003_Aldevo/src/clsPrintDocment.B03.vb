Option Strict Off
Option Explicit On

Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment


    '**********************************************************************
    '   処理概要 : 建設業許可(B03)
    '   カスタマイズ
    '   Excel用 
    '**********************************************************************
    Public Function PrintXlsB03(ByRef objDocument As AdvanceSoftware.VBReport8.Document, _
                                ByVal lngCompanyCD As Long, _
                                ByVal strFileName As String, _
                                ByVal lngID As Long) _
                                As Boolean

        ' Fills the B03 Excel template from the detail rows of lngID. Each sheet carries the
        ' licence number of lngCompanyCD and at most one office change and one employee change. A
        ' new sheet starts when a second change of the same kind arrives, or when the two kinds
        ' would name different offices. Returns True and sets objDocument only when VB-Report ends
        ' with no error; every other path returns False and leaves objDocument as the caller
        ' passed it.
        Dim objDT As DataView
        ' Holds the office master result for the current record's Yobi1. Every reader takes row 0
        ' without checking the count, so each lookup must return at least one row, or the indexing
        ' throws and the print returns False.
        Dim objOfficeData As DataView
        ' Staff master result. Case 4 loads it once from Yobi2, and both sides read that one row.
        ' Case 9 loads it from Yobi3 for the after side, then replaces it with the Yobi2 row for
        ' the before side.
        Dim objStaffData As DataView
        ' Result of the staff-count lookup for an office. Only the first column of the first row
        ' is read.
        Dim objBelongNoData As DataView
        Dim objOfficeNmData As DataView
        ' City master row looked up by a city code: the office's CityCD in cases 6 and 7, and the
        ' new code in Yobi4 in case 8. Row 0 is read without a count check.
        Dim objCityData As DataView

        ' Index into objDT. It runs from 0 to one less than the count taken just before the loop.
        Dim i As Integer
        ' Office number of the office change (codes 5 to 8) already on the current page, or 0 when
        ' the page has none. It is compared with Yobi1 before each record prints and is reset on
        ' every page break. The Nz result is converted to Integer implicitly under Option Strict
        ' Off, so a Yobi1 that does not convert throws and ends the print with False.
        Dim lngLastNo As Integer = 0
        ' Office number of the employee change (codes 4 and 9) already on the current page, or 0
        ' when there is none. Together with lngLastNo it is the whole paging state. Nothing else
        ' about the open page is remembered between records, so these two values alone decide
        ' every break.
        Dim lngOfficeNo As Integer = 0
        Dim lngCopies As Integer    'copy枚数
        Dim lngPage As Integer      'page数
        Dim udtDate As Date
        Dim strWorkCD As String
        Dim blnApplicant As Boolean
        ' 2004/12/21 Upd Start -------------------------------->
        Dim blnPrefForm As Boolean
        Dim lngPrefCD As Long
        Dim blnFormalityAgent As Boolean
        ' 2004/12/21 Upd End  --------------------------------<
        Dim lngUserInfoID As Long           '利用者ID

        Dim aryShape As New ArrayList
        Dim aryText As New ArrayList


        ' Everything from choosing the template to ending the report sits inside this Try. An
        ' exception at any step, including a row lookup, a Substring or a conversion, goes to the
        ' Catch block, and the function returns False.
        Try

            ' The print options are copied into locals once at entry, and the loop below never
            ' reads gPrtOption again.
            lngCopies = gPrtOption.intPrintCopies
            udtDate = gPrtOption.dateAddDate
            strWorkCD = gPrtOption.strWorkCD
            blnApplicant = gPrtOption.blnApplicant
            ' 2004/12/21 Upd Start -------------------------------->
            blnPrefForm = gPrtOption.blnPrefForm
            lngPrefCD = gPrtOption.lngPrefCD
            blnFormalityAgent = gPrtOption.blnFormalityAgent
            ' 2004/12/21 Upd End  --------------------------------<
            lngUserInfoID = gPrtOption.lngUserInfoID

            '初期処理
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' A user layout replaces the default template. Its name is used as given, so it must
            ' carry its own extension, while the default name gets ".xls" appended.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' The folder and the layout name are joined as plain strings with nothing inserted
                ' between them, so strPathFormFileUser has to end with a path separator for the
                ' file to be found.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            ' The report and its first page are opened before anything is drawn, because the
            ' margins, shapes and cells below all apply to the current page.
            XlsReport1.Report.Start()         '帳票の開始
            ' File follows Start and comes before the first Page.Start. FileName is not changed
            ' again after this point, so the template choice above holds for the whole run.
            XlsReport1.Report.File()
            ' The first page is opened here, before the loop, and the last one is closed after it.
            ' The break blocks inside the loop therefore only end one page and open the next. With
            ' no detail rows, one page is still produced carrying only the frames and the licence
            ' number.
            XlsReport1.Page.Start("Sheet1", "1") 'ページの開始


            ' These drawing settings are set before the two rectangles at B25 and B38, so those
            ' are drawn with a black fill and weight 3. Fill and weight are then set back, so the
            ' circle marks added later on this sheet are drawn unfilled and thinner. Every page
            ' break repeats this block, after setMargin and before PrintLicenseNumber, in the same
            ' order.
            XlsReport1.Cell("").Drawing.FillColor = Color.Black
            ' LineColor is only ever set to black, here and in each break block. Every rectangle
            ' and circle mark in the run is therefore drawn in black.
            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3
            ' Both rectangles pass identical numbers (2 + 1.1 evaluates to 3.1), so the two frames
            ' differ only in the cell they are anchored to.
            XlsReport1.Cell("B25").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
            XlsReport1.Cell("B38").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
            ' Only the fill and the weight are reset. The circle marks drawn by cases 5 and 8 take
            ' these settings on whichever page is open when they are drawn.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            '********************* 施工主体 *****************************
            Using objApp As New clsApplication

                '2005.11.19 
                'テンプレートのマージン利用 start
                setMargin(objApp.GetTBDocData(strFileName))
                'テンプレートのマージン利用 end

            End Using

            ' The licence number goes on every page: here for the first, and again after each page
            ' break.
            PrintLicenseNumber(lngCompanyCD)

            ' ************************************************************************
            'データ取得
            ' ************************************************************************
            Dim objApp2 As New clsApplication
            ' This single objApp2 instance serves every lookup in the loop, including the margin
            ' data read again on each page break. It is disposed whenever the Using block is left,
            ' whether the loop finishes, the cancel check returns or an exception is thrown.
            Using objApp2
                '明細情報を取得
                objDT = objApp2.GetDocData(lngID)

                ' Cancellation is checked once, after the details are read and before any record
                ' prints. The early return gives False and leaves objDocument unchanged; the page
                ' and report opened above are not ended.
                If gPrintCancel = True Then
                    ' The Return leaves through the Using block, so objApp2 is disposed before the
                    ' function exits.
                    Return False
                End If
                ' The row count is taken once, so the loop covers exactly the rows returned for
                ' lngID.
                Dim cnt As Integer = objDT.Count
                ' ************************************************************************
                '明細数分ループ
                ' ************************************************************************
                For i = 0 To cnt - 1
                    ' The record kind picks the layout: 4 and 9 are employee changes, and 5, 6 and
                    ' 8 are office changes. Any other code falls to Case Else and neither prints
                    ' nor affects paging.
                    Select Case Nz(objDT(i)("Modtype"), "")
                        ' Case 4 prints only when Yobi5 converts to 3. Any other Yobi5 leaves the
                        ' page and both office markers untouched, so the record is passed over
                        ' like an unknown kind. A Yobi5 that does not convert to a number throws
                        ' in CDbl and ends the print with False.
                        Case 4
                            '使用人'
                            If CDbl(Nz(objDT(i)("Yobi5"), "")) = 3 Then
                                ' And binds tighter than Or, so this reads lngOfficeNo > 0 Or
                                ' (lngLastNo <> Yobi1 And lngLastNo > 0). lngOfficeNo holds the
                                ' office of the employee change already on this page, and
                                ' lngLastNo the office of the office change already on it; 0 means
                                ' none. A new page starts when this page already has an employee
                                ' change, or when it has an office change for a different office.
                                ' For example, an office change for office 7 followed by an
                                ' employee change for office 7 leaves lngLastNo = 7 and
                                ' lngOfficeNo = 0, so there is no break and both print on one
                                ' sheet. A further employee change for office 7 then sees
                                ' lngOfficeNo = 7 and breaks.
                                If lngOfficeNo > 0 Or lngLastNo <> CDbl(Nz(objDT(i)("Yobi1"), "")) And lngLastNo > 0 Then
                                    ' Ending the page here finishes the sheet with everything the
                                    ' earlier records wrote. The cell writes that follow go to the
                                    ' new page.
                                    XlsReport1.Page.End()
                                    ' A new page starts again from Sheet1, so margins, frames and
                                    ' the licence number are put on again exactly as for the first
                                    ' page.
                                    XlsReport1.Page.Start("Sheet1", "1")

                                    '2005.11.19 
                                    'テンプレートのマージン利用 start
                                    setMargin(objApp2.GetTBDocData(strFileName))
                                    'テンプレートのマージン利用 end

                                    XlsReport1.Cell("").Drawing.FillColor = Color.Black
                                    XlsReport1.Cell("").Drawing.LineColor = Color.Black
                                    XlsReport1.Cell("").Drawing.LineWeight = 3
                                    XlsReport1.Cell("B25").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                    XlsReport1.Cell("B38").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                    XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
                                    XlsReport1.Cell("").Drawing.LineWeight = 1.5

                                    Call PrintLicenseNumber(lngCompanyCD)

                                    ' After a break the new page holds only this employee change,
                                    ' so the office-change marker is cleared. A Yobi1 of 0 leaves
                                    ' lngOfficeNo looking empty, so such a record never forces the
                                    ' next break.
                                    lngOfficeNo = Nz(objDT(i)("Yobi1"), "")
                                    lngLastNo = 0
                                Else
                                    ' Without a break, the page keeps any office change already on
                                    ' it, and the test above ensures that change names this same
                                    ' office. Recording the office here makes a second employee
                                    ' change, or an office change for another office, break the
                                    ' page. Both sides of Or and And are always evaluated, so CDbl
                                    ' on Yobi1 runs even for the first record.
                                    lngOfficeNo = Nz(objDT(i)("Yobi1"), "")
                                End If

                                ' GetOfficeData must return a row; otherwise objOfficeData(0)
                                ' throws and the print returns False. 事務所の別 is "1" when
                                ' CentralOfficeFlg is true, otherwise "2".
                                objOfficeData = objApp2.GetOfficeData(CInt(objDT(i)("Yobi1")))
                                ' CBool on a null or non-boolean CentralOfficeFlg throws, which
                                ' ends the print with False.
                                If CBool(objOfficeData(0)("CentralOfficeFlg")) = True Then
                                    ' The header office kind and name cells are written by both
                                    ' employee and office changes. When both kinds share a page,
                                    ' the later record overwrites them. The break rule makes both
                                    ' name the same office, but case 8 writes its before name into
                                    ' the name cell instead of the master name.
                                    XlsReport1.Cell("**事務所の別").Value = "1"
                                Else
                                    XlsReport1.Cell("**事務所の別").Value = "2"
                                End If

                                ' The header name comes from the office master row, not from the
                                ' detail record.
                                XlsReport1.Cell("**事務所の名称").Value = Nz(objOfficeData(0)("OfficeNM"), "")

                                ' Employee change kind "2" is written here; case 9 writes "1" to
                                ' the same cell.
                                XlsReport1.Cell("**使用人_変更区分").Value = "2"

                                ' A null ModDate leaves all seven after-side date boxes as the
                                ' template has them.
                                If Not IsDBNull(objDT(i)("ModDate")) Then
                                    ' 2004.09.28
                                    Dim dt As Date = CDate(mclsCP.gvarNullToEmpty(objDT(i)("ModDate")))

                                    ' Starts empty, so an era not matched below leaves the era box
                                    ' blank.
                                    Dim gy As String = String.Empty

                                    ' The second argument lets the machine's user settings
                                    ' override the ja-JP defaults. A fresh culture object with
                                    ' these same settings is built for every date written in this
                                    ' function.
                                    Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
                                    ' Replacing the calendar makes the "gg" and "yy" patterns
                                    ' below follow Japanese eras. "MM" and "dd" still give the
                                    ' same month and day as the Gregorian date.
                                    culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    ' "gg" under JapaneseCalendar gives the era name, mapped here
                                    ' to the single letter the form uses. An era not listed leaves
                                    ' the era box blank, while the digits still print. "yy" is the
                                    ' two-digit year within the era. For example, 1 April 2023
                                    ' (Reiwa 5) prints R, 0, 5, "0", "4", "0", "1". Year digits go
                                    ' in as numbers and month and day digits as text. The same
                                    ' split is used for every date below.
                                    Select Case dt.ToString("gg", culture)
                                        Case "明治" : gy = "M"
                                        Case "大正" : gy = "T"
                                        Case "昭和" : gy = "S"
                                        Case "平成" : gy = "H"
                                        Case "令和" : gy = "R"
                                        Case Else : gy = ""
                                    End Select

                                    ' Receives the era letter, or an empty string when the era is
                                    ' not one of the five listed.
                                    XlsReport1.Cell("**使用人_後_変更年月日1").Value = gy
                                    ' "yy" always yields two digits for the era year, so positions
                                    ' 0 and 1 both exist. Era year 12 gives 1 and 2; era year 3
                                    ' gives 0 and 3.
                                    XlsReport1.Cell("**使用人_後_変更年月日2").Value = CInt(dt.ToString("yy", culture).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_後_変更年月日3").Value = CInt(dt.ToString("yy", culture).Substring(1, 1))
                                    ' "MM" is zero-padded to two digits, so Substring(1, 1) always
                                    ' exists. March gives "0" and "3".
                                    XlsReport1.Cell("**使用人_後_変更年月日4").Value = dt.ToString("MM", culture).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日5").Value = dt.ToString("MM", culture).Substring(1, 1)
                                    ' "dd" is zero-padded as well, so the 9th gives "0" and "9".
                                    XlsReport1.Cell("**使用人_後_変更年月日6").Value = dt.ToString("dd", culture).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日7").Value = dt.ToString("dd", culture).Substring(1, 1)
                                End If

                                ' EntryDate goes to the before-side date boxes; a null leaves them
                                ' blank.
                                If Not IsDBNull(objDT(i)("EntryDate")) Then
                                    ' This is the same conversion as the after-side date, reading
                                    ' EntryDate instead. A value that is not null but cannot be
                                    ' read as a date throws in CDate and ends the print with
                                    ' False.
                                    Dim befdt As Date = CDate(mclsCP.gvarNullToEmpty(objDT(i)("EntryDate")))

                                    Dim bfgy As String = String.Empty

                                    ' A separate culture object with the same settings as the one
                                    ' above. Its era letter goes into bfgy.
                                    Dim befculture As New System.Globalization.CultureInfo("ja-JP", True)
                                    befculture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    ' Same era mapping as for ModDate.
                                    Select Case befdt.ToString("gg", befculture)
                                        Case "明治" : bfgy = "M"
                                        Case "大正" : bfgy = "T"
                                        Case "昭和" : bfgy = "S"
                                        Case "平成" : bfgy = "H"
                                        Case "令和" : bfgy = "R"
                                        Case Else : bfgy = ""
                                    End Select

                                    ' The before-side date boxes use the same seven-box split as
                                    ' the after side.
                                    XlsReport1.Cell("**使用人_前_変更年月日1").Value = bfgy
                                    XlsReport1.Cell("**使用人_前_変更年月日2").Value = CInt(befdt.ToString("yy", befculture).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_前_変更年月日3").Value = CInt(befdt.ToString("yy", befculture).Substring(1, 1))
                                    XlsReport1.Cell("**使用人_前_変更年月日4").Value = befdt.ToString("MM", befculture).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日5").Value = befdt.ToString("MM", befculture).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日6").Value = befdt.ToString("dd", befculture).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日7").Value = befdt.ToString("dd", befculture).Substring(1, 1)
                                End If

                                ' Yobi2 names the staff row, and row 0 must exist, because both
                                ' sides read it. A missing row throws and the print returns False.
                                objStaffData = objApp2.GetStaffData(Nz(objDT(i)("Yobi2"), ""))

                                ' The role code prints the same on both sides, because the
                                ' before-side block further down reads this same Yobi7.
                                If Not IsDBNull(objDT(i)("Yobi7")) Then
                                    ' Yobi7 fills the two role-code boxes, and a single character
                                    ' gets a leading "0". An empty or longer value fills nothing.
                                    If Nz(objDT(i)("Yobi7"), "").Length = 1 Then
                                        ' A one-character code such as "5" gives the text "0" and
                                        ' then "5".
                                        XlsReport1.Cell("**使用人_後_役名コード1").Value = "0"
                                        XlsReport1.Cell("**使用人_後_役名コード2").Value = Nz(objDT(i)("Yobi7"), "")
                                    ElseIf Nz(objDT(i)("Yobi7"), "").Length = 2 Then
                                        ' A two-character code such as "12" gives "1" and "2".
                                        XlsReport1.Cell("**使用人_後_役名コード1").Value = Nz(objDT(i)("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_後_役名コード2").Value = Nz(objDT(i)("Yobi7"), "").Substring(1, 1)
                                    End If
                                End If

                                ' The whole registration number, including parts 2 and 3, prints
                                ' only when RegistNumber1 is not null.
                                If Not IsDBNull(objStaffData(0)("RegistNumber1")) Then
                                    ' Both lengths are taken before any box is filled. They choose
                                    ' the layouts of RegistNumber1 and RegistNumber2 independently
                                    ' of each other.
                                    Dim cnt1 As Integer = Nz(objStaffData(0)("RegistNumber1"), "").Length
                                    Dim cnt2 As Integer = Nz(objStaffData(0)("RegistNumber2"), "").Length

                                    ' RegistNumber1 fills two boxes, and a one-character value
                                    ' gets a leading 0. Other lengths, including empty, leave both
                                    ' boxes untouched. RegistNumber2 is right-aligned into boxes 3
                                    ' to 8 with leading zeros; for example, "1234" gives 0, 0, 1,
                                    ' 2, 3, 4. A length of 0 or over 6 matches no case and fills
                                    ' nothing. RegistNumber3 goes whole into box 9.
                                    If cnt1 = 1 Then
                                        ' The padding here is written as the number 0, while the
                                        ' role-code padding above writes the text "0".
                                        XlsReport1.Cell("**使用人_後_登録番号1").Value = 0
                                        XlsReport1.Cell("**使用人_後_登録番号2").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf cnt1 = 2 Then
                                        ' A two-character RegistNumber1 such as "34" gives "3" and
                                        ' "4".
                                        XlsReport1.Cell("**使用人_後_登録番号1").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_後_登録番号2").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' Only lengths 1 to 6 have a layout. Each of those cases fills
                                    ' boxes 3 to 8 completely, padding on the left.
                                    Select Case cnt2
                                        ' Six characters fill boxes 3 to 8 one to one.
                                        Case 6
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(5, 1)
                                        ' Five characters such as "12345" give 0, 1, 2, 3, 4, 5.
                                        Case 5
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                        ' Three characters such as "123" give 0, 0, 0, 1, 2, 3.
                                        Case 3
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                        ' A single character such as "7" gives five zeros and then
                                        ' 7.
                                        Case 1
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    ' Box 9 takes RegistNumber3 whole, at any length, but only
                                    ' inside the RegistNumber1 check above.
                                    XlsReport1.Cell("**使用人_後_登録番号9").Value = Nz(objStaffData(0)("RegistNumber3"), "")

                                End If

                                If Not IsDBNull(objDT(i)("Yobi4")) Then
                                    ' In case 4 the after-side kana comes from the detail row;
                                    ' case 9 takes it from the staff master instead.
                                    Dim worktext1 As String = Nz(objDT(i)("Yobi4"), "")
                                    ' Kana is laid one character per cell, offset j from the named
                                    ' cell. Characters from index 20 on restart at フリガナ21 with
                                    ' offset 0. For example, 23 characters fill 20 cells of the
                                    ' first run and 3 of the second.
                                    If worktext1.Length <= 20 Then
                                        ' An empty string gives a range of 0 To -1, so no cell is
                                        ' written.
                                        For j As Integer = 0 To worktext1.Length - 1
                                            ' Indexing a String gives a Char, so each cell
                                            ' receives exactly one character. The row offset of 0
                                            ' keeps every character on the named cell's row.
                                            XlsReport1.Cell("**使用人_後_フリガナ1", j, 0).Value = worktext1(j)
                                        Next
                                    ElseIf worktext1.Length > 20 Then
                                        For j As Integer = 0 To 19
                                            XlsReport1.Cell("**使用人_後_フリガナ1", j, 0).Value = worktext1(j)
                                        Next
                                        ' The second run has no upper bound. A 50-character text
                                        ' fills 20 cells from フリガナ1 and 30 cells from フリガナ21.
                                        For j As Integer = 20 To worktext1.Length - 1
                                            XlsReport1.Cell("**使用人_後_フリガナ21", (j - 20), 0).Value = worktext1(j)

                                        Next

                                    End If
                                End If

                                If Not IsDBNull(objDT(i)("AftMod")) Then
                                    ' The after-side name here comes from AftMod on the detail
                                    ' row.
                                    Dim worktext2 As String = Nz(objDT(i)("AftMod"), "")
                                    ' The name is split the same way as the kana: the first 20
                                    ' characters go from 氏名1, the rest from 氏名21.
                                    If worktext2.Length <= 20 Then
                                        ' Up to 20 characters stay in the first run; exactly 20
                                        ' characters fill 氏名1 and the 19 cells after it.
                                        For j As Integer = 0 To worktext2.Length - 1
                                            XlsReport1.Cell("**使用人_後_氏名1", j, 0).Value = worktext2(j)
                                        Next
                                    ElseIf worktext2.Length > 20 Then
                                        For j As Integer = 0 To 19
                                            XlsReport1.Cell("**使用人_後_氏名1", j, 0).Value = worktext2(j)
                                        Next
                                        ' A 28-character name puts its last 8 characters in 氏名21
                                        ' and the 7 cells after it.
                                        For j As Integer = 20 To worktext2.Length - 1
                                            XlsReport1.Cell("**使用人_後_氏名21", (j - 20), 0).Value = worktext2(j)

                                        Next

                                    End If
                                End If

                                ' The birthday comes from the staff row. It is written to the
                                ' after side here and to the before side below from the same row.
                                If Not IsDBNull(objStaffData(0)("Birthday")) Then
                                    ' The birthday is read from the staff row, not from the detail
                                    ' row, so both sides show one person's date.
                                    Dim dt2 As Date = CDate(mclsCP.gvarNullToEmpty(objStaffData(0)("Birthday")))
                                    Dim gy2 As String = String.Empty

                                    Dim culture2 As New System.Globalization.CultureInfo("ja-JP", True)
                                    culture2.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case dt2.ToString("gg", culture2)
                                        Case "明治" : gy2 = "M"
                                        Case "大正" : gy2 = "T"
                                        Case "昭和" : gy2 = "S"
                                        Case "平成" : gy2 = "H"
                                        Case "令和" : gy2 = "R"
                                        Case Else : gy2 = ""
                                    End Select

                                    ' Uses the same seven-box split as the change dates.
                                    XlsReport1.Cell("**使用人_後_生年月日1").Value = gy2
                                    XlsReport1.Cell("**使用人_後_生年月日2").Value = CInt(dt2.ToString("yy", culture2).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_後_生年月日3").Value = CInt(dt2.ToString("yy", culture2).Substring(1, 1))
                                    XlsReport1.Cell("**使用人_後_生年月日4").Value = dt2.ToString("MM", culture2).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日5").Value = dt2.ToString("MM", culture2).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日6").Value = dt2.ToString("dd", culture2).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日7").Value = dt2.ToString("dd", culture2).Substring(1, 1)
                                End If

                                '使用人_前_役名コード
                                If Not IsDBNull(objDT(i)("Yobi7")) Then
                                    ' Same source and same layout as the after-side role code, so
                                    ' the two sides always match.
                                    If Nz(objDT(i)("Yobi7"), "").Length = 1 Then
                                        XlsReport1.Cell("**使用人_前_役名コード1").Value = "0"
                                        XlsReport1.Cell("**使用人_前_役名コード2").Value = Nz(objDT(i)("Yobi7"), "")
                                    ElseIf Nz(objDT(i)("Yobi7"), "").Length = 2 Then
                                        XlsReport1.Cell("**使用人_前_役名コード1").Value = Nz(objDT(i)("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_前_役名コード2").Value = Nz(objDT(i)("Yobi7"), "").Substring(1, 1)
                                    End If
                                End If

                                ' The before side reads the same staff row as the after side,
                                ' looked up from Yobi2. Both sides therefore always show the same
                                ' registration number and birthday.
                                If Not IsDBNull(objStaffData(0)("RegistNumber1")) Then
                                    ' Same length rules as the after side, so one staff row fills
                                    ' both sides identically.
                                    Dim cnt1 As Integer = Nz(objStaffData(0)("RegistNumber1"), "").Length
                                    Dim cnt2 As Integer = Nz(objStaffData(0)("RegistNumber2"), "").Length

                                    If cnt1 = 1 Then
                                        ' Padding is the number 0, as on the after side.
                                        XlsReport1.Cell("**使用人_前_登録番号1").Value = 0
                                        XlsReport1.Cell("**使用人_前_登録番号2").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf cnt1 = 2 Then
                                        XlsReport1.Cell("**使用人_前_登録番号1").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_前_登録番号2").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' Same padding table as the after side; a length of 0 or over
                                    ' 6 again fills nothing.
                                    Select Case cnt2
                                        Case 6
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    ' Box 9 again takes RegistNumber3 whole.
                                    XlsReport1.Cell("**使用人_前_登録番号9").Value = Nz(objStaffData(0)("RegistNumber3"), "")

                                End If

                                ' Unlike the after side, the before kana and name go whole into
                                ' one cell each, taken straight from the detail row.
                                XlsReport1.Cell("**使用人_前_フリガナ").Value = Nz(objDT(i)("Yobi3"), "")

                                ' The before name comes from BefMod and the after name from
                                ' AftMod. With the kana in Yobi3 and Yobi4, these and the two
                                ' change dates are the only person fields in case 4 that can
                                ' differ between the sides.
                                XlsReport1.Cell("**使用人_前_氏名").Value = Nz(objDT(i)("BefMod"), "")


                                ' Repeats the after-side birthday conversion from the same staff
                                ' row, using its own culture object.
                                If Not IsDBNull(objStaffData(0)("Birthday")) Then
                                    Dim dt3 As Date = CDate(mclsCP.gvarNullToEmpty(objStaffData(0)("Birthday")))
                                    Dim gy3 As String = String.Empty

                                    Dim culture3 As New System.Globalization.CultureInfo("ja-JP", True)
                                    culture3.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case dt3.ToString("gg", culture3)
                                        Case "明治" : gy3 = "M"
                                        Case "大正" : gy3 = "T"
                                        Case "昭和" : gy3 = "S"
                                        Case "平成" : gy3 = "H"
                                        Case "令和" : gy3 = "R"
                                        Case Else : gy3 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_前_生年月日1").Value = gy3
                                    XlsReport1.Cell("**使用人_前_生年月日2").Value = CInt(dt3.ToString("yy", culture3).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_前_生年月日3").Value = CInt(dt3.ToString("yy", culture3).Substring(1, 1))
                                    XlsReport1.Cell("**使用人_前_生年月日4").Value = dt3.ToString("MM", culture3).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日5").Value = dt3.ToString("MM", culture3).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日6").Value = dt3.ToString("dd", culture3).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日7").Value = dt3.ToString("dd", culture3).Substring(1, 1)
                                End If

                            End If
                        ' Case 5 reads the office row before the page-break test, so a missing
                        ' office row fails before any page is ended. Case 4 reads it only after
                        ' the test.
                        Case 5
                            '事務所'
                            objOfficeData = objApp2.GetOfficeData(CInt(objDT(i)("Yobi1")))

                            ' This mirrors the employee test: lngLastNo > 0 Or (lngOfficeNo <>
                            ' Yobi1 And lngOfficeNo > 0). Cases 5, 6 and 8 all share lngLastNo, so
                            ' a page takes at most one office change of any of these kinds. It
                            ' joins an employee change already on the page only when both name the
                            ' same office. An employee change for office 3 followed by an office
                            ' change for office 3 stays on one sheet; an office change for office
                            ' 4 would break instead.
                            If lngLastNo > 0 Or lngOfficeNo <> CDbl(Nz(objDT(i)("Yobi1"), "")) And lngOfficeNo > 0 Then
                                ' Ending the page here finishes the sheet with the previous
                                ' records. The marks and cells below go to the fresh page.
                                XlsReport1.Page.End()
                                ' The new page starts again from the Sheet1 template, so none of
                                ' the previous record's values or circles appear on it.
                                XlsReport1.Page.Start("Sheet1", "1")

                                '2005.11.19 
                                'テンプレートのマージン利用 start
                                setMargin(objApp2.GetTBDocData(strFileName))
                                'テンプレートのマージン利用 end

                                XlsReport1.Cell("").Drawing.FillColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineWeight = 3
                                XlsReport1.Cell("B25").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                XlsReport1.Cell("B38").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
                                XlsReport1.Cell("").Drawing.LineWeight = 1.5


                                Call PrintLicenseNumber(lngCompanyCD)

                                ' After a break the new page holds only this office change, so the
                                ' employee marker is cleared. A Yobi1 of 0 leaves lngLastNo
                                ' looking empty and forces no later break.
                                lngOfficeNo = 0
                                lngLastNo = Nz(objDT(i)("Yobi1"), "")
                            Else
                                ' Without a break, the page may already carry an employee change,
                                ' and the test above ensures that change names this same office.
                                lngLastNo = Nz(objDT(i)("Yobi1"), "")
                            End If

                            ' In case 5, ModDate fills the after-side change date; cases 6 and 7
                            ' send it to the before side instead.
                            If Not IsDBNull(objDT(i)("ModDate")) Then
                                ' 2004.09.28
                                Dim dt As Date = CDate(mclsCP.gvarNullToEmpty(objDT(i)("ModDate")))

                                Dim gy As String = String.Empty

                                Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                Select Case dt.ToString("gg", culture)
                                    Case "明治" : gy = "M"
                                    Case "大正" : gy = "T"
                                    Case "昭和" : gy = "S"
                                    Case "平成" : gy = "H"
                                    Case "令和" : gy = "R"
                                    Case Else : gy = ""
                                End Select

                                ' The era letter goes into box 1, as for the employee dates.
                                XlsReport1.Cell("**事務所_後_変更年月日1").Value = gy
                                XlsReport1.Cell("**事務所_後_変更年月日2").Value = CInt(dt.ToString("yy", culture).Substring(0, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日3").Value = CInt(dt.ToString("yy", culture).Substring(1, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日4").Value = dt.ToString("MM", culture).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日5").Value = dt.ToString("MM", culture).Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日6").Value = dt.ToString("dd", culture).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日7").Value = dt.ToString("dd", culture).Substring(1, 1)

                            End If
                            ' Office change kind: cases 5 and 6 write "1", case 8 writes "2".
                            XlsReport1.Cell("**事務所_変更区分").Value = "1"

                            ' A null or non-boolean CentralOfficeFlg throws in CBool and ends the
                            ' print with False.
                            If CBool(objOfficeData(0)("CentralOfficeFlg")) = True Then
                                ' The office kind goes both to the after-side box and to the page
                                ' header cell.
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "1"
                                XlsReport1.Cell("**事務所の別").Value = "1"
                            Else
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "2"
                                XlsReport1.Cell("**事務所の別").Value = "2"
                            End If


                            '事務所_後_名称
                            Dim orf As String = Nz(objOfficeData(0)("OfficeNM"), "")
                            ' In case 5 the after-side name boxes are filled from the office
                            ' master name; case 8 takes them from AftMod.
                            Dim orfLen As Integer = orf.Length

                            ' The name boxes run from 事務所_後_名称1 to 20, and characters past 20 are
                            ' dropped from them. 事務所の名称 still receives the full name.
                            If orfLen > 20 Then
                                ' Only the count is clamped, not the string, so the full name is
                                ' still available for the header cell below.
                                orfLen = 20
                            End If

                            ' Box numbers start at 1 while Chars starts at 0, so 名称1 takes
                            ' character 0. A 25-character name fills boxes 1 to 20 with its first
                            ' 20 characters.
                            For j As Integer = 1 To orfLen Step 1
                                XlsReport1.Cell("**事務所_後_名称" & j).Value = orf.Chars(j - 1)
                            Next


                            ' The header cell gets the name untrimmed, even past 20 characters.
                            XlsReport1.Cell("**事務所の名称").Value = orf

                            '事務所_後_郵便番号
                            If Not IsDBNull(objOfficeData(0)("ZipCD")) AndAlso Not objOfficeData(0)("ZipCD") = "" Then
                                ' Index 3 is skipped, so ZipCD is read as three digits, one
                                ' separating character and four digits: "123-4567" gives 1, 2, 3,
                                ' 4, 5, 6, 7. A non-empty value shorter than 8 characters throws
                                ' in Substring and ends the print with False.
                                XlsReport1.Cell("**事務所_後_郵便番号1").Value = Nz(objOfficeData(0)("ZipCD"), "").Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号2").Value = Nz(objOfficeData(0)("ZipCD"), "").Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号3").Value = Nz(objOfficeData(0)("ZipCD"), "").Substring(2, 1)
                                ' Box 4 takes index 4, the first character after the separator.
                                XlsReport1.Cell("**事務所_後_郵便番号4").Value = Nz(objOfficeData(0)("ZipCD"), "").Substring(4, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号5").Value = Nz(objOfficeData(0)("ZipCD"), "").Substring(5, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号6").Value = Nz(objOfficeData(0)("ZipCD"), "").Substring(6, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号7").Value = Nz(objOfficeData(0)("ZipCD"), "").Substring(7, 1)
                            End If

                            '事務所_後_市区町村コード
                            Dim wrkCityCD As String
                            ' The city code is passed to mclsCP.CalctCityCD with False as its
                            ' second argument. The string it returns is laid out one character per
                            ' box below.
                            wrkCityCD = mclsCP.CalctCityCD(Nz(objOfficeData(0)("CityCD"), 0), False)
                            ' Mid is 1-based and returns "" past the end, so a code shorter than 6
                            ' leaves the trailing boxes blank.
                            For ct As Integer = 1 To 6
                                XlsReport1.Cell("**事務所_後_市区町村コード" & ct).Value = Mid(wrkCityCD, ct, 1)
                            Next ct

                            '事務所_所在地
                            If Not IsDBNull(objOfficeData(0)("PrefName1")) And Not Nz(objOfficeData(0)("PrefName1"), "") = String.Empty Then
                                ' PrefName1 ends in its suffix character. The rest goes to
                                ' 事務所_都道府県, and the suffix is marked by a circle around the
                                ' matching printed choice in T19. The circle's left and right
                                ' offsets step by 3 per choice: 都 6 to 11, 道 9 to 14, 府 12 to 17,
                                ' 県 15 to 20. A last character not listed prints the name without
                                ' it and draws no circle.
                                Dim pfCtrlLen As String
                                ' Right takes the last character of the late-bound value, so
                                ' pfCtrlLen holds a single character such as "県".
                                pfCtrlLen = Microsoft.VisualBasic.Right(objOfficeData(0)("PrefName1"), 1)
                                If Not pfCtrlLen = String.Empty Then
                                    ' pfLen is declared String but holds a length; Option Strict
                                    ' Off converts it back for pfLen - 1. A one-character value
                                    ' leaves an empty name and only the circle.
                                    Dim pfLen As String = objOfficeData(0)("PrefName1").Length
                                    ' For a four-character value ending in 県, pfLen - 1 is 3, so
                                    ' pfVal keeps the first three characters.
                                    Dim pfVal As String = objOfficeData(0)("PrefName1").Substring(0, pfLen - 1)
                                    ' The name without its suffix goes to the cell; the suffix
                                    ' shows only as the circle.
                                    XlsReport1.Cell("**事務所_都道府県").Value = pfVal

                                    ' The match is on the exact character, so a last character not
                                    ' listed draws no circle.
                                    Select Case pfCtrlLen
                                        Case "都"
                                            XlsReport1.Cell("T19").Drawing.AddShape(ShapeType.CircleRectangle, 4 + 2, 1.5, 7 + 4, 6.5)
                                        Case "道"
                                            XlsReport1.Cell("T19").Drawing.AddShape(ShapeType.CircleRectangle, 7 + 2, 1.5, 10 + 4, 6.5)
                                        Case "府"
                                            XlsReport1.Cell("T19").Drawing.AddShape(ShapeType.CircleRectangle, 10 + 2, 1.5, 13 + 4, 6.5)
                                        Case "県"
                                            XlsReport1.Cell("T19").Drawing.AddShape(ShapeType.CircleRectangle, 13 + 2, 1.5, 16 + 4, 6.5)

                                    End Select
                                End If
                            End If

                            ' PrefName2 is split the same way, with the circle at Z19: 市 7.5 to
                            ' 12.5, 郡 10.5 to 15.5, 区 13.5 to 18.5.
                            If Not IsDBNull(objOfficeData(0)("PrefName2")) And Not Nz(objOfficeData(0)("PrefName2"), "") = String.Empty Then
                                Dim pfCtrlLen As String
                                ' Same suffix split as for PrefName1, now reading PrefName2.
                                pfCtrlLen = Microsoft.VisualBasic.Right(objOfficeData(0)("PrefName2"), 1)
                                If Not pfCtrlLen = String.Empty Then
                                    Dim pfLen As String = objOfficeData(0)("PrefName2").Length
                                    Dim pfVal As String = objOfficeData(0)("PrefName2").Substring(0, pfLen - 1)
                                    ' The part before the suffix goes to 事務所_市郡区.
                                    XlsReport1.Cell("**事務所_市郡区").Value = pfVal

                                    Select Case pfCtrlLen
                                        Case "市"
                                            XlsReport1.Cell("Z19").Drawing.AddShape(ShapeType.CircleRectangle, 6 + 1.5, 1.5, 10 + 2.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Z19").Drawing.AddShape(ShapeType.CircleRectangle, 9 + 1.5, 1.5, 13 + 2.5, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Z19").Drawing.AddShape(ShapeType.CircleRectangle, 12 + 1.5, 1.5, 16 + 2.5, 6.5)
                                    End Select

                                End If
                            End If

                            ' PrefName3 is split the same way, with the circle at AF19, using the
                            ' Z19 offsets for 区, 町 and 村.
                            If Not IsDBNull(objOfficeData(0)("PrefName3")) And Not Nz(objOfficeData(0)("PrefName3"), "") = String.Empty Then
                                Dim pfCtrlLen As String
                                ' The same split again, for PrefName3.
                                pfCtrlLen = Microsoft.VisualBasic.Right(objOfficeData(0)("PrefName3"), 1)
                                If Not pfCtrlLen = String.Empty Then
                                    Dim pfLen As String = objOfficeData(0)("PrefName3").Length
                                    Dim pfVal As String = objOfficeData(0)("PrefName3").Substring(0, pfLen - 1)
                                    ' The part before the suffix goes to 事務所_区町村.
                                    XlsReport1.Cell("**事務所_区町村").Value = pfVal

                                    Select Case pfCtrlLen
                                        Case "区"
                                            XlsReport1.Cell("AF19").Drawing.AddShape(ShapeType.CircleRectangle, 6 + 1.5, 1.5, 10 + 2.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AF19").Drawing.AddShape(ShapeType.CircleRectangle, 9 + 1.5, 1.5, 13 + 2.5, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AF19").Drawing.AddShape(ShapeType.CircleRectangle, 12 + 1.5, 1.5, 16 + 2.5, 6.5)
                                    End Select
                                End If
                            End If

                            ' Address1 and Address2 are joined with nothing between them and laid
                            ' into 40 boxes; characters after the 40th are dropped.
                            Dim work_address As String = Nz(objOfficeData(0)("Address1"), "") + Nz(objOfficeData(0)("Address2"), "")
                            ' The count is taken from the joined string, so the 40-box limit
                            ' applies to both parts together.
                            Dim workAddrLen As Integer = work_address.Length

                            If workAddrLen > 40 Then
                                ' Clamping the count keeps the loop within boxes 1 to 40.
                                workAddrLen = 40
                            End If

                            ' A 45-character address fills boxes 1 to 40 and drops its last five
                            ' characters; an empty one writes nothing.
                            For j As Integer = 1 To workAddrLen Step 1
                                XlsReport1.Cell("**事務所_後_所在地" & j).Value = work_address.Chars(j - 1)
                            Next


                            ' 2004/12/24 UPD START
                            Dim work_telNo As String = Nz(objOfficeData(0)("TEL"), "")
                            ' TEL is laid out the same way, into 13 boxes.
                            Dim workTelNoLen As Integer = work_telNo.Length

                            ' A 15-character TEL string fills boxes 1 to 13. Every character,
                            ' separators included, takes a box.
                            If workTelNoLen > 13 Then
                                workTelNoLen = 13
                            End If

                            For j As Integer = 1 To workTelNoLen Step 1
                                ' Box j takes character j - 1, as for the name and the address.
                                XlsReport1.Cell("**事務所_後_電話番号" & j).Value = work_telNo.Chars(j - 1)
                            Next

                            ' 2004/12/24 UPD END

                            objBelongNoData = objApp2.GetOfficeBelongNumData(CInt(objDT(i)("Yobi1")))
                            ' The first column of the first result row is the staff count, and a
                            ' null prints nothing. The count is right-aligned in four boxes with
                            ' blank padding, not zeros: "25" gives "", "", "2", "5". Five or more
                            ' characters match no case and print nothing.
                            Dim work_belongNoLen As String = Nz(objBelongNoData(0)(0), "")
                            ' The count is handled as text, so its digits are counted: a count of
                            ' 120 becomes "120", length 3, and takes Case 3. Reading row 0 above
                            ' throws if the lookup returned no rows.
                            Dim belongNoLen As Integer = work_belongNoLen.ToString.Length

                            ' An empty value has length 0, writes nothing, and leaves the four
                            ' boxes as the template has them.
                            If belongNoLen > 0 Then
                                Select Case belongNoLen
                                    Case 4
                                        ' Indexing the string gives one Char per box, so "1234"
                                        ' fills all four boxes.
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = work_belongNoLen(0)
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = work_belongNoLen(1)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = work_belongNoLen(2)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = work_belongNoLen(3)
                                    Case 3
                                        ' The leftmost box is blanked explicitly with an empty
                                        ' string rather than left untouched.
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = work_belongNoLen(0)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = work_belongNoLen(1)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = work_belongNoLen(2)
                                    Case 2
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = work_belongNoLen(0)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = work_belongNoLen(1)
                                    Case 1
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = ""
                                        ' A one-character count is written whole into the last
                                        ' box.
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = work_belongNoLen
                                End Select

                            End If

                            ' An addition has no before side, so the before name and before
                            ' address cells are blanked.
                            XlsReport1.Cell("**事務所_前_名称").Value = ""
                            ' Only the before-side name and address are blanked. Case 5 writes
                            ' nothing to the before-side date boxes, so they stay as the template
                            ' has them.
                            XlsReport1.Cell("**事務所_前_所在地").Value = ""

                        ' Code 7 shares this branch with code 6, so it prints and takes part in
                        ' paging exactly as 6 does. The office row is read before the break test,
                        ' as in case 5.
                        Case 6, 7
                            '営業所（変更）'
                            objOfficeData = objApp2.GetOfficeData(CInt(objDT(i)("Yobi1")))

                            ' Same break rule as case 5, sharing lngLastNo. A change of office
                            ' therefore cannot join a page that already holds a code 5 or code 8
                            ' record.
                            If lngLastNo > 0 Or lngOfficeNo <> CDbl(Nz(objDT(i)("Yobi1"), "")) And lngOfficeNo > 0 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")

                                '2005.11.19 
                                'テンプレートのマージン利用 start
                                setMargin(objApp2.GetTBDocData(strFileName))
                                'テンプレートのマージン利用 end
                                XlsReport1.Cell("").Drawing.FillColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineWeight = 3
                                XlsReport1.Cell("B25").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                XlsReport1.Cell("B38").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
                                XlsReport1.Cell("").Drawing.LineWeight = 1.5

                                Call PrintLicenseNumber(lngCompanyCD)

                                lngOfficeNo = 0
                                lngLastNo = Nz(objDT(i)("Yobi1"), "")
                            Else
                                ' Without a break, any employee change already on the page names
                                ' this same office.
                                lngLastNo = Nz(objDT(i)("Yobi1"), "")
                            End If
                            ' A change of office fills only the header, the before-side date from
                            ' ModDate, and the before name and address; no after-side boxes are
                            ' written.
                            If CBool(objOfficeData(0)("CentralOfficeFlg")) = True Then
                                ' The header office kind comes from the master flag. Unlike case
                                ' 5, the after-side office kind box is not written.
                                XlsReport1.Cell("**事務所の別").Value = "1"
                            Else
                                XlsReport1.Cell("**事務所の別").Value = "2"
                            End If

                            ' The header name is the master name, as in case 5.
                            XlsReport1.Cell("**事務所の名称").Value = Nz(objOfficeData(0)("OfficeNM"), "")

                            ' Here ModDate fills the before-side change date boxes.
                            If Not IsDBNull(objDT(i)("ModDate")) Then
                                ' 2004.09.28
                                Dim dt2 As Date = CDate(mclsCP.gvarNullToEmpty(objDT(i)("ModDate")))

                                Dim gy As String = String.Empty

                                Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                Select Case dt2.ToString("gg", culture)
                                    Case "明治" : gy = "M"
                                    Case "大正" : gy = "T"
                                    Case "昭和" : gy = "S"
                                    Case "平成" : gy = "H"
                                    Case "令和" : gy = "R"
                                    Case Else : gy = ""
                                End Select

                                ' Same seven-box split as the other dates.
                                XlsReport1.Cell("**事務所_前_変更年月日1").Value = gy
                                XlsReport1.Cell("**事務所_前_変更年月日2").Value = CInt(dt2.ToString("yy", culture).Substring(0, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日3").Value = CInt(dt2.ToString("yy", culture).Substring(1, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日4").Value = dt2.ToString("MM", culture).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日5").Value = dt2.ToString("MM", culture).Substring(1, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日6").Value = dt2.ToString("dd", culture).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日7").Value = dt2.ToString("dd", culture).Substring(1, 1)

                            End If

                            ' Kind "1", as in case 5.
                            XlsReport1.Cell("**事務所_変更区分").Value = "1"
                            ' BefMod is assigned as the raw column value, without the Nz fallback
                            ' used for the other cells.
                            XlsReport1.Cell("**事務所_前_名称").Value = objDT(i)("BefMod")

                            ' The before address is rebuilt from the office master: the prefecture
                            ' and city name of the city row for CityCD, then Address1 and
                            ' Address2, with no separators. The city row must exist, or the print
                            ' returns False.
                            objCityData = objApp2.GetCityCDData(CInt(Nz(objOfficeData(0)("CityCD"), 0)))

                            ' The four parts are joined with no separator. For example, "X県",
                            ' "Y市", "1-2" and "A" give "X県Y市1-2A". The city row is looked up with
                            ' the CityCD read from the office row.
                            XlsReport1.Cell("**事務所_前_所在地").Value = Nz(objCityData(0)("PrefName1"), "") + Nz(objCityData(0)("CityName"), "") + Nz(objOfficeData(0)("Address1"), "") + Nz(objOfficeData(0)("Address2"), "")

                        ' Case 8 uses the office row only for the office kind. The after-side
                        ' name, post code, city code, address and phone all come from the detail
                        ' row, and the staff count comes from the office's count lookup.
                        Case 8
                            '営業所（供為）'
                            objOfficeData = objApp2.GetOfficeData(CInt(objDT(i)("Yobi1")))

                            ' Same break rule as cases 5 to 7, using the same lngLastNo.
                            If lngLastNo > 0 Or lngOfficeNo <> CDbl(Nz(objDT(i)("Yobi1"), "")) And lngOfficeNo > 0 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")

                                '2005.11.19 
                                'テンプレートのマージン利用 start
                                setMargin(objApp2.GetTBDocData(strFileName))
                                'テンプレートのマージン利用 end

                                XlsReport1.Cell("").Drawing.FillColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineWeight = 3
                                XlsReport1.Cell("B25").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                XlsReport1.Cell("B38").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
                                XlsReport1.Cell("").Drawing.LineWeight = 1.5

                                Call PrintLicenseNumber(lngCompanyCD)

                                lngOfficeNo = 0
                                lngLastNo = Nz(objDT(i)("Yobi1"), "")
                            Else
                                ' Without a break, the page keeps any employee change for this
                                ' same office.
                                lngLastNo = Nz(objDT(i)("Yobi1"), "")
                            End If
                            ' Case 8 sends ModDate to the after-side date and EntryDate to the
                            ' before-side date.
                            If Not IsDBNull(objDT(i)("ModDate")) Then
                                ' 2004.09.28
                                Dim dt As Date = CDate(mclsCP.gvarNullToEmpty(objDT(i)("ModDate")))

                                Dim gy As String = String.Empty

                                Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                Select Case dt.ToString("gg", culture)
                                    Case "明治" : gy = "M"
                                    Case "大正" : gy = "T"
                                    Case "昭和" : gy = "S"
                                    Case "平成" : gy = "H"
                                    Case "令和" : gy = "R"
                                    Case Else : gy = ""
                                End Select

                                XlsReport1.Cell("**事務所_後_変更年月日1").Value = gy
                                XlsReport1.Cell("**事務所_後_変更年月日2").Value = CInt(dt.ToString("yy", culture).Substring(0, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日3").Value = CInt(dt.ToString("yy", culture).Substring(1, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日4").Value = dt.ToString("MM", culture).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日5").Value = dt.ToString("MM", culture).Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日6").Value = dt.ToString("dd", culture).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日7").Value = dt.ToString("dd", culture).Substring(1, 1)

                            End If

                            ' EntryDate fills the before-side date here; case 5 writes no
                            ' before-side date.
                            If Not IsDBNull(objDT(i)("EntryDate")) Then
                                ' 2004.09.28
                                Dim dt As Date = CDate(mclsCP.gvarNullToEmpty(objDT(i)("EntryDate")))

                                Dim gy As String = String.Empty

                                Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                Select Case dt.ToString("gg", culture)
                                    Case "明治" : gy = "M"
                                    Case "大正" : gy = "T"
                                    Case "昭和" : gy = "S"
                                    Case "平成" : gy = "H"
                                    Case "令和" : gy = "R"
                                    Case Else : gy = ""
                                End Select

                                XlsReport1.Cell("**事務所_前_変更年月日1").Value = gy
                                XlsReport1.Cell("**事務所_前_変更年月日2").Value = CInt(dt.ToString("yy", culture).Substring(0, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日3").Value = CInt(dt.ToString("yy", culture).Substring(1, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日4").Value = dt.ToString("MM", culture).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日5").Value = dt.ToString("MM", culture).Substring(1, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日6").Value = dt.ToString("dd", culture).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日7").Value = dt.ToString("dd", culture).Substring(1, 1)

                            End If

                            ' Kind "2"; no other office case writes this value.
                            XlsReport1.Cell("**事務所_変更区分").Value = "2"

                            ' The kind goes to both the after-side box and the header, as in case
                            ' 5.
                            If CBool(objOfficeData(0)("CentralOfficeFlg")) = True Then
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "1"
                                XlsReport1.Cell("**事務所の別").Value = "1"
                            Else
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "2"
                                XlsReport1.Cell("**事務所の別").Value = "2"
                            End If

                            '事務所_後_名称
                            Dim orf As String = Nz(objDT(i)("AftMod"), "")
                            ' The after-side name comes from AftMod, capped at 20 boxes like the
                            ' master name in case 5.
                            Dim orfLen As Integer = orf.Length

                            If orfLen > 20 Then
                                orfLen = 20
                            End If

                            For j As Integer = 1 To orfLen Step 1
                                ' 名称1 takes character 0 of AftMod.
                                XlsReport1.Cell("**事務所_後_名称" & j).Value = orf.Chars(j - 1)
                            Next

                            ' Here the header name cell gets the before name, while case 5 puts
                            ' the master name there.
                            XlsReport1.Cell("**事務所の名称").Value = Nz(objDT(i)("BefMod"), "")

                            '事務所_後_郵便番号
                            If Not IsDBNull(objDT(i)("Yobi3")) AndAlso objDT(i)("Yobi3") <> "" Then
                                ' Yobi3 is read with the same skipped index 3 as ZipCD in case 5,
                                ' so a non-empty value must be at least 8 characters.
                                XlsReport1.Cell("**事務所_後_郵便番号1").Value = Nz(objDT(i)("Yobi3"), "").Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号2").Value = Nz(objDT(i)("Yobi3"), "").Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号3").Value = Nz(objDT(i)("Yobi3"), "").Substring(2, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号4").Value = Nz(objDT(i)("Yobi3"), "").Substring(4, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号5").Value = Nz(objDT(i)("Yobi3"), "").Substring(5, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号6").Value = Nz(objDT(i)("Yobi3"), "").Substring(6, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号7").Value = Nz(objDT(i)("Yobi3"), "").Substring(7, 1)
                            End If

                            '事務所_後_市区町村コード
                            Dim wrkCityCD As String
                            ' The new city code comes from Yobi4. It goes through
                            ' mclsCP.CalctCityCD with the same False argument as in case 5.
                            wrkCityCD = mclsCP.CalctCityCD(Nz(objDT(i)("Yobi4"), 0), False)
                            For ct As Integer = 1 To 6
                                ' Mid pads nothing, so a short result leaves the trailing boxes
                                ' blank.
                                XlsReport1.Cell("**事務所_後_市区町村コード" & ct).Value = Mid(wrkCityCD, ct, 1)
                            Next ct

                            ' The circle marks come from the city row of the new code in Yobi4.
                            ' These checks exclude only null; an empty value is stopped by the
                            ' pfCtrlLen test inside.
                            objCityData = objApp2.GetCityCDData(CInt(Nz(objDT(i)("Yobi4"), 0)))

                            '事務所_所在地
                            If Not IsDBNull(objCityData(0)("PrefName1")) Then
                                Dim pfCtrlLen As String
                                pfCtrlLen = Microsoft.VisualBasic.Right(objCityData(0)("PrefName1"), 1)
                                If Not pfCtrlLen = String.Empty Then
                                    Dim pfLen As String = objCityData(0)("PrefName1").Length
                                    ' Here the prefecture name and its circle come from the city
                                    ' master row for the new code, whereas case 5 reads them from
                                    ' the office master row.
                                    Dim pfVal As String = objCityData(0)("PrefName1").Substring(0, pfLen - 1)
                                    ' The part before the suffix goes to 事務所_都道府県, as in case 5.
                                    XlsReport1.Cell("**事務所_都道府県").Value = pfVal

                                    Select Case pfCtrlLen
                                        Case "都"
                                            XlsReport1.Cell("T19").Drawing.AddShape(ShapeType.CircleRectangle, 4 + 2, 1.5, 7 + 4, 6.5)
                                        Case "道"
                                            XlsReport1.Cell("T19").Drawing.AddShape(ShapeType.CircleRectangle, 7 + 2, 1.5, 10 + 4, 6.5)
                                        Case "府"
                                            XlsReport1.Cell("T19").Drawing.AddShape(ShapeType.CircleRectangle, 10 + 2, 1.5, 13 + 4, 6.5)
                                        Case "県"
                                            XlsReport1.Cell("T19").Drawing.AddShape(ShapeType.CircleRectangle, 13 + 2, 1.5, 16 + 4, 6.5)
                                    End Select
                                End If
                            End If

                            If Not IsDBNull(objCityData(0)("PrefName2")) Then
                                Dim pfCtrlLen As String
                                pfCtrlLen = Microsoft.VisualBasic.Right(objCityData(0)("PrefName2"), 1)
                                If Not pfCtrlLen = String.Empty Then
                                    Dim pfLen As String = objCityData(0)("PrefName2").Length
                                    Dim pfVal As String = objCityData(0)("PrefName2").Substring(0, pfLen - 1)
                                    ' The part before the suffix goes to 事務所_市郡区.
                                    XlsReport1.Cell("**事務所_市郡区").Value = pfVal

                                    Select Case pfCtrlLen
                                        Case "市"
                                            XlsReport1.Cell("Z19").Drawing.AddShape(ShapeType.CircleRectangle, 6 + 1.5, 1.5, 10 + 2.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Z19").Drawing.AddShape(ShapeType.CircleRectangle, 9 + 1.5, 1.5, 13 + 2.5, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Z19").Drawing.AddShape(ShapeType.CircleRectangle, 12 + 1.5, 1.5, 16 + 2.5, 6.5)
                                    End Select

                                End If
                            End If

                            If Not IsDBNull(objCityData(0)("PrefName3")) Then
                                Dim pfCtrlLen As String
                                pfCtrlLen = Microsoft.VisualBasic.Right(objCityData(0)("PrefName3"), 1)
                                If Not pfCtrlLen = String.Empty Then
                                    Dim pfLen As String = objCityData(0)("PrefName3").Length
                                    Dim pfVal As String = objCityData(0)("PrefName3").Substring(0, pfLen - 1)
                                    ' The part before the suffix goes to 事務所_区町村.
                                    XlsReport1.Cell("**事務所_区町村").Value = pfVal

                                    Select Case pfCtrlLen
                                        Case "区"
                                            XlsReport1.Cell("AF19").Drawing.AddShape(ShapeType.CircleRectangle, 6 + 1.5, 1.5, 10 + 2.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AF19").Drawing.AddShape(ShapeType.CircleRectangle, 9 + 1.5, 1.5, 13 + 2.5, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AF19").Drawing.AddShape(ShapeType.CircleRectangle, 12 + 1.5, 1.5, 16 + 2.5, 6.5)
                                    End Select
                                End If
                            End If

                            ' The after-side address joins Yobi5 and then Yobi2 with nothing
                            ' between them. For example, "X町" and "1-2" give "X町1-2", capped at 40
                            ' boxes.
                            Dim work_address As String = Nz(objDT(i)("Yobi5"), "") + Nz(objDT(i)("Yobi2"), "")
                            Dim workAddrLen As Integer = work_address.Length

                            If workAddrLen > 40 Then
                                workAddrLen = 40
                            End If

                            For j As Integer = 1 To workAddrLen Step 1
                                XlsReport1.Cell("**事務所_後_所在地" & j).Value = work_address.Chars(j - 1)
                            Next

                            ' 2004/12/27 Updata Start---------------------------------------->
                            Dim work_telNo As String = Nz(objDT(i)("Yobi6"), "")
                            ' The phone comes from Yobi6, capped at 13 boxes as in case 5.
                            Dim workTelNoLen As Integer = work_telNo.Length

                            If workTelNoLen > 13 Then
                                workTelNoLen = 13
                            End If

                            For j As Integer = 1 To workTelNoLen Step 1
                                XlsReport1.Cell("**事務所_後_電話番号" & j).Value = work_telNo.Chars(j - 1)
                            Next
                            ' 2004/12/27 Updata End------------------------------------------<

                            objBelongNoData = objApp2.GetOfficeBelongNumData(CInt(objDT(i)("Yobi1")))
                            ' The staff count still comes from the office lookup by Yobi1, not
                            ' from the detail row. A lookup with no rows throws here.
                            Dim work_belongNoLen As String = Nz(objBelongNoData(0)(0), "")
                            Dim belongNoLen As Integer = work_belongNoLen.ToString.Length

                            If belongNoLen > 0 Then
                                Select Case belongNoLen
                                    Case 4
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = work_belongNoLen(0)
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = work_belongNoLen(1)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = work_belongNoLen(2)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = work_belongNoLen(3)
                                    Case 3
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = work_belongNoLen(0)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = work_belongNoLen(1)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = work_belongNoLen(2)
                                    Case 2
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = work_belongNoLen(0)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = work_belongNoLen(1)
                                    Case 1
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = work_belongNoLen
                                End Select

                            End If

                            ' The before name comes from BefMod, as does the header name above.
                            XlsReport1.Cell("**事務所_前_名称").Value = Nz(objDT(i)("BefMod"), "")
                            ' The before address is taken whole from Note, while cases 6 and 7
                            ' rebuild it from the master rows.
                            XlsReport1.Cell("**事務所_前_所在地").Value = Nz(objDT(i)("Note"), "")
                        ' Unlike case 4, case 9 has no Yobi5 gate, so every code 9 record prints
                        ' and takes part in paging.
                        Case 9
                            '使用人（変更）'

                            If lngOfficeNo > 0 Or lngLastNo <> CDbl(Nz(objDT(i)("Yobi1"), "")) And lngLastNo > 0 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                '2005.11.19 
                                'テンプレートのマージン利用 start
                                setMargin(objApp2.GetTBDocData(strFileName))
                                'テンプレートのマージン利用 end
                                XlsReport1.Cell("").Drawing.FillColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineColor = Color.Black
                                XlsReport1.Cell("").Drawing.LineWeight = 3
                                XlsReport1.Cell("B25").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                XlsReport1.Cell("B38").Drawing.AddShape(ShapeType.Rectangle, 2 + 1.1, 1.2, 4, 2)
                                XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
                                XlsReport1.Cell("").Drawing.LineWeight = 1.5

                                Call PrintLicenseNumber(lngCompanyCD)

                                ' After a break, only this employee change is on the page.
                                lngOfficeNo = Nz(objDT(i)("Yobi1"), "")
                                lngLastNo = 0
                            Else
                                ' Without a break, any office change on the page names this same
                                ' office.
                                lngOfficeNo = Nz(objDT(i)("Yobi1"), "")
                            End If

                            ' The office row is read after the break test, as in case 4. A missing
                            ' office row therefore throws after the page may already have been
                            ' ended.
                            objOfficeData = objApp2.GetOfficeData(CInt(objDT(i)("Yobi1")))
                            If CBool(objOfficeData(0)("CentralOfficeFlg")) = True Then
                                XlsReport1.Cell("**事務所の別").Value = "1"
                            Else
                                XlsReport1.Cell("**事務所の別").Value = "2"
                            End If
                            ' The header name comes from the master, as in case 4.
                            XlsReport1.Cell("**事務所の名称").Value = Nz(objOfficeData(0)("OfficeNM"), "")

                            ' Employee change kind "1" is written here; case 4 writes "2".
                            XlsReport1.Cell("**使用人_変更区分").Value = "1"

                            ' Note decides which sides print. 1 prints only the after side, 2
                            ' prints only the before side, and any other number prints both. A
                            ' null or non-numeric Note throws in CDbl and ends the print with
                            ' False.
                            If CDbl(Nz(objDT(i)("Note"), "")) <> 2 Then
                                ' This block runs for Note 1, or for any Note other than 2. For
                                ' Note 2 it is skipped, and every after-side box stays as the
                                ' template has it.
                                If Not IsDBNull(objDT(i)("ModDate")) Then
                                    ' 2004.09.28
                                    Dim dt As Date = CDate(mclsCP.gvarNullToEmpty(objDT(i)("ModDate")))

                                    Dim gy As String = String.Empty

                                    Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
                                    culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case dt.ToString("gg", culture)
                                        Case "明治" : gy = "M"
                                        Case "大正" : gy = "T"
                                        Case "昭和" : gy = "S"
                                        Case "平成" : gy = "H"
                                        Case "令和" : gy = "R"
                                        Case Else : gy = ""
                                    End Select

                                    ' The after-side date boxes get the same seven-box split as in
                                    ' case 4.
                                    XlsReport1.Cell("**使用人_後_変更年月日1").Value = gy
                                    XlsReport1.Cell("**使用人_後_変更年月日2").Value = CInt(dt.ToString("yy", culture).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_後_変更年月日3").Value = CInt(dt.ToString("yy", culture).Substring(1, 1))
                                    XlsReport1.Cell("**使用人_後_変更年月日4").Value = dt.ToString("MM", culture).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日5").Value = dt.ToString("MM", culture).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日6").Value = dt.ToString("dd", culture).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日7").Value = dt.ToString("dd", culture).Substring(1, 1)

                                End If

                                ' The after side reads the staff row named by Yobi3. The before
                                ' side below reloads objStaffData from Yobi2, so each side shows
                                ' its own person.
                                objStaffData = objApp2.GetStaffData(CInt(Nz(objDT(i)("Yobi3"), "")))

                                ' The registration number layout matches case 4, read from the
                                ' Yobi3 staff row.
                                If Not IsDBNull(objStaffData(0)("RegistNumber1")) Then
                                    Dim cnt1 As Integer = Nz(objStaffData(0)("RegistNumber1"), "").Length
                                    Dim cnt2 As Integer = Nz(objStaffData(0)("RegistNumber2"), "").Length

                                    If cnt1 = 1 Then
                                        ' Padding is the number 0, as in case 4.
                                        XlsReport1.Cell("**使用人_後_登録番号1").Value = 0
                                        ' A one-character RegistNumber1 is written whole, which
                                        ' gives the same box contents as case 4.
                                        XlsReport1.Cell("**使用人_後_登録番号2").Value = Nz(objStaffData(0)("RegistNumber1"), "")
                                    ElseIf cnt1 = 2 Then
                                        XlsReport1.Cell("**使用人_後_登録番号1").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_後_登録番号2").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' Same padding table as case 4, so lengths outside 1 to 6 fill
                                    ' nothing.
                                    Select Case cnt2
                                        Case 6
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    ' Box 9 takes RegistNumber3 whole.
                                    XlsReport1.Cell("**使用人_後_登録番号9").Value = Nz(objStaffData(0)("RegistNumber3"), "")

                                End If

                                ' The after-side kana and name here come from the staff row, split
                                ' into two runs of cells as in case 4.
                                If Not IsDBNull(objStaffData(0)("StaffKana")) Then
                                    ' The after-side kana comes from StaffKana of the Yobi3 staff
                                    ' row.
                                    Dim worktext1 As String = Nz(objStaffData(0)("StaffKana"), "")
                                    If worktext1.Length <= 20 Then
                                        For j As Integer = 0 To worktext1.Length - 1
                                            XlsReport1.Cell("**使用人_後_フリガナ1", j, 0).Value = worktext1(j)
                                        Next
                                    ElseIf worktext1.Length > 20 Then
                                        For j As Integer = 0 To 19
                                            XlsReport1.Cell("**使用人_後_フリガナ1", j, 0).Value = worktext1(j)
                                        Next
                                        ' The second run starts at フリガナ21 with no upper bound, as
                                        ' in case 4.
                                        For j As Integer = 20 To worktext1.Length - 1
                                            XlsReport1.Cell("**使用人_後_フリガナ21", (j - 20), 0).Value = worktext1(j)

                                        Next

                                    End If
                                End If

                                ' The after-side name is NM of the Yobi3 row, split at 20
                                ' characters like the kana.
                                If Not IsDBNull(objStaffData(0)("NM")) Then
                                    Dim worktext2 As String = Nz(objStaffData(0)("NM"), "")
                                    If worktext2.Length <= 20 Then
                                        For j As Integer = 0 To worktext2.Length - 1
                                            XlsReport1.Cell("**使用人_後_氏名1", j, 0).Value = worktext2(j)
                                        Next
                                    ElseIf worktext2.Length > 20 Then
                                        For j As Integer = 0 To 19
                                            XlsReport1.Cell("**使用人_後_氏名1", j, 0).Value = worktext2(j)
                                        Next
                                        For j As Integer = 20 To worktext2.Length - 1
                                            XlsReport1.Cell("**使用人_後_氏名21", (j - 20), 0).Value = worktext2(j)

                                        Next

                                    End If
                                End If

                                ' The after-side birthday belongs to the Yobi3 person.
                                If Not IsDBNull(objStaffData(0)("Birthday")) Then
                                    Dim dt2 As Date = CDate(mclsCP.gvarNullToEmpty(objStaffData(0)("Birthday")))
                                    Dim gy2 As String = String.Empty

                                    Dim culture2 As New System.Globalization.CultureInfo("ja-JP", True)
                                    culture2.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case dt2.ToString("gg", culture2)
                                        Case "明治" : gy2 = "M"
                                        Case "大正" : gy2 = "T"
                                        Case "昭和" : gy2 = "S"
                                        Case "平成" : gy2 = "H"
                                        Case "令和" : gy2 = "R"
                                        Case Else : gy2 = ""
                                    End Select

                                    ' Era letter in box 1, followed by the same digit split as the
                                    ' other dates.
                                    XlsReport1.Cell("**使用人_後_生年月日1").Value = gy2
                                    XlsReport1.Cell("**使用人_後_生年月日2").Value = CInt(dt2.ToString("yy", culture2).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_後_生年月日3").Value = CInt(dt2.ToString("yy", culture2).Substring(1, 1))
                                    XlsReport1.Cell("**使用人_後_生年月日4").Value = dt2.ToString("MM", culture2).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日5").Value = dt2.ToString("MM", culture2).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日6").Value = dt2.ToString("dd", culture2).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日7").Value = dt2.ToString("dd", culture2).Substring(1, 1)
                                End If

                            End If

                            ' Note is converted a second time here. For Note 3 both blocks run,
                            ' the after side first and then the before side.
                            If CDbl(Nz(objDT(i)("Note"), "")) <> 1 Then

                                ' This replaces the after-side staff row, so everything below
                                ' reads the person named by Yobi2.
                                objStaffData = objApp2.GetStaffData(CInt(Nz(objDT(i)("Yobi2"), "")))

                                ' EntryDate fills the before-side change date.
                                If Not IsDBNull(objDT(i)("EntryDate")) Then
                                    Dim dt As Date = CDate(mclsCP.gvarNullToEmpty(objDT(i)("EntryDate")))

                                    Dim gy As String = String.Empty

                                    Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
                                    culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case dt.ToString("gg", culture)
                                        Case "明治" : gy = "M"
                                        Case "大正" : gy = "T"
                                        Case "昭和" : gy = "S"
                                        Case "平成" : gy = "H"
                                        Case "令和" : gy = "R"
                                        Case Else : gy = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_前_変更年月日1").Value = gy
                                    XlsReport1.Cell("**使用人_前_変更年月日2").Value = CInt(dt.ToString("yy", culture).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_前_変更年月日3").Value = CInt(dt.ToString("yy", culture).Substring(1, 1))
                                    XlsReport1.Cell("**使用人_前_変更年月日4").Value = dt.ToString("MM", culture).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日5").Value = dt.ToString("MM", culture).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日6").Value = dt.ToString("dd", culture).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日7").Value = dt.ToString("dd", culture).Substring(1, 1)

                                End If

                                ' Same layout rules as the after side, now applied to the Yobi2
                                ' row.
                                If Not IsDBNull(objStaffData(0)("RegistNumber1")) Then
                                    Dim cnt1 As Integer = Nz(objStaffData(0)("RegistNumber1"), "").Length
                                    Dim cnt2 As Integer = Nz(objStaffData(0)("RegistNumber2"), "").Length

                                    If cnt1 = 1 Then
                                        XlsReport1.Cell("**使用人_前_登録番号1").Value = 0
                                        ' A one-character RegistNumber1 is written whole, as on
                                        ' the after side.
                                        XlsReport1.Cell("**使用人_前_登録番号2").Value = Nz(objStaffData(0)("RegistNumber1"), "")
                                    ElseIf cnt1 = 2 Then
                                        XlsReport1.Cell("**使用人_前_登録番号1").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_前_登録番号2").Value = Nz(objStaffData(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' Same padding table as the after side.
                                    Select Case cnt2
                                        Case 6
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objStaffData(0)("RegistNumber2"), "").Substring(0, 1)
                                    End Select

                                    ' Box 9 takes RegistNumber3 of the Yobi2 row whole.
                                    XlsReport1.Cell("**使用人_前_登録番号9").Value = Nz(objStaffData(0)("RegistNumber3"), "")

                                End If

                                ' The before kana and name go whole into one cell each, from the
                                ' before-side staff row.
                                XlsReport1.Cell("**使用人_前_フリガナ").Value = Nz(objStaffData(0)("StaffKana"), "")

                                ' The before name is NM of the Yobi2 row.
                                XlsReport1.Cell("**使用人_前_氏名").Value = Nz(objStaffData(0)("NM"), "")


                                ' Unlike case 4, the before birthday belongs to the Yobi2 person,
                                ' so it can differ from the after side.
                                If Not IsDBNull(objStaffData(0)("Birthday")) Then
                                    Dim dt3 As Date = CDate(mclsCP.gvarNullToEmpty(objStaffData(0)("Birthday")))
                                    Dim gy3 As String = String.Empty

                                    Dim culture3 As New System.Globalization.CultureInfo("ja-JP", True)
                                    culture3.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case dt3.ToString("gg", culture3)
                                        Case "明治" : gy3 = "M"
                                        Case "大正" : gy3 = "T"
                                        Case "昭和" : gy3 = "S"
                                        Case "平成" : gy3 = "H"
                                        Case "令和" : gy3 = "R"
                                        Case Else : gy3 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_前_生年月日1").Value = gy3
                                    XlsReport1.Cell("**使用人_前_生年月日2").Value = CInt(dt3.ToString("yy", culture3).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_前_生年月日3").Value = CInt(dt3.ToString("yy", culture3).Substring(1, 1))
                                    XlsReport1.Cell("**使用人_前_生年月日4").Value = dt3.ToString("MM", culture3).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日5").Value = dt3.ToString("MM", culture3).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日6").Value = dt3.ToString("dd", culture3).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日7").Value = dt3.ToString("dd", culture3).Substring(1, 1)
                                End If
                            End If

                        ' The empty Case Else lets any other code pass without touching the page
                        ' or the office markers.
                        Case Else

                    End Select

                Next
            End Using
            ' This closes whichever page is open, either the first one or the last one opened by a
            ' break.
            XlsReport1.Page.End() 'ページの終了
            ' Report.End comes after the final Page.End, and the document is read only after both
            ' have been called.
            XlsReport1.Report.End() '帳票の終了

            ' objDocument is set only when VB-Report reports no error; otherwise it keeps the
            ' caller's value.
            If XlsReport1.ErrorNo = 0 Then
                ' The VB-Report document built above is handed back to the caller through the
                ' ByRef argument.
                objDocument = XlsReport1.Document
                ' Assigning to the function name sets the value returned at End Function.
                PrintXlsB03 = True
            Else
                ' On this path no document is handed back.
                PrintXlsB03 = False
            End If

        Catch ex As Exception

            ' Any exception, including a missing row or a failed conversion above, is logged with
            ' its stack trace, and the call returns False without handing back the pages already
            ' written.
            Call gErrMsg("clsPrintDocment - PrintXlsB03", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' Setting False here means every exception ends as a failed print instead of reaching
            ' the caller.
            PrintXlsB03 = False
        Finally

        End Try
    End Function

End Class
