Option Strict Off
Option Explicit On 

Partial Public Class clsPrintDocment
    Inherits Object

    ''' <summary>
    ''' Fills the employee-change notification template for document lngID and returns the
    ''' VB-Report document through objDocument for preview or printing. It returns True only
    ''' when the report finishes with ErrorNo 0. Cancellation, a report error or any exception
    ''' gives False.
    ''' </summary>
    Public Function PrintXlsB03_12_2(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        ' i indexes the rows of objview in the main loop. The per-character loops further down use
        ' their own j, so i stays fixed for the whole body of one record.
        Dim i As Integer

        ' objview holds the records fetched for lngID, and every branch of the loop reads its
        ' fields through row i.
        Dim objview As System.Data.DataView
        ' objview2 holds a staff row. In a type 4 record it serves both sides of the form, and in
        ' a type 9 record it serves only the after side. It is reassigned for each record that
        ' reaches a staff lookup.
        Dim objview2 As System.Data.DataView
        ' objview3 is used only by type 9 records, for the before-side staff row looked up by
        ' Yobi2.
        Dim objview3 As System.Data.DataView

        '事務所1
        Dim office1OLD As Integer = 0
        ' intPageCounter starts at 0, so the break test fails for the first printed record. It
        ' persists across both record types, so a type 4 record followed by a type 9 record shares
        ' the same paging.
        Dim intPageCounter As Integer = 0


        ' Everything from choosing the template to handing back the document runs inside this Try.
        ' An exception at any step therefore reaches the single Catch below.
        Try

            'プレビュー対応------------------------
            Dim aryPreView As New ArrayList
            'アクティブページの記録
            Dim aryPage As New ArrayList

            '部数の適応
            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies
            'プレビュー対応------------------------

            '検索結果作成対応 ここから
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            '検索結果作成対応 ここまで

            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' When a user layout name is set, it replaces the default template path entirely.
            ' It is used as given, with no ".xls" appended.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                'ユーザー設定ファイルパス
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' Report.Start and Report.File come only after XlsReport1.FileName has been chosen
            ' above. Report.End near the end of the method closes what Report.Start opens here.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            ' The first page is opened from Sheet1 before any record is read. This is why the
            ' first printed record does not trigger a break.
            XlsReport1.Page.Start("Sheet1", "1")

            '位置調整対応（引数にクラスモジュール名を追加）
            Using cls As New clsApplication
                ' Margins are looked up by strFileName, the base template name, even when a user
                ' layout path replaced the file above. The extra parentheses make VB pass the
                ' lookup result as a value rather than by reference. This clsApplication instance
                ' is disposed as soon as the margins are applied.
                Call setMargin((cls.GetTBDocData(strFileName)))
            End Using


            ' The header for lngCompanyCD goes onto the opening page here. The same call with the
            ' same arguments follows every later Page.Start, so each page gets its header before
            ' any record cells are filled.
            Call Print_HeaderB03_12(lngCompanyCD, 2)

            '------------------------------------------------------
            'データ取得
            Using clsApp As New clsApplication
                ' clsApp stays alive for the whole loop because each record also needs office and
                ' staff lookups through it. Rows are processed in the order the returned DataView
                ' holds them, and that order decides which record lands on which page.
                objview = clsApp.GetDocData(lngID)

                ' Cancellation is checked only once, after the data is fetched and before any
                ' record is written. In that case the function returns False and objDocument
                ' is not assigned.
                If gPrintCancel Then
                    ' Leaving here still disposes clsApp through the Using block, and the caller
                    ' sees False, the same as for any other failure.
                    PrintXlsB03_12_2 = False
                    Exit Function
                End If

                ' If the result is empty, the loop is skipped and the report still has a
                ' single page holding only the header.
                For i = 0 To objview.Count - 1
                    Dim data As String = Nz(objview(i)("Modtype"), "")
                    ' Modtype is compared as text, so only the exact strings "4" and "9" select a
                    ' branch. A value such as "04" falls to Case Else.
                    Select Case data

                        Case "4" '使用人
                            ' Yobi5 is compared as a number under Option Strict Off. Type 4
                            ' records with any other value print nothing and never trigger a
                            ' page break.
                            If Val(Nz(objview(i)("Yobi5"), "")) = 3 Then
                                ' And binds tighter than Or here, and office1OLD is only ever
                                ' 0 in this method, so the office comparison never decides
                                ' anything. A new page starts exactly when an earlier printed
                                ' record left a positive Yobi1 in intPageCounter. The first
                                ' record therefore lands on the page opened before the loop,
                                ' and each later record gets its own page. And and Or do not
                                ' short-circuit, so CDbl still runs on Yobi1 every time. A
                                ' Yobi1 that does not convert to a number throws, and the
                                ' whole run ends in the Catch with False.
                                If intPageCounter > 0 Or (office1OLD <> CDbl(Nz(objview(i)("Yobi1"), ""))) And office1OLD > 0 Then

                                    ' Ending the page and starting a new one from Sheet1 gives
                                    ' a fresh copy of the template. Margins and the header
                                    ' therefore have to be applied again before the record's
                                    ' cells are filled.
                                    XlsReport1.Page.End()
                                    XlsReport1.Page.Start("Sheet1", "1")
                                    ' After a break the margins are fetched through the loop's
                                    ' clsApp rather than a new clsApplication, using the same
                                    ' strFileName key as the opening page.
                                    Call setMargin((clsApp.GetTBDocData(strFileName)))

                                    Call Print_HeaderB03_12(lngCompanyCD, 2)
                                    ' intPageCounter holds the office ID of the last printed
                                    ' record, and only its sign matters to the next break
                                    ' test. A record whose Yobi1 is 0 leaves it at 0, so the
                                    ' following record is written onto the same page and
                                    ' overwrites the same cells.
                                    intPageCounter = CInt(Nz(objview(i)("Yobi1"), ""))
                                    office1OLD = 0
                                Else
                                    ' Example: take records whose Yobi1 values are 12, 15 and 15,
                                    ' in that order. The first finds the counter at 0, stays on
                                    ' the opening page and sets it to 12. The second sees 12,
                                    ' starts page two and sets 15. The third sees 15 and starts
                                    ' page three. When a record does share a page with the one
                                    ' before, any cell it does not write, such as the trailing
                                    ' cells of a shorter kana, keeps the earlier record's value.
                                    intPageCounter = CInt(Nz(objview(i)("Yobi1"), ""))

                                End If

                                Dim objview5 As System.Data.DataView
                                ' Only row 0 of the office lookup is read. An office with no
                                ' row makes objview5(0) throw, which ends the whole run in the
                                ' Catch with False rather than skipping the record.
                                objview5 = clsApp.GetOfficeData(CInt(objview(i)("Yobi1")))

                                ' A true CentralOfficeFlg prints 1 in the office-type cell;
                                ' false prints 2.
                                If CType(objview5(0)("CentralOfficeFlg"), Boolean) Then
                                    XlsReport1.Cell("**事務所の別").Value = "1"
                                Else
                                    ' The flag passes through CType to Boolean, where a nonzero
                                    ' number counts as true. A DBNull flag throws before either
                                    ' branch runs.
                                    XlsReport1.Cell("**事務所の別").Value = "2"
                                End If
                                ' The office name is rewritten for every printed record, so when
                                ' two records share a page the later record's office is the one
                                ' that shows.
                                XlsReport1.Cell("**事務所の名称").Value = Nz(objview5(0)("OfficeNM"), "")
                                ' Type 4 records mark the change category as 2, whereas change
                                ' notices of type 9 mark it as 1.
                                XlsReport1.Cell("**使用人_変更区分").Value = "2"

                                ' ModDate fills the after change-date cells and EntryDate
                                ' fills the before change-date cells. A null date leaves its
                                ' seven cells untouched.
                                If Not IsDBNull(objview(i)("ModDate")) Then
                                    ' The IsDBNull test above keeps a null out of this conversion.
                                    ' The returned value becomes a Date implicitly under Option
                                    ' Strict Off, so a value that is not a date throws and ends
                                    ' the run in the Catch.
                                    Dim dt As Date = mclsCP.gvarNullToEmpty(objview(i)("ModDate"))
                                    ' DT1 holds the one-letter era mark, and exactly one Case
                                    ' below assigns it.
                                    Dim DT1 As String = String.Empty

                                    ' JapaneseCalendar must be assigned to the culture's
                                    ' DateTimeFormat so that "gg" and "yy" give the era name
                                    ' and era year rather than Gregorian values. ja-JP accepts
                                    ' it as one of its optional calendars.
                                    Dim japaneseCalender As New System.Globalization.CultureInfo("ja-JP", True)
                                    ' A fresh culture and calendar are built for each date block,
                                    ' so no formatting state carries over from one field or record
                                    ' to the next.
                                    japaneseCalender.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                    ' The era name from the Japanese calendar becomes a single
                                    ' letter for the era cell. An era not listed here leaves
                                    ' that cell empty, while the year, month and day digits
                                    ' are still written.
                                    Select Case dt.ToString("gg", japaneseCalender)

                                        Case "明治"
                                            DT1 = "M"

                                        Case "大正"
                                            DT1 = "T"
                                        Case "昭和"
                                            DT1 = "S"
                                        Case "平成"
                                            DT1 = "H"
                                        Case "令和"
                                            DT1 = "R"
                                        Case Else
                                            DT1 = ""
                                    End Select

                                    ' The era letter is written as text, and it is written even
                                    ' when it is empty for an unlisted era.
                                    XlsReport1.Cell("**使用人_後_変更年月日1").Value = DT1

                                    ' "yy" is the two-digit year within the era, and "MM" and
                                    ' "dd" are zero-padded, so every Substring has two
                                    ' characters to take. For example, 2019-05-01 gives R, 0,
                                    ' 1, "0", "5", "0", "1". The year digits are stored as
                                    ' numbers through CInt, while the month and day digits
                                    ' stay text.
                                    XlsReport1.Cell("**使用人_後_変更年月日2").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_後_変更年月日3").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(1, 1))

                                    ' The month and day digits keep their leading zero as text, so
                                    ' March prints 0 and 3 rather than a lone 3.
                                    XlsReport1.Cell("**使用人_後_変更年月日4").Value = dt.ToString("MM", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日5").Value = dt.ToString("MM", japaneseCalender).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日6").Value = dt.ToString("dd", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日7").Value = dt.ToString("dd", japaneseCalender).Substring(1, 1)
                                End If

                                ' EntryDate goes through the same era conversion as ModDate but
                                ' lands on the before side. For example, 2008-07-09 is 平成 20 and
                                ' prints H, 2, 0, 0, 7, 0, 9.
                                If Not IsDBNull(objview(i)("EntryDate")) Then
                                    Dim dt1 As Date = mclsCP.gvarNullToEmpty(objview(i)("EntryDate"))
                                    Dim DT2 As String = String.Empty

                                    ' This block builds its own culture instance,
                                    ' japaneseCalender1, separate from the one used for ModDate.
                                    Dim japaneseCalender1 As New System.Globalization.CultureInfo("ja-JP", True)
                                    japaneseCalender1.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                    Select Case dt1.ToString("gg", japaneseCalender1)

                                        Case "明治"
                                            DT2 = "M"

                                        Case "大正"
                                            DT2 = "T"
                                        Case "昭和"
                                            DT2 = "S"
                                        Case "平成"
                                            DT2 = "H"
                                        Case "令和"
                                            DT2 = "R"
                                        Case Else
                                            DT2 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_前_変更年月日1").Value = DT2

                                    ' As on the after side, the two era-year digits are stored as
                                    ' integers, while the month and day remain text.
                                    XlsReport1.Cell("**使用人_前_変更年月日2").Value = CInt(dt1.ToString("yy", japaneseCalender1).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_前_変更年月日3").Value = CInt(dt1.ToString("yy", japaneseCalender1).Substring(1, 1))

                                    XlsReport1.Cell("**使用人_前_変更年月日4").Value = dt1.ToString("MM", japaneseCalender1).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日5").Value = dt1.ToString("MM", japaneseCalender1).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日6").Value = dt1.ToString("dd", japaneseCalender1).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日7").Value = dt1.ToString("dd", japaneseCalender1).Substring(1, 1)

                                End If

                                ' Only row 0 of the staff lookup is read. A missing staff row
                                ' throws, and the run ends in the Catch with False.
                                objview2 = clsApp.GetStaffData(Nz(objview(i)("Yobi2"), ""))

                                ' Yobi7 is written to both the after and the before role-code
                                ' cells from the same value. One character is padded with a
                                ' leading "0", and any other length leaves the cells
                                ' untouched.
                                If Not IsDBNull(objview(i)("Yobi7")) Then
                                    ' For example, a Yobi7 of 5 prints 0 and 5, and a Yobi7 of 12
                                    ' prints 1 and 2.
                                    If Nz(objview(i)("Yobi7"), "").Length = 1 Then
                                        XlsReport1.Cell("**使用人_後_役名コード1").Value = "0"
                                        XlsReport1.Cell("**使用人_後_役名コード2").Value = Nz(objview(i)("Yobi7"), "")
                                    ElseIf Nz(objview(i)("Yobi7"), "").Length = 2 Then
                                        XlsReport1.Cell("**使用人_後_役名コード1").Value = Nz(objview(i)("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_後_役名コード2").Value = Nz(objview(i)("Yobi7"), "").Substring(1, 1)
                                    End If

                                End If

                                ' In a type 4 record, the after and before registration
                                ' numbers both come from the same staff row, so the two sides
                                ' print identical numbers.
                                If Not IsDBNull(objview2(0)("RegistNumber1")) Then


                                    ' Only RegistNumber1 is tested for DBNull. RegistNumber2 and
                                    ' RegistNumber3 are read whenever RegistNumber1 has a value,
                                    ' and a staff row without RegistNumber1 leaves every
                                    ' registration cell on this side untouched.
                                    Dim intkey1 As Integer = Nz(objview2(0)("RegistNumber1"), "").Length
                                    Dim intkey2 As Integer = Nz(objview2(0)("RegistNumber2"), "").Length


                                    ' RegistNumber1 takes two cells and is padded with a
                                    ' leading 0 when it has one character, so "7" prints as 0
                                    ' and 7. Any other length leaves both cells untouched.
                                    If intkey1 = 1 Then
                                        ' The padding here is the integer 0, while the digit
                                        ' beside it is a one-character string.
                                        XlsReport1.Cell("**使用人_後_登録番号1").Value = 0
                                        XlsReport1.Cell("**使用人_後_登録番号2").Value = Nz(objview2(0)("RegistNumber1"), "").Substring(0, 1)

                                    ElseIf intkey1 = 2 Then
                                        XlsReport1.Cell("**使用人_後_登録番号1").Value = Nz(objview2(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_後_登録番号2").Value = Nz(objview2(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' RegistNumber2 is right-aligned into the six cells 3 to
                                    ' 8, with numeric 0 filling the unused leading cells. For
                                    ' example, "4521" prints as 0, 0, 4, 5, 2, 1. A length of
                                    ' 0 or above 6 writes no cell in this range, so those
                                    ' cells keep whatever the template holds.
                                    Select Case intkey2
                                        Case 6
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(5, 1)

                                        ' For example, a five-character RegistNumber2 of 81234
                                        ' prints 0, 8, 1, 2, 3, 4.
                                        Case 5
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(4, 1)

                                        Case 4
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)


                                        ' With three characters, such as 907, the six cells read
                                        ' 0, 0, 0, 9, 0, 7.
                                        Case 3
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)


                                        Case 2
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)


                                        ' A single character fills only the last of the six cells,
                                        ' with five zeros ahead of it.
                                        Case 1
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)

                                    End Select

                                    ' RegistNumber3 goes into a single cell as it is, without
                                    ' being split.
                                    XlsReport1.Cell("**使用人_後_登録番号9").Value = Nz(objview2(0)("RegistNumber3"), "")
                                End If


                                ' In a type 4 record the after-side kana comes from the record's
                                ' Yobi4, not from the staff row.
                                If Not IsDBNull(objview(i)("Yobi4")) Then
                                    Dim MystaffKana As String
                                    MystaffKana = Nz(objview(i)("Yobi4"), "")

                                    ' Each character goes into its own cell, at offset j from
                                    ' the named cell. The first 20 characters start at フリガナ1,
                                    ' and the rest continue from フリガナ21 at offset 0. For
                                    ' example, a 25-character kana fills 20 cells from フリガナ1
                                    ' and 5 cells from フリガナ21.
                                    If MystaffKana.Length <= 20 Then
                                        ' An empty kana runs no iterations and writes nothing. A
                                        ' kana of exactly 20 characters takes this branch and
                                        ' fills offsets 0 to 19 from フリガナ1.
                                        For j As Integer = 0 To MystaffKana.Length - 1
                                            XlsReport1.Cell("**使用人_後_フリガナ1", j, 0).Value = MystaffKana(j)
                                        Next
                                    ElseIf MystaffKana.Length > 20 Then
                                        For j As Integer = 0 To 19
                                            XlsReport1.Cell("**使用人_後_フリガナ1", j, 0).Value = MystaffKana(j)

                                        Next

                                        ' This loop has no upper bound of its own. A 45-character
                                        ' kana therefore writes 25 cells from フリガナ21, at offsets 0
                                        ' to 24.
                                        For j As Integer = 20 To MystaffKana.Length - 1
                                            XlsReport1.Cell("**使用人_後_フリガナ21", j - 20, 0).Value = MystaffKana(j)
                                        Next



                                    End If

                                End If

                                ' AftMod supplies the after-side name in a type 4 record, while
                                ' BefMod supplies the before-side name further down.
                                If Not IsDBNull(objview(i)("AftMod")) Then
                                    Dim MystaffNm As String
                                    MystaffNm = Nz(objview(i)("AftMod"), "")

                                    ' The name is split the same way as the kana: 20
                                    ' characters from 氏名1, and the remainder from 氏名21.
                                    If MystaffNm.Length <= 20 Then
                                        For j As Integer = 0 To MystaffNm.Length - 1
                                            XlsReport1.Cell("**使用人_後_氏名1", j, 0).Value = MystaffNm(j)
                                        Next
                                    ElseIf MystaffNm.Length > 20 Then
                                        For j As Integer = 0 To 19
                                            XlsReport1.Cell("**使用人_後_氏名1", j, 0).Value = MystaffNm(j)

                                        Next

                                        ' For example, a 23-character name fills offsets 0 to 19
                                        ' from 氏名1 and offsets 0 to 2 from 氏名21.
                                        For j As Integer = 20 To MystaffNm.Length - 1
                                            XlsReport1.Cell("**使用人_後_氏名21", j - 20, 0).Value = MystaffNm(j)
                                        Next


                                    End If

                                End If
                                ' Both birthday blocks in a type 4 record read the same staff
                                ' Birthday, so the after and before dates always match.
                                If Not IsDBNull(objview2(0)("Birthday")) Then
                                    ' The birthday is taken from the staff row looked up by Yobi2,
                                    ' not from the record. For example, 1975-11-03 is 昭和 50 and
                                    ' prints S, 5, 0, 1, 1, 0, 3.
                                    Dim dt As Date = mclsCP.gvarNullToEmpty(objview2(0)("Birthday"))
                                    Dim DT2 As String = String.Empty

                                    Dim japaneseCalender As New System.Globalization.CultureInfo("ja-JP", True)
                                    japaneseCalender.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                    ' This era mapping is one of eight identical Select Case
                                    ' blocks in the method. Adding or renaming an era means
                                    ' changing every copy.
                                    Select Case dt.ToString("gg", japaneseCalender)

                                        Case "明治"
                                            DT2 = "M"

                                        Case "大正"
                                            DT2 = "T"
                                        Case "昭和"
                                            DT2 = "S"
                                        Case "平成"
                                            DT2 = "H"
                                        Case "令和"
                                            DT2 = "R"
                                        Case Else
                                            DT2 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_後_生年月日1").Value = DT2

                                    XlsReport1.Cell("**使用人_後_生年月日2").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_後_生年月日3").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(1, 1))

                                    XlsReport1.Cell("**使用人_後_生年月日4").Value = dt.ToString("MM", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日5").Value = dt.ToString("MM", japaneseCalender).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日6").Value = dt.ToString("dd", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日7").Value = dt.ToString("dd", japaneseCalender).Substring(1, 1)

                                End If

                                If Not IsDBNull(objview(i)("Yobi7")) Then
                                    If Nz(objview(i)("Yobi7"), "").Length = 1 Then
                                        XlsReport1.Cell("**使用人_前_役名コード1").Value = "0"
                                        XlsReport1.Cell("**使用人_前_役名コード2").Value = Nz(objview(i)("Yobi7"), "")
                                    ElseIf Nz(objview(i)("Yobi7"), "").Length = 2 Then
                                        XlsReport1.Cell("**使用人_前_役名コード1").Value = Nz(objview(i)("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_前_役名コード2").Value = Nz(objview(i)("Yobi7"), "").Substring(1, 1)
                                    End If

                                End If

                                If Not IsDBNull(objview2(0)("RegistNumber1")) Then


                                    Dim intkey1 As Integer = Nz(objview2(0)("RegistNumber1"), "").Length
                                    Dim intkey2 As Integer = Nz(objview2(0)("RegistNumber2"), "").Length


                                    If intkey1 = 1 Then
                                        XlsReport1.Cell("**使用人_前_登録番号1").Value = 0
                                        XlsReport1.Cell("**使用人_前_登録番号2").Value = Nz(objview2(0)("RegistNumber1"), "").Substring(0, 1)

                                    ElseIf intkey1 = 2 Then
                                        XlsReport1.Cell("**使用人_前_登録番号1").Value = Nz(objview2(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_前_登録番号2").Value = Nz(objview2(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    Select Case intkey2
                                        Case 6
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(5, 1)

                                        Case 5
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(4, 1)

                                        Case 4
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)


                                        Case 3
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)


                                        Case 2
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)


                                        Case 1
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)

                                    End Select

                                    XlsReport1.Cell("**使用人_前_登録番号9").Value = Nz(objview2(0)("RegistNumber3"), "")
                                End If

                                ' The before-side kana and name each go into a single cell,
                                ' unlike the after side, which is spread one character per
                                ' cell.
                                XlsReport1.Cell("**使用人_前_フリガナ").Value = Nz(objview(i)("Yobi3"), "")
                                ' BefMod is written whole into one cell, so a long before-side
                                ' name is not split at 20 characters the way AftMod is.
                                XlsReport1.Cell("**使用人_前_氏名").Value = Nz(objview(i)("BefMod"), "")

                                If Not IsDBNull(objview2(0)("Birthday")) Then
                                    Dim dt As Date = mclsCP.gvarNullToEmpty(objview2(0)("Birthday"))
                                    Dim DT2 As String = String.Empty

                                    Dim japaneseCalender As New System.Globalization.CultureInfo("ja-JP", True)
                                    japaneseCalender.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                    Select Case dt.ToString("gg", japaneseCalender)

                                        Case "明治"
                                            DT2 = "M"

                                        Case "大正"
                                            DT2 = "T"
                                        Case "昭和"
                                            DT2 = "S"
                                        Case "平成"
                                            DT2 = "H"
                                        Case "令和"
                                            DT2 = "R"
                                        Case Else
                                            DT2 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_前_生年月日1").Value = DT2

                                    XlsReport1.Cell("**使用人_前_生年月日2").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_前_生年月日3").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(1, 1))

                                    XlsReport1.Cell("**使用人_前_生年月日4").Value = dt.ToString("MM", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日5").Value = dt.ToString("MM", japaneseCalender).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日6").Value = dt.ToString("dd", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日7").Value = dt.ToString("dd", japaneseCalender).Substring(1, 1)

                                End If


                            End If

                        ' Change notices of type 9 are printed with no Yobi5 filter and use
                        ' the same page-break test as type 4.
                        Case "9" '変更の届出
                            ' The break test runs before Note is examined, so Note never affects
                            ' paging.
                            If intPageCounter > 0 Or (office1OLD <> CDbl(Nz(objview(i)("Yobi1"), ""))) And office1OLD > 0 Then

                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                Call setMargin((clsApp.GetTBDocData(strFileName)))

                                Call Print_HeaderB03_12(lngCompanyCD, 2)
                                ' As in the type 4 branch, the office ID becomes the counter. A
                                ' type 9 record with a positive Yobi1 therefore pushes the next
                                ' printed record of either type onto a new page.
                                intPageCounter = CInt(Nz(objview(i)("Yobi1"), ""))
                                office1OLD = 0
                            Else
                                intPageCounter = CInt(Nz(objview(i)("Yobi1"), ""))

                            End If

                            Dim objview5 As System.Data.DataView
                            ' The office lookup works as in type 4: the raw Yobi1 goes through
                            ' CInt, and only row 0 is read.
                            objview5 = clsApp.GetOfficeData(CInt(objview(i)("Yobi1")))

                            If CType(objview5(0)("CentralOfficeFlg"), Boolean) Then
                                XlsReport1.Cell("**事務所の別").Value = "1"
                            Else
                                XlsReport1.Cell("**事務所の別").Value = "2"
                            End If
                            XlsReport1.Cell("**事務所の名称").Value = Nz(objview5(0)("OfficeNM"), "")
                            XlsReport1.Cell("**使用人_変更区分").Value = "1"


                            ' Note selects which half of the form a change notice fills. Note
                            ' 1 fills only the after side, Note 2 fills only the before side,
                            ' and any other value fills both. For example, Note = 2 skips this
                            ' block and runs only the block guarded by Note <> 1 below. The
                            ' comparison is numeric under Option Strict Off, so the text "2"
                            ' matches 2.
                            If Val(Nz(objview(i)("Note"), "")) <> 2 Then

                                ' ModDate fills the after change-date cells only when Note is not
                                ' 2.
                                If Not IsDBNull(objview(i)("ModDate")) Then
                                    Dim dt As Date = mclsCP.gvarNullToEmpty(objview(i)("ModDate"))
                                    Dim DT1 As String = String.Empty

                                    Dim japaneseCalender As New System.Globalization.CultureInfo("ja-JP", True)
                                    japaneseCalender.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                    Select Case dt.ToString("gg", japaneseCalender)

                                        Case "明治"
                                            DT1 = "M"

                                        Case "大正"
                                            DT1 = "T"
                                        Case "昭和"
                                            DT1 = "S"
                                        Case "平成"
                                            DT1 = "H"
                                        Case "令和"
                                            DT1 = "R"
                                        Case Else
                                            DT1 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_後_変更年月日1").Value = DT1

                                    XlsReport1.Cell("**使用人_後_変更年月日2").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_後_変更年月日3").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(1, 1))

                                    XlsReport1.Cell("**使用人_後_変更年月日4").Value = dt.ToString("MM", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日5").Value = dt.ToString("MM", japaneseCalender).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日6").Value = dt.ToString("dd", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_変更年月日7").Value = dt.ToString("dd", japaneseCalender).Substring(1, 1)
                                End If

                                ' EntryDate fills before-side cells but sits inside the Note <> 2
                                ' block. A Note 1 record therefore still prints the before change
                                ' date, and a Note 2 record prints neither change date.
                                If Not IsDBNull(objview(i)("EntryDate")) Then
                                    Dim dt1 As Date = mclsCP.gvarNullToEmpty(objview(i)("EntryDate"))
                                    Dim DT2 As String = String.Empty

                                    Dim japaneseCalender1 As New System.Globalization.CultureInfo("ja-JP", True)
                                    japaneseCalender1.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                    Select Case dt1.ToString("gg", japaneseCalender1)

                                        Case "明治"
                                            DT2 = "M"

                                        Case "大正"
                                            DT2 = "T"
                                        Case "昭和"
                                            DT2 = "S"
                                        Case "平成"
                                            DT2 = "H"
                                        Case "令和"
                                            DT2 = "R"
                                        Case Else
                                            DT2 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_前_変更年月日1").Value = DT2

                                    XlsReport1.Cell("**使用人_前_変更年月日2").Value = CInt(dt1.ToString("yy", japaneseCalender1).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_前_変更年月日3").Value = CInt(dt1.ToString("yy", japaneseCalender1).Substring(1, 1))

                                    XlsReport1.Cell("**使用人_前_変更年月日4").Value = dt1.ToString("MM", japaneseCalender1).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日5").Value = dt1.ToString("MM", japaneseCalender1).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日6").Value = dt1.ToString("dd", japaneseCalender1).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_変更年月日7").Value = dt1.ToString("dd", japaneseCalender1).Substring(1, 1)

                                End If


                                ' In a change notice the after-side staff row is looked up by
                                ' Yobi3 and the before-side row by Yobi2. In a type 4 record,
                                ' by contrast, Yobi2 supplies the staff row for both sides and
                                ' Yobi3 is printed as the before kana.
                                objview2 = clsApp.GetStaffData(Nz(objview(i)("Yobi3"), ""))

                                ' If the Yobi3 lookup returns no row, objview2(0) throws here and
                                ' the run ends in the Catch.
                                If Not IsDBNull(objview2(0)("RegistNumber1")) Then


                                    Dim intkey1 As Integer = Nz(objview2(0)("RegistNumber1"), "").Length
                                    Dim intkey2 As Integer = Nz(objview2(0)("RegistNumber2"), "").Length


                                    If intkey1 = 1 Then
                                        XlsReport1.Cell("**使用人_後_登録番号1").Value = 0
                                        ' Unlike the type 4 branch, the single character is
                                        ' written as the whole RegistNumber1 string rather than
                                        ' through Substring. This gives the same one character.
                                        XlsReport1.Cell("**使用人_後_登録番号2").Value = Nz(objview2(0)("RegistNumber1"), "")

                                    ElseIf intkey1 = 2 Then
                                        XlsReport1.Cell("**使用人_後_登録番号1").Value = Nz(objview2(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_後_登録番号2").Value = Nz(objview2(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    Select Case intkey2
                                        Case 6
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(5, 1)

                                        Case 5
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(4, 1)

                                        Case 4
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(3, 1)


                                        Case 3
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(2, 1)


                                        Case 2
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(1, 1)


                                        Case 1
                                            XlsReport1.Cell("**使用人_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**使用人_後_登録番号8").Value = Nz(objview2(0)("RegistNumber2"), "").Substring(0, 1)

                                    End Select

                                    XlsReport1.Cell("**使用人_後_登録番号9").Value = Nz(objview2(0)("RegistNumber3"), "")
                                End If

                                ' The after-side kana and name come from the Yobi3 staff row's
                                ' StaffKana and NM. Type 4 takes them from the record's Yobi4 and
                                ' AftMod instead.
                                If Not IsDBNull(objview2(0)("StaffKana")) Then
                                    Dim MystaffKana As String
                                    MystaffKana = Nz(objview2(0)("StaffKana"), "")

                                    If MystaffKana.Length <= 20 Then
                                        For j As Integer = 0 To MystaffKana.Length - 1
                                            XlsReport1.Cell("**使用人_後_フリガナ1", j, 0).Value = MystaffKana(j)
                                        Next
                                    ElseIf MystaffKana.Length > 20 Then
                                        For j As Integer = 0 To 19
                                            XlsReport1.Cell("**使用人_後_フリガナ1", j, 0).Value = MystaffKana(j)

                                        Next

                                        For j As Integer = 20 To MystaffKana.Length - 1
                                            XlsReport1.Cell("**使用人_後_フリガナ21", j - 20, 0).Value = MystaffKana(j)
                                        Next


                                    End If

                                End If

                                ' NM uses the same 20-character split as StaffKana above.
                                If Not IsDBNull(objview2(0)("NM")) Then
                                    Dim MystaffNm As String
                                    MystaffNm = Nz(objview2(0)("NM"), "")

                                    If MystaffNm.Length <= 20 Then
                                        For j As Integer = 0 To MystaffNm.Length - 1
                                            XlsReport1.Cell("**使用人_後_氏名1", j, 0).Value = MystaffNm(j)
                                        Next
                                    ElseIf MystaffNm.Length > 20 Then
                                        For j As Integer = 0 To 19
                                            XlsReport1.Cell("**使用人_後_氏名1", j, 0).Value = MystaffNm(j)

                                        Next

                                        For j As Integer = 20 To MystaffNm.Length - 1
                                            XlsReport1.Cell("**使用人_後_氏名21", j - 20, 0).Value = MystaffNm(j)
                                        Next

                                    End If
                                End If


                                ' In a change notice the after-side birthday belongs to the Yobi3
                                ' staff row. The two birthdays can therefore differ, unlike in
                                ' type 4.
                                If Not IsDBNull(objview2(0)("Birthday")) Then
                                    Dim dt As Date = mclsCP.gvarNullToEmpty(objview2(0)("Birthday"))
                                    Dim DT2 As String = String.Empty

                                    Dim japaneseCalender As New System.Globalization.CultureInfo("ja-JP", True)
                                    japaneseCalender.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                    Select Case dt.ToString("gg", japaneseCalender)

                                        Case "明治"
                                            DT2 = "M"

                                        Case "大正"
                                            DT2 = "T"
                                        Case "昭和"
                                            DT2 = "S"
                                        Case "平成"
                                            DT2 = "H"
                                        Case "令和"
                                            DT2 = "R"
                                        Case Else
                                            DT2 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_後_生年月日1").Value = DT2

                                    XlsReport1.Cell("**使用人_後_生年月日2").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_後_生年月日3").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(1, 1))

                                    XlsReport1.Cell("**使用人_後_生年月日4").Value = dt.ToString("MM", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日5").Value = dt.ToString("MM", japaneseCalender).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日6").Value = dt.ToString("dd", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_後_生年月日7").Value = dt.ToString("dd", japaneseCalender).Substring(1, 1)

                                End If
                            End If

                            ' This is the counterpart of the Note <> 2 test above. The before
                            ' side is read from the staff row keyed by Yobi2, while the after
                            ' side used Yobi3.
                            If Val(Nz(objview(i)("Note"), "")) <> 1 Then
                                ' If the Yobi2 lookup returns no row, objview3(0) throws below and
                                ' the run ends in the Catch. With Note = 1 this lookup is skipped
                                ' entirely, so no before-side staff row is needed.
                                objview3 = clsApp.GetStaffData(Nz(objview(i)("Yobi2"), ""))

                                If Not IsDBNull(objview3(0)("RegistNumber1")) Then


                                    Dim intkey1 As Integer = Nz(objview3(0)("RegistNumber1"), "").Length
                                    Dim intkey2 As Integer = Nz(objview3(0)("RegistNumber2"), "").Length


                                    If intkey1 = 1 Then
                                        XlsReport1.Cell("**使用人_前_登録番号1").Value = 0
                                        ' As in the after-side block, a one-character
                                        ' RegistNumber1 is written whole.
                                        XlsReport1.Cell("**使用人_前_登録番号2").Value = Nz(objview3(0)("RegistNumber1"), "")

                                    ElseIf intkey1 = 2 Then
                                        XlsReport1.Cell("**使用人_前_登録番号1").Value = Nz(objview3(0)("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**使用人_前_登録番号2").Value = Nz(objview3(0)("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    Select Case intkey2
                                        Case 6
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(5, 1)

                                        Case 5
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(4, 1)

                                        Case 4
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(3, 1)

                                        Case 3
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(2, 1)

                                        Case 2
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(1, 1)

                                        Case 1
                                            XlsReport1.Cell("**使用人_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**使用人_前_登録番号8").Value = Nz(objview3(0)("RegistNumber2"), "").Substring(0, 1)

                                    End Select

                                    XlsReport1.Cell("**使用人_前_登録番号9").Value = Nz(objview3(0)("RegistNumber3"), "")
                                End If


                                ' StaffKana and NM from the before-side staff row each go into a
                                ' single cell, matching how type 4 writes its before side.
                                XlsReport1.Cell("**使用人_前_フリガナ").Value = Nz(objview3(0)("StaffKana"), "")
                                XlsReport1.Cell("**使用人_前_氏名").Value = Nz(objview3(0)("NM"), "")

                                ' For example, a before-side birthday of 2001-02-28 is 平成 13 and
                                ' prints H, 1, 3, 0, 2, 2, 8.
                                If Not IsDBNull(objview3(0)("Birthday")) Then
                                    Dim dt As Date = mclsCP.gvarNullToEmpty(objview3(0)("Birthday"))
                                    Dim DT2 As String = String.Empty

                                    Dim japaneseCalender As New System.Globalization.CultureInfo("ja-JP", True)
                                    japaneseCalender.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()


                                    Select Case dt.ToString("gg", japaneseCalender)

                                        Case "明治"
                                            DT2 = "M"

                                        Case "大正"
                                            DT2 = "T"
                                        Case "昭和"
                                            DT2 = "S"
                                        Case "平成"
                                            DT2 = "H"
                                        Case "令和"
                                            DT2 = "R"
                                        Case Else
                                            DT2 = ""
                                    End Select

                                    XlsReport1.Cell("**使用人_前_生年月日1").Value = DT2

                                    XlsReport1.Cell("**使用人_前_生年月日2").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(0, 1))
                                    XlsReport1.Cell("**使用人_前_生年月日3").Value = CInt(dt.ToString("yy", japaneseCalender).Substring(1, 1))

                                    XlsReport1.Cell("**使用人_前_生年月日4").Value = dt.ToString("MM", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日5").Value = dt.ToString("MM", japaneseCalender).Substring(1, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日6").Value = dt.ToString("dd", japaneseCalender).Substring(0, 1)
                                    XlsReport1.Cell("**使用人_前_生年月日7").Value = dt.ToString("dd", japaneseCalender).Substring(1, 1)
                                End If

                            End If


                        ' Records of any other Modtype are ignored and add no page.
                        Case Else

                    End Select

                Next

            End Using

            '------------------------------------------------------

            'プレビューの場合はドキュメントを返す
            XlsReport1.Page.End()

            ' ErrorNo is read only after both the final Page.End and Report.End have run.
            XlsReport1.Report.End()


            ' The document is handed to objDocument only when ErrorNo is 0. On failure, the
            ' caller's argument keeps its previous value.
            If XlsReport1.ErrorNo = 0 Then
                ' objDocument is ByRef, so this assignment replaces the caller's variable with the
                ' finished document.
                objDocument = XlsReport1.Document
                PrintXlsB03_12_2 = True
            Else
                PrintXlsB03_12_2 = False
            End If

        Catch ex As Exception
            ' Any exception, including the row and conversion failures noted above, is logged
            ' and turns into False, and objDocument is not assigned.
            gErrMsg("clsPrintDocment - PrintXlsB03_12_2", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' Only the stack trace is passed to gErrMsg. The method does not rethrow and returns
            ' normally with False.
            PrintXlsB03_12_2 = False
            Exit Function
        Finally
        End Try

    End Function

End Class
