Imports Aldevo.mdlMassage
Imports Aldevo.mdlPublicDefinition
Imports Aldevo.mdlSub
Imports Aldevo.Report
Imports Aldevo.Report.Report1
Imports itextsharp.text.pdf
Imports MultiColumnCC
Imports System.Drawing.Printing
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Fills the change-notification template with the change rows for lngID: two agents per page,
    ''' one office per page. The finished document is handed back through objDocument. Returns False
    ''' on cancel, on a VB-Report error, or when an exception is caught.
    ''' </summary>
    Public Function PrintXlsB04_12(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        ' The change rows for lngID. Every field below is read from the current row by column
        ' name, and a column name the view lacks throws into the Catch, which returns False.
        Dim dtData As DataView
        ' Set only in the licence-change branch, and only when Note isn't 1. It is read in that
        ' same block and is not used for any other row.
        Dim dtMenkyoView As DataView
        ' Office row for the current change row. It is looked up again for every printed row, even
        ' when the office is the same as on the row before.
        Dim dtOffice As DataView
        ' Staff row for the current change row. The name-change branch finds it by Yobi2 and the
        ' licence-change branch by Yobi3, so the same variable holds different people depending on
        ' Modtype.
        Dim dtStaff As DataView
        Dim dataLine As Integer = 0
        ' Office code of the rows already on the current page. It starts at 0, which the break
        ' test reads as an empty page. Every printed row writes it, whether or not that row
        ' started a new page.
        Dim OfficeCD As Integer = 0
        ' Slot for the next agent on the current page, 1 or 2. After the second slot is filled it
        ' reaches 3, and that value makes the next printed row start a new page.
        Dim tori = 1
        ' True only while a page and the report are open and not yet ended. Finally reads it to
        ' close both after the cancel return or an exception.
        Dim blnReportOpen As Boolean = False
        Try
            Dim objColumnsDataOrder As New ArrayList           ' OrderとGroupingオブジェクト用
            Dim objColumnsDataTotal As New ArrayList           ' Totalオブジェクト用

            ' The copy count and the options below are read from the shared gPrtOption once, at
            ' the start of each call. They are value copies, so later changes to gPrtOption don't
            ' reach this run.
            Dim num As Integer = gPrtOption.intPrintCopies

            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' A user layout, when named, replaces the default template. Margins are still looked
            ' up by strFileName, so they come from the default form's settings.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' VB string comparison treats Nothing as equal to String.Empty, so a layout name of
            ' Nothing also keeps the default template.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' The user layout name is appended to the user form folder as it stands. No ".xls"
                ' is added, so the stored name has to carry its own extension.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            ' The report is opened and the template loaded before the first page is started from
            ' Sheet1.
            XlsReport1.Report.Start()
            ' Report.Start, File and Page.Start all run before the flag below is set. If any of
            ' them throws, the Catch runs with blnReportOpen still False, and Finally ends
            ' nothing.
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")
            ' The flag is set only after Page.Start has returned, so True means that both the
            ' report and a page are open.
            blnReportOpen = True
            Using clsApp As New clsApplication
                ' This first application object is used only for the margin lookup and is disposed
                ' before the header is written. setMargin runs after Page.Start, so the margins
                ' are set on the page that was just opened.
                setMargin(clsApp.GetTBDocData(strFileName))
            End Using

            ' The header belongs to each page. It is written again at every page break below.
            Print_HeaderB04_12(lngCompanyCD)
            ' This second application object stays open for the whole loop and serves every office
            ' and staff lookup. It is disposed when the loop ends, on the cancel return, or when
            ' an exception leaves the block.
            Using clsApp As New clsApplication
                ' CInt narrows the Long ID to Integer. An ID outside the Integer range throws an
                ' OverflowException, and the Catch turns it into False.
                dtData = clsApp.GetDocData(CInt(lngID))
                ' This returns before objDocument is set, so it is left as passed in and False
                ' tells the caller nothing was produced. The page and report are ended in Finally.
                If gPrintCancel Then
                    Return False
                End If

                ' With zero rows the loop doesn't run, and the one page already started is closed
                ' holding only the header. gPrintCancel was read only once, just above, so a
                ' cancel raised while rows are being placed doesn't stop the loop.
                Dim rowCnt As Integer = dtData.Count()
                ' Rows are placed in the order GetDocData returns them. A page breaks whenever the
                ' office changes, so rows for one office share pages only when they are adjacent.
                For recNo As Integer = 0 To rowCnt - 1
                    ' Modtype is matched as exact text, so "4" and "10" match but "04" or " 4"
                    ' don't. A null becomes "" and matches neither branch, so that row is skipped.
                    Dim strModtype As String = Nz(dtData(recNo)("Modtype"), "")
                    ' Only rows with Modtype "4" whose Yobi5 is 4, and rows with Modtype "10", are
                    ' printed and take a slot. Every other row is skipped without changing tori or
                    ' OfficeCD.
                    If strModtype = "4" Then '申請者の変更
                        ' Yobi5 is compared with a number. Val counts a null, empty or
                        ' non-numeric value as 0.
                        If Val(Nz(dtData(recNo)("Yobi5"), "")) = 4 Then '取引士(後)
                            ' A page holds at most two agents and only one office. A new page
                            ' starts once both slots are used, or when this row's office differs
                            ' from the one already on the page. OfficeCD > 0 means the page
                            ' already has a row, so the first printed row never breaks. Yobi1 is
                            ' stored in an Integer, so an empty or non-numeric value throws and
                            ' the method returns False through the Catch.
                            If tori > 2 Or (OfficeCD <> Nz(dtData(recNo)("Yobi1"), "") And OfficeCD > 0) Then
                                ' For example, four printable rows with offices 10, 10, 10 and 20
                                ' in that order go to slots 1 and 2 of the first page. The third
                                ' goes to slot 1 of the second page because tori reached 3, and
                                ' the fourth to slot 1 of a third page because the office changed.
                                XlsReport1.Page.End()
                                ' The filled page is closed before a new one is started from
                                ' Sheet1 of the template, so each page holds only the cells
                                ' written after its own Start.
                                XlsReport1.Page.Start("Sheet1", "1")
                                ' The new page is a fresh copy of Sheet1, so margins and the
                                ' header are applied again before any cell on it is written.
                                setMargin(clsApp.GetTBDocData(strFileName))
                                ' The company header for lngCompanyCD is written on the new page.
                                ' The office cells on it are filled further down, from this row.
                                Print_HeaderB04_12(lngCompanyCD)
                                ' The new page takes this row's office, so a later row from
                                ' another office breaks again. An office code of 0 or below keeps
                                ' OfficeCD > 0 false, and the next row then breaks only when tori
                                ' passes 2.
                                OfficeCD = Nz(dtData(recNo)("Yobi1"), "")
                                ' Back to slot 1. The cell names below are built from tori, giving
                                ' "**取引士1_..." or "**取引士2_...".
                                tori = 1
                            Else
                                ' First printed row, or same office with a free slot: OfficeCD is
                                ' refreshed and the row takes the current slot without a page
                                ' break.
                                OfficeCD = Nz(dtData(recNo)("Yobi1"), "")
                            End If
                            '****事務所****************
                            dtOffice = clsApp.GetOfficeData(dtData(recNo)("Yobi1"))
                            ' dtOffice(0) needs the office lookup to return a row, and an empty
                            ' result throws into the Catch. Office kind and name are page-level
                            ' cells that every row overwrites. The office check above keeps them
                            ' true for both agents on the page.
                            If CBool(dtOffice(0)("CentralOfficeFlg")) Then
                                XlsReport1.Cell("**事務所の別").Value = "1"
                            Else
                                XlsReport1.Cell("**事務所の別").Value = "2"
                            End If
                            ' The office row was looked up by the raw Yobi1 value, not by
                            ' OfficeCD. A null CentralOfficeFlg makes the CBool above throw into
                            ' the Catch, while a null OfficeNM here only leaves the name cell
                            ' blank.
                            XlsReport1.Cell("**事務所の名称").Value = Nz(dtOffice(0)("OfficeNM"), "")

                            ' "2" marks this slot as a name change; the licence branch writes "1".
                            XlsReport1.Cell("**取引士" & tori & "_変更区分").Value = "2"

                            ' In this branch ModDate fills the after-side date boxes and EntryDate
                            ' the before-side ones. A null date leaves its boxes blank.
                            If IsDBNull(dtData(recNo)("ModDate")) = False Then
                                ' The value is known not to be DBNull here. It is converted to
                                ' Date on assignment, and a value that can't be converted throws
                                ' into the Catch.
                                Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtData(recNo)("ModDate"))
                                Dim strChar As String = String.Empty
                                ' The date is split into seven boxes: era letter, two era-year
                                ' digits, two month digits and two day digits. "yy" on the
                                ' Japanese calendar gives a two-digit era year. For example, 令和
                                ' era year 5, month 4, day 1 gives R, 0, 5, 0, 4, 0, 1. An era not
                                ' listed below leaves the letter box blank.
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True) '日本の年号を表示する
                                ' Without this assignment ja-JP formats with the Gregorian
                                ' calendar, so "gg" and "yy" would not give the Japanese era and
                                ' era year. A date outside the range the Japanese calendar
                                ' supports throws when formatted and ends in the Catch.
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                                'カレンダー
                                Select Case dtmDate.ToString("gg", ci)
                                    ' The letter follows the exact day of an era change. For
                                    ' example, 7 January 1989 formats as 昭和 and gives S, while 8
                                    ' January 1989 formats as 平成 and gives H.
                                    Case "明治"
                                        strChar = "M"
                                    Case "大正"
                                        strChar = "T"
                                    Case "昭和"
                                        strChar = "S"
                                    Case "平成"
                                        strChar = "H"
                                    Case "令和"
                                        strChar = "R"
                                    Case Else
                                        strChar = ""
                                End Select
                                ' Boxes 2 to 7 are filled whatever the letter is, so a date in an
                                ' unlisted era still shows its year, month and day digits next to
                                ' an empty letter box.
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日1").Value = strChar
                                ' The era-year digits go through CInt and are written as numbers,
                                ' while the month and day digits are written as text.
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日2").Value = CInt(dtmDate.ToString("yy", ci).Substring(0, 1))
                                ' For example, 昭和 era year 64 gives "64" from "yy", so boxes 2 and
                                ' 3 receive the numbers 6 and 4.
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日3").Value = CInt(dtmDate.ToString("yy", ci).Substring(1, 1))
                                ' "MM" and "dd" always give two digits, so Substring(1, 1) never
                                ' runs past the end. For example, March 7 gives 0, 3 in boxes 4
                                ' and 5 and 0, 7 in boxes 6 and 7.
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日4").Value = dtmDate.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日5").Value = dtmDate.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日6").Value = dtmDate.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日7").Value = dtmDate.ToString("dd", ci).Substring(1, 1)
                            End If
                            ' The two dates are independent. Either one may be null, and a null
                            ' leaves only its own seven boxes as the template has them.
                            If IsDBNull(dtData(recNo)("EntryDate")) = False Then
                                Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtData(recNo)("EntryDate"))
                                Dim strChar As String = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True) '日本の年号を表示する
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                                'カレンダー
                                Select Case dtmDate.ToString("gg", ci)
                                    Case "明治"
                                        strChar = "M"
                                    Case "大正"
                                        strChar = "T"
                                    Case "昭和"
                                        strChar = "S"
                                    Case "平成"
                                        strChar = "H"
                                    Case "令和"
                                        strChar = "R"
                                    Case Else
                                        strChar = ""
                                End Select
                                ' The 前 boxes of the same slot get the same split as the 後 boxes
                                ' above. The same tori keeps both dates for one row on one agent.
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日1").Value = strChar
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日2").Value = CInt(dtmDate.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日3").Value = CInt(dtmDate.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日4").Value = dtmDate.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日5").Value = dtmDate.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日6").Value = dtmDate.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日7").Value = dtmDate.ToString("dd", ci).Substring(1, 1)
                            End If
                            '**取引士後
                            dtStaff = clsApp.GetStaffData(Nz(dtData(recNo)("Yobi2"), ""))
                            ' Yobi7 fills the two role-code boxes. One character is written as "0"
                            ' followed by that character, e.g. "3" gives 0, 3. Two characters are
                            ' split across the boxes. Any other length leaves both boxes blank.
                            If IsDBNull(dtData(recNo)("Yobi7")) = False Then
                                ' Yobi7 is read as text each time it is used, so a two-character
                                ' value keeps its leading zero. For example, "05" fills the boxes
                                ' with 0 and 5.
                                If Nz(dtData(recNo)("Yobi7"), "").Length = 1 Then
                                    XlsReport1.Cell("**取引士" & tori & "_後_役名コード1").Value = "0"
                                    ' The one character goes whole into box 2, after the "0"
                                    ' written in box 1.
                                    XlsReport1.Cell("**取引士" & tori & "_後_役名コード2").Value = Nz(dtData(recNo)("Yobi7"), "")
                                ElseIf Nz(dtData(recNo)("Yobi7"), "").Length = 2 Then
                                    XlsReport1.Cell("**取引士" & tori & "_後_役名コード1").Value = Nz(dtData(recNo)("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & tori & "_後_役名コード2").Value = Nz(dtData(recNo)("Yobi7"), "").Substring(1, 1)
                                End If
                            End If

                            ' RegistNumber1 goes into boxes 1–2, padded with a leading 0 when it
                            ' has one digit. RegistNumber2 is right-aligned into boxes 3–8 with
                            ' leading zeros, e.g. "1234" gives 0, 0, 1, 2, 3, 4. RegistNumber3
                            ' goes whole into box 9. Other lengths leave those boxes as the
                            ' template has them. Only RegistNumber1 is checked for null, so a null
                            ' RegistNumber2 becomes "" and matches no case. dtStaff(0) needs a
                            ' row, and an empty lookup throws.
                            If IsDBNull(dtStaff(0)("RegistNumber1")) = False Then
                                ' red1 and red2 are text lengths, not numeric values, so leading
                                ' zeros count. For example, "0123" has length 4 and is written as
                                ' 0, 0, 0, 1, 2, 3 in boxes 3 to 8.
                                Dim red1 As Integer = Nz(dtStaff(0)("RegistNumber1"), "").Length
                                Dim red2 As Integer = Nz(dtStaff(0)("RegistNumber2"), "").Length
                                ' For example, RegistNumber1 "7" gives box 1 the number 0 and box
                                ' 2 "7", and "13" gives "1" and "3". A length of 0 or more than 2
                                ' leaves both boxes untouched.
                                If red1 = 1 Then
                                    XlsReport1.Cell("**取引士" & tori & "_後_登録番号1").Value = 0
                                    XlsReport1.Cell("**取引士" & tori & "_後_登録番号2").Value = Nz(dtStaff(0)("RegistNumber1"), "").Substring(0, 1)

                                ElseIf red1 = 2 Then
                                    XlsReport1.Cell("**取引士" & tori & "_後_登録番号1").Value = Nz(dtStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & tori & "_後_登録番号2").Value = Nz(dtStaff(0)("RegistNumber1"), "").Substring(1, 1)
                                End If
                                ' Each case writes the padding zeros as numbers and the digits as
                                ' one-character strings, filling boxes 3 to 8 from the right so
                                ' that the last digit always lands in box 8.
                                Select Case red2
                                    Case 6
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                    ' A one-digit number gets five padding zeros. For example, "9"
                                    ' gives 0, 0, 0, 0, 0, 9.
                                    Case 1
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                ' RegistNumber3 is written even when RegistNumber2 matched no
                                ' case, and a null RegistNumber3 leaves box 9 blank.
                                XlsReport1.Cell("**取引士" & tori & "_後_登録番号9").Value = Nz(dtStaff(0)("RegistNumber3"), "")
                            End If

                            ' The staff row behind both halves of a name change was found by
                            ' Yobi2, with a null Yobi2 passed to the lookup as an empty string.
                            ' These two cells are filled even when the staff row has no
                            ' registration number.
                            XlsReport1.Cell("**取引士" & tori & "_後_フリガナ").Value = Nz(dtData(recNo)("Yobi4"), "")
                            XlsReport1.Cell("**取引士" & tori & "_後_氏名").Value = Nz(dtData(recNo)("AftMod"), "")
                            ' Unlike the change dates, the birthday goes into a single text cell
                            ' rather than seven boxes, and only when the staff row has one.
                            If IsDBNull(dtStaff(0)("Birthday")) = False Then
                                Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtStaff(0)("Birthday"))
                                Dim strChar As String = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True) '日本の年号を表示する
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                                'カレンダー
                                Select Case dtmDate.ToString("gg", ci)
                                    Case "明治"
                                        strChar = "M"
                                    Case "大正"
                                        strChar = "T"
                                    Case "昭和"
                                        strChar = "S"
                                    Case "平成"
                                        strChar = "H"
                                    Case "令和"
                                        strChar = "R"
                                    Case Else
                                        strChar = ""
                                End Select
                                ' The birthday is one text cell. CInt drops the era year's leading
                                ' zero, while month and day keep theirs, e.g. 昭和 era year 5, month
                                ' 3, day 7 gives "S5年03月07日".
                                XlsReport1.Cell("**取引士" & tori & "_後_生年月日").Value = strChar & CInt(dtmDate.ToString("yy", ci)) & "年" & dtmDate.ToString("MM", ci) & "月" & dtmDate.ToString("dd", ci) & "日"
                            End If

                            ' The before side reuses the same staff row as the after side, so both
                            ' halves show the same registration number and birthday. Only the
                            ' reading and name differ: Yobi3/BefMod here, Yobi4/AftMod above.
                            If IsDBNull(dtStaff(0)("RegistNumber1")) = False Then
                                ' This block packs the 前 cells exactly as the after block packs
                                ' the 後 cells, from the same dtStaff row. Editing only one copy
                                ' makes the two halves show the number differently.
                                Dim red1 As Integer = Nz(dtStaff(0)("RegistNumber1"), "").Length
                                Dim red2 As Integer = Nz(dtStaff(0)("RegistNumber2"), "").Length
                                If red1 = 1 Then
                                    XlsReport1.Cell("**取引士" & tori & "_前_登録番号1").Value = 0
                                    XlsReport1.Cell("**取引士" & tori & "_前_登録番号2").Value = Nz(dtStaff(0)("RegistNumber1"), "").Substring(0, 1)

                                ElseIf red1 = 2 Then
                                    XlsReport1.Cell("**取引士" & tori & "_前_登録番号1").Value = Nz(dtStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & tori & "_前_登録番号2").Value = Nz(dtStaff(0)("RegistNumber1"), "").Substring(1, 1)
                                End If
                                Select Case red2
                                    Case 6
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                XlsReport1.Cell("**取引士" & tori & "_前_登録番号9").Value = Nz(dtStaff(0)("RegistNumber3"), "")
                            End If
                            XlsReport1.Cell("**取引士" & tori & "_前_フリガナ").Value = Nz(dtData(recNo)("Yobi3"), "")
                            XlsReport1.Cell("**取引士" & tori & "_前_氏名").Value = Nz(dtData(recNo)("BefMod"), "")
                            ' The birthday is formatted exactly as on the after side, from the
                            ' same staff row, so both birthday cells get the same text.
                            If IsDBNull(dtStaff(0)("Birthday")) = False Then
                                Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtStaff(0)("Birthday"))
                                Dim strChar As String = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True) '日本の年号を表示する
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                                'カレンダー
                                Select Case dtmDate.ToString("gg", ci)
                                    Case "明治"
                                        strChar = "M"
                                    Case "大正"
                                        strChar = "T"
                                    Case "昭和"
                                        strChar = "S"
                                    Case "平成"
                                        strChar = "H"
                                    Case "令和"
                                        strChar = "R"
                                    Case Else
                                        strChar = ""
                                End Select
                                XlsReport1.Cell("**取引士" & tori & "_前_生年月日").Value = strChar & CInt(dtmDate.ToString("yy", ci)) & "年" & dtmDate.ToString("MM", ci) & "月" & dtmDate.ToString("dd", ci) & "日"
                            End If

                            ' Only the Modtype "4" rows that were printed move to the next slot.
                            tori = tori + 1

                        End If
                    ElseIf strModtype = "10" Then '免許証の変更
                        ' Licence-change rows follow the same two-slot, one-office page rule and
                        ' share tori and OfficeCD with name-change rows, so rows of both kinds can
                        ' fill the slots of one page.
                        If tori > 2 Or (OfficeCD <> Nz(dtData(recNo)("Yobi1"), "") And OfficeCD > 0) Then
                            XlsReport1.Page.End()
                            XlsReport1.Page.Start("Sheet1", "1")
                            setMargin(clsApp.GetTBDocData(strFileName))
                            Print_HeaderB04_12(lngCompanyCD)
                            OfficeCD = Nz(dtData(recNo)("Yobi1"), "")
                            tori = 1
                        Else
                            OfficeCD = Nz(dtData(recNo)("Yobi1"), "")
                        End If
                        '****事務所****************
                        dtOffice = clsApp.GetOfficeData(dtData(recNo)("Yobi1"))
                        ' The office cells are set as for a name change. On a shared page the last
                        ' printed row writes them, and the office check keeps that value the same
                        ' for both slots.
                        If CBool(dtOffice(0)("CentralOfficeFlg")) Then
                            XlsReport1.Cell("**事務所の別").Value = "1"
                        Else
                            XlsReport1.Cell("**事務所の別").Value = "2"
                        End If
                        XlsReport1.Cell("**事務所の名称").Value = Nz(dtOffice(0)("OfficeNM"), "")

                        XlsReport1.Cell("**取引士" & tori & "_変更区分").Value = "1"

                        ' Note decides which halves are filled. Note 1 fills only the after side,
                        ' Note 2 only the before side, and any other number fills both. Like
                        ' Yobi5, Note is compared with a number, and Val counts a null as 0.
                        If Val(Nz(dtData(recNo)("Note"), "")) <> 2 Then
                            ' ModDate fills the after-side boxes only when Note isn't 2. With Note
                            ' 2 these boxes, and the rest of the after side, stay as the template
                            ' has them.
                            If IsDBNull(dtData(recNo)("ModDate")) = False Then
                                Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtData(recNo)("ModDate"))
                                Dim strChar As String = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True) '日本の年号を表示する
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                                'カレンダー
                                Select Case dtmDate.ToString("gg", ci)
                                    Case "明治"
                                        strChar = "M"
                                    Case "大正"
                                        strChar = "T"
                                    Case "昭和"
                                        strChar = "S"
                                    Case "平成"
                                        strChar = "H"
                                    Case "令和"
                                        strChar = "R"
                                    Case Else
                                        strChar = ""
                                End Select
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日1").Value = strChar
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日2").Value = CInt(dtmDate.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日3").Value = CInt(dtmDate.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日4").Value = dtmDate.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日5").Value = dtmDate.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日6").Value = dtmDate.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**取引士" & tori & "_後_変更年月日7").Value = dtmDate.ToString("dd", ci).Substring(1, 1)
                            End If
                            '**取引士後
                            dtStaff = clsApp.GetStaffData(Nz(dtData(recNo)("Yobi3"), ""))
                            ' For a licence change, the after side is read from the staff row
                            ' keyed by Yobi3. Its reading and name come from that row, not from
                            ' the change row.
                            If IsDBNull(dtStaff(0)("RegistNumber1")) = False Then
                                Dim red1 As Integer = Nz(dtStaff(0)("RegistNumber1"), "").Length
                                Dim red2 As Integer = Nz(dtStaff(0)("RegistNumber2"), "").Length
                                If red1 = 1 Then
                                    XlsReport1.Cell("**取引士" & tori & "_後_登録番号1").Value = 0
                                    ' With a one-character RegistNumber1 the whole value goes into
                                    ' box 2, which is the same as its first character.
                                    XlsReport1.Cell("**取引士" & tori & "_後_登録番号2").Value = Nz(dtStaff(0)("RegistNumber1"), "")

                                ElseIf red1 = 2 Then
                                    XlsReport1.Cell("**取引士" & tori & "_後_登録番号1").Value = Nz(dtStaff(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & tori & "_後_登録番号2").Value = Nz(dtStaff(0)("RegistNumber1"), "").Substring(1, 1)
                                End If
                                Select Case red2
                                    Case 6
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号7").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_後_登録番号8").Value = Nz(dtStaff(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                XlsReport1.Cell("**取引士" & tori & "_後_登録番号9").Value = Nz(dtStaff(0)("RegistNumber3"), "")
                            End If

                            XlsReport1.Cell("**取引士" & tori & "_後_フリガナ").Value = Nz(dtStaff(0)("StaffKana"), "")
                            XlsReport1.Cell("**取引士" & tori & "_後_氏名").Value = Nz(dtStaff(0)("NM"), "")
                            ' The birthday is formatted as on the name-change side. For example,
                            ' 平成 era year 2, month 11, day 20 gives "H2年11月20日".
                            If IsDBNull(dtStaff(0)("Birthday")) = False Then
                                Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtStaff(0)("Birthday"))
                                Dim strChar As String = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True) '日本の年号を表示する
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                                'カレンダー
                                Select Case dtmDate.ToString("gg", ci)
                                    Case "明治"
                                        strChar = "M"
                                    Case "大正"
                                        strChar = "T"
                                    Case "昭和"
                                        strChar = "S"
                                    Case "平成"
                                        strChar = "H"
                                    Case "令和"
                                        strChar = "R"
                                    Case Else
                                        strChar = ""
                                End Select
                                XlsReport1.Cell("**取引士" & tori & "_後_生年月日").Value = strChar & CInt(dtmDate.ToString("yy", ci)) & "年" & dtmDate.ToString("MM", ci) & "月" & dtmDate.ToString("dd", ci) & "日"
                            End If
                        End If
                        ' The two Note tests are separate Ifs, not an If and Else. A value such as
                        ' 0 or 3 runs the after block first and then this before block, filling
                        ' both halves of the same slot.
                        If Val(Nz(dtData(recNo)("Note"), "")) <> 1 Then
                            ' The before side is read from a second staff row keyed by Yobi2, held
                            ' in its own view so the after-side row in dtStaff stays as it was.
                            dtMenkyoView = clsApp.GetStaffData(Nz(dtData(recNo)("Yobi2"), ""))
                            ' EntryDate comes from the change row, not from the staff row, and
                            ' fills the before-side date boxes. A null leaves them as the template
                            ' has them.
                            If IsDBNull(dtData(recNo)("EntryDate")) = False Then
                                Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtData(recNo)("EntryDate"))
                                Dim strChar As String = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True) '日本の年号を表示する
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                                'カレンダー
                                Select Case dtmDate.ToString("gg", ci)
                                    Case "明治"
                                        strChar = "M"
                                    Case "大正"
                                        strChar = "T"
                                    Case "昭和"
                                        strChar = "S"
                                    Case "平成"
                                        strChar = "H"
                                    Case "令和"
                                        strChar = "R"
                                    Case Else
                                        strChar = ""
                                End Select
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日1").Value = strChar
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日2").Value = CInt(dtmDate.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日3").Value = CInt(dtmDate.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日4").Value = dtmDate.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日5").Value = dtmDate.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日6").Value = dtmDate.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**取引士" & tori & "_前_変更年月日7").Value = dtmDate.ToString("dd", ci).Substring(1, 1)
                            End If

                            ' dtMenkyoView(0) needs the Yobi2 lookup to return a row, and an empty
                            ' result throws into the Catch. The packing matches the after side but
                            ' reads this second staff row.
                            If IsDBNull(dtMenkyoView(0)("RegistNumber1")) = False Then
                                Dim red1 As Integer = Nz(dtMenkyoView(0)("RegistNumber1"), "").Length
                                Dim red2 As Integer = Nz(dtMenkyoView(0)("RegistNumber2"), "").Length
                                If red1 = 1 Then
                                    XlsReport1.Cell("**取引士" & tori & "_前_登録番号1").Value = 0
                                    XlsReport1.Cell("**取引士" & tori & "_前_登録番号2").Value = Nz(dtMenkyoView(0)("RegistNumber1"), "")

                                ElseIf red1 = 2 Then
                                    XlsReport1.Cell("**取引士" & tori & "_前_登録番号1").Value = Nz(dtMenkyoView(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**取引士" & tori & "_前_登録番号2").Value = Nz(dtMenkyoView(0)("RegistNumber1"), "").Substring(1, 1)
                                End If
                                Select Case red2
                                    Case 6
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号7").Value = 0
                                        XlsReport1.Cell("**取引士" & tori & "_前_登録番号8").Value = Nz(dtMenkyoView(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                XlsReport1.Cell("**取引士" & tori & "_前_登録番号9").Value = Nz(dtMenkyoView(0)("RegistNumber3"), "")
                            End If

                            ' The before-side reading and name come from this second staff row,
                            ' where the name-change branch takes them from the change row. Nulls
                            ' leave the cells blank.
                            XlsReport1.Cell("**取引士" & tori & "_前_フリガナ").Value = Nz(dtMenkyoView(0)("StaffKana"), "")
                            XlsReport1.Cell("**取引士" & tori & "_前_氏名").Value = Nz(dtMenkyoView(0)("NM"), "")

                            If IsDBNull(dtMenkyoView(0)("Birthday")) = False Then
                                Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtMenkyoView(0)("Birthday"))
                                Dim strChar As String = String.Empty
                                Dim ci As New System.Globalization.CultureInfo("ja-JP", True) '日本の年号を表示する
                                ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                                'カレンダー
                                Select Case dtmDate.ToString("gg", ci)
                                    Case "明治"
                                        strChar = "M"
                                    Case "大正"
                                        strChar = "T"
                                    Case "昭和"
                                        strChar = "S"
                                    Case "平成"
                                        strChar = "H"
                                    Case "令和"
                                        strChar = "R"
                                    Case Else
                                        strChar = ""
                                End Select
                                XlsReport1.Cell("**取引士" & tori & "_前_生年月日").Value = strChar & CInt(dtmDate.ToString("yy", ci)) & "年" & dtmDate.ToString("MM", ci) & "月" & dtmDate.ToString("dd", ci) & "日"
                            End If
                        End If
                        ' A licence-change row always takes a slot, whichever halves Note
                        ' selected.
                        tori = tori + 1
                    End If
                Next
            End Using
            ' This closes the last page. With no printable rows, that is the first page, holding
            ' only the header.
            blnReportOpen = False
            ' blnReportOpen was cleared just above, so if either End call here throws, Finally
            ' doesn't call it a second time.
            XlsReport1.Page.End()
            ' Report.End runs after the last Page.End, and ErrorNo is read only after both have
            ' run.
            XlsReport1.Report.End()

            ' objDocument is assigned only when VB-Report finished without error. On every other
            ' path the caller's reference stays as passed in.
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.None Then
                ' The caller receives the VB-Report document through the ByRef parameter.
                objDocument = XlsReport1.Document
                Return True
            Else
                ' A VB-Report error gives False without a call to gErrMsg. An exception, by
                ' contrast, is reported in the Catch.
                Return False
            End If

        Catch ex As Exception
            ' Any exception, including an empty office or staff lookup or a non-numeric Yobi1,
            ' is reported through gErrMsg. The method then returns False with no document.
            Call gErrMsg("clsPrintDocment - PrintXlsB04_12", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' gErrMsg receives the method name and the stack trace. The return value is fixed
            ' before Finally runs, and Finally then ends the page and report if they are still
            ' open.
            Return False
        Finally
            ' Finally runs on every exit. After the normal close the flag is False and nothing
            ' happens. After the cancel return or an exception it is True, and the open page and
            ' report are ended here.
            If blnReportOpen Then
                ' The page is ended before the report, the same order as the normal close.
                XlsReport1.Page.End()
                XlsReport1.Report.End()
            End If
        End Try
    End Function

End Class
