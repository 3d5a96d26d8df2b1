' Writes a work-type breakdown block, numbered cell_cnt, into XlsReport1 from one DataSub row.
' Flags on the first DataMain row decide whether it shows one, two or three year columns, and a
' total row with top borders is then appended. TKin_Chk formats each amount cell. GetFiscalTerm
' separately turns six start/end column pairs into month counts in a caller-supplied array.
' gPrtOption.lngPrefCD is shared state that picks the label and border variants.
Imports GrapeCity.Win.MultiRow
Imports System.Data
Imports CASTCommon
Imports ExcelAccess


Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Draws nothing when every TUWorkType1..4 of row Rec is zero or null. TULast1YearOnly takes
    ''' precedence over GekihenFlgKankoudk. k records how many Tulong slots (2, 4 or 6) the totals
    ''' loop must fill: one total and one 元請 total per year shown.
    ''' </summary>
    Private Sub PrtTumiage(ByVal DataMain As DataView, ByVal DataSub As DataView, ByVal Rec As Integer, ByVal cell_cnt As Integer)
        Dim boolGenfu = False
        ' Only indices 1 to 6 are used and slot 0 stays empty. Odd slots hold the sum of
        ' TULast{n}Year1..4 and even slots hold the matching Motouke sum, for n = 1, 2, 3.
        Dim Tulong(6) As Int64
        Dim i As Integer, j As Integer, k As Integer

        ' j is the output row inside the block and advances only for work types that are present.
        ' Present types are therefore packed without gaps, and j ends on the row used for the
        ' total.
        j = 1

        ' Any nonzero work-type code is enough to print the block, because the DBNullToInt result
        ' is used as a Boolean.
        For i = 1 To 4
            If DBNullToInt(DataSub(Rec)("TUWorkType" & i)) Then
                boolGenfu = True
                Exit For
            End If
        Next

        If boolGenfu Then

            ' Year headers use column offsets 10 and 20 for the second and third year, with the
            ' oldest year in the leftmost column.
            If DataMain(0)("TULast1YearOnly") Then
                XlsReport1.Cell("**工事" & cell_cnt & "内訳").Value = "内訳"
                XlsReport1.Cell("**工事" & cell_cnt & "元請内訳").Value = "内訳"
                ' Prefecture code 22 gets the extra 審査対象営業年度 labels in all three layouts.
                If gPrtOption.lngPrefCD = 22 Then
                    XlsReport1.Cell("**工事" & cell_cnt & "審査対象営業年度").Value = "審査対象営業年度"
                    XlsReport1.Cell("**工事" & cell_cnt & "審査対象営業年度元請").Value = "審査対象営業年度"
                End If
                k = 2
            Else
                If DataMain(0)("GekihenFlgKankoudk") = True Then
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳").Value = "直３の内訳"
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", 10).Value = "直２の内訳"
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", 20).Value = "直１の内訳"
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳").Value = "直３の内訳"
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 10).Value = "直２の内訳"
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 20).Value = "直１の内訳"
                    If gPrtOption.lngPrefCD = 22 Then
                        XlsReport1.Cell("**工事" & cell_cnt & "審査対象営業年度").Value = "審査対象営業年度"
                        XlsReport1.Cell("**工事" & cell_cnt & "審査対象営業年度元請").Value = "審査対象営業年度"
                    End If
                    k = 6
                Else
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳").Value = "直２の内訳"
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", 10).Value = "直１の内訳"
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳").Value = "直２の内訳"
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 10).Value = "直１の内訳"
                    If gPrtOption.lngPrefCD = 22 Then
                        XlsReport1.Cell("**工事" & cell_cnt & "審査対象営業年度").Value = "審査対象営業年度"
                        XlsReport1.Cell("**工事" & cell_cnt & "審査対象営業年度元請").Value = "審査対象営業年度"
                    End If
                    k = 4
                End If
            End If

            ' This is a second pass over the same four slots, writing each present type's short
            ' name and its amounts on row j.
            For i = 1 To 4
                If DBNullToInt(DataSub(Rec)("TUWorkType" & i)) Then
                    ' Example: if only TUWorkType2 and TUWorkType4 are set, they print on rows 1
                    ' and 2 and the total lands on row 3.
                    XlsReport1.Cell("**工事" & cell_cnt & "業種略", , j).Value = GetWorkTypeNM(DataSub(Rec)("TUWorkType" & i), 1, False)
                    XlsReport1.Cell("**工事" & cell_cnt & "元請業種略", , j).Value = GetWorkTypeNM(DataSub(Rec)("TUWorkType" & i), 1, False)
                    ' The same flag checks as the header section decide which year column goes to
                    ' which offset, so each amount sits under its matching header.
                    If DataMain(0)("TULast1YearOnly") Then
                        XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Value = TKin_Chk(DataSub(Rec)("TULast1Year" & i))
                        XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Value = TKin_Chk(DataSub(Rec)("TULast1YearMotouke" & i))
                    Else
                        If DataMain(0)("GekihenFlgKankoudk") = True Then
                            XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Value = TKin_Chk(DataSub(Rec)("TULast3Year" & i))
                            XlsReport1.Cell("**工事" & cell_cnt & "内訳", 10, j).Value = TKin_Chk(DataSub(Rec)("TULast2Year" & i))
                            XlsReport1.Cell("**工事" & cell_cnt & "内訳", 20, j).Value = TKin_Chk(DataSub(Rec)("TULast1Year" & i))
                            XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Value = TKin_Chk(DataSub(Rec)("TULast3YearMotouke" & i))
                            XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 10, j).Value = TKin_Chk(DataSub(Rec)("TULast2YearMotouke" & i))
                            XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 20, j).Value = TKin_Chk(DataSub(Rec)("TULast1YearMotouke" & i))
                        Else
                            XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Value = TKin_Chk(DataSub(Rec)("TULast2Year" & i))
                            XlsReport1.Cell("**工事" & cell_cnt & "内訳", 10, j).Value = TKin_Chk(DataSub(Rec)("TULast1Year" & i))
                            XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Value = TKin_Chk(DataSub(Rec)("TULast2YearMotouke" & i))
                            XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 10, j).Value = TKin_Chk(DataSub(Rec)("TULast1YearMotouke" & i))
                        End If
                    End If
                    j += 1
                End If
            Next

            ' Index trace: odd i uses year i\2+1 (1→1, 3→2, 5→3) and even i uses year i\2 (2→1,
            ' 4→2, 6→3). All four work-type slots are summed, including ones skipped above because
            ' their type code is zero.
            For i = 1 To k
                If (i Mod 2) Then
                    Tulong(i) = DBNullToDec(DataSub(Rec)("TULast" & (i \ 2 + 1) & "Year1")) + DBNullToDec(DataSub(Rec)("TULast" & (i \ 2 + 1) & "Year2")) + DBNullToDec(DataSub(Rec)("TULast" & (i \ 2 + 1) & "Year3")) + DBNullToDec(DataSub(Rec)("TULast" & (i \ 2 + 1) & "Year4"))
                Else
                    Tulong(i) = DBNullToDec(DataSub(Rec)("TULast" & (i \ 2) & "YearMotouke1")) + DBNullToDec(DataSub(Rec)("TULast" & (i \ 2) & "YearMotouke2")) + DBNullToDec(DataSub(Rec)("TULast" & (i \ 2) & "YearMotouke3")) + DBNullToDec(DataSub(Rec)("TULast" & (i \ 2) & "YearMotouke4"))
                End If
            Next

            XlsReport1.Cell("**工事" & cell_cnt & "業種略", , j).Value = "合計"
            XlsReport1.Cell("**工事" & cell_cnt & "元請業種略", , j).Value = "合計"

            ' Draws a top border across two fixed column ranges on sheet row intX + j to mark off
            ' the total row. Code 43 draws no borders here or below. Example: code 22 with
            ' cell_cnt 2 and j 3 gives row 48, so the ranges are DA48:EO48 and EP48:GD48.
            Select Case gPrtOption.lngPrefCD
                Case 22
                    Dim intX As Integer = 0
                    ' cell_cnt is compared with string literals through implicit conversion. A
                    ' value outside 1 to 4 leaves intX at 0, so the border goes on row j.
                    Select Case cell_cnt
                        Case "1"
                            intX = 32
                        Case "2"
                            intX = 45
                        Case "3"
                            intX = 58
                        Case "4"
                            intX = 71
                    End Select

                    XlsReport1.Cell("DA" & intX + j & ":EO" & intX + j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                    XlsReport1.Cell("EP" & intX + j & ":GD" & intX + j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                Case 43
                Case Else
                    Dim intX As Integer = 0
                    Select Case cell_cnt
                        Case "1"
                            intX = 35
                        Case "2"
                            intX = 47
                        Case "3"
                            intX = 59
                        Case "4"
                            intX = 71
                    End Select

                    XlsReport1.Cell("DA" & intX + j & ":EO" & intX + j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                    XlsReport1.Cell("EP" & intX + j & ":GD" & intX + j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
            End Select

            ' Totals follow the header order: Tulong(5) and (6) are the third year back, (3) and
            ' (4) the second, and (1) and (2) the latest.
            If DataMain(0)("TULast1YearOnly") Then
                XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Value = Format(Tulong(1), "#,##0")
                XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Value = Format(Tulong(2), "#,##0")
                ' The total cells themselves also get a top border, except for code 43.
                If gPrtOption.lngPrefCD <> 43 Then
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                End If
            Else
                If DataMain(0)("GekihenFlgKankoudk") = True Then
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Value = Format(Tulong(5), "#,##0")
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", 10, j).Value = Format(Tulong(3), "#,##0")
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", 20, j).Value = Format(Tulong(1), "#,##0")
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Value = Format(Tulong(6), "#,##0")
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 10, j).Value = Format(Tulong(4), "#,##0")
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 20, j).Value = Format(Tulong(2), "#,##0")
                    If gPrtOption.lngPrefCD <> 43 Then
                        XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                        XlsReport1.Cell("**工事" & cell_cnt & "内訳", 10, j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                        XlsReport1.Cell("**工事" & cell_cnt & "内訳", 20, j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                        XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                        XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 10, j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                        XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 20, j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                    End If
                Else
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Value = Format(Tulong(3), "#,##0")
                    XlsReport1.Cell("**工事" & cell_cnt & "内訳", 10, j).Value = Format(Tulong(1), "#,##0")
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Value = Format(Tulong(4), "#,##0")
                    XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 10, j).Value = Format(Tulong(2), "#,##0")
                    If gPrtOption.lngPrefCD <> 43 Then
                        XlsReport1.Cell("**工事" & cell_cnt & "内訳", , j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                        XlsReport1.Cell("**工事" & cell_cnt & "内訳", 10, j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                        XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", , j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                        XlsReport1.Cell("**工事" & cell_cnt & "元請内訳", 10, j).Attr.LineTop(CType(16777216, AdvanceSoftware.VBReport8.BorderStyle), CType(1879048200, AdvanceSoftware.VBReport8.xlColor))
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns the amount with thousands separators as a string, so 1234567 becomes "1,234,567".
    ''' Zero or null gives the integer 0 instead, so the cell shows 0. The return type is Object
    ''' because none is declared.
    ''' </summary>
    Private Function TKin_Chk(ByVal Chk_Data As Object)

        If DBNullToInt(Chk_Data) <> 0 Then
            TKin_Chk = Format(Chk_Data, "#,##0")
        Else
            TKin_Chk = 0
        End If

    End Function

    ''' <summary>
    ''' lngFiscalTerm must hold at least six elements. Index 0 is the current term (KKFrom to KKTo),
    ''' and indices 1 to 5 are successive earlier terms taken from the Zenki column pairs.
    ''' </summary>
    Public Sub GetFiscalTerm(ByRef lngFiscalTerm() As Long, ByVal DataMain As DataView)
        ' Second index 1 holds the start and 2 holds the end, while 0 is unused. The elements are
        ' Object so that DBNull can be stored and tested below.
        Dim dateKikan(5, 2)
        Dim boolOmitEOMKessan(5) As Boolean

        dateKikan(0, 1) = DataMain(0)("KKFrom")
        dateKikan(0, 2) = DataMain(0)("KKTo")
        dateKikan(1, 1) = DataMain(0)("Zenki1")
        dateKikan(1, 2) = DataMain(0)("Zenki2")
        dateKikan(2, 1) = DataMain(0)("ZZenki1")
        dateKikan(2, 2) = DataMain(0)("ZZenki2")
        dateKikan(3, 1) = DataMain(0)("ZZZenki1")
        dateKikan(3, 2) = DataMain(0)("ZZZenki2")
        dateKikan(4, 1) = DataMain(0)("ZZZZenki1")
        dateKikan(4, 2) = DataMain(0)("ZZZZenki2")
        dateKikan(5, 1) = DataMain(0)("ZZZZZenki1")
        dateKikan(5, 2) = DataMain(0)("ZZZZZenki2")
        ' These flags are converted straight to Boolean, so their columns need non-null values.
        boolOmitEOMKessan(0) = DataMain(0)("KonkiOmitEOMKessan")
        boolOmitEOMKessan(1) = DataMain(0)("ZenkiOmitEOMKessan")
        boolOmitEOMKessan(2) = DataMain(0)("ZZenkiOmitEOMKessan")
        boolOmitEOMKessan(3) = DataMain(0)("ZZZenkiOmitEOMKessan")
        boolOmitEOMKessan(4) = DataMain(0)("ZZZZenkiOmitEOMKessan")
        boolOmitEOMKessan(5) = DataMain(0)("ZZZZZenkiOmitEOMKessan")

        For i As Integer = 0 To 5
            ' Both dates must be present; if either one is null, the term counts as 0 months.
            If Not IsDBNull(dateKikan(i, 1)) And Not IsDBNull(dateKikan(i, 2)) Then
                lngFiscalTerm(i) = DateDiff(DateInterval.Month, dateKikan(i, 1), dateKikan(i, 2))                 '増減期間を求める
                ' DateDiff by month counts month boundaries crossed, so a term starting in month 4
                ' and ending in month 3 of the next year gives 11. Unless the omit flag is set,
                ' one is added to make the inclusive count 12.
                If Not boolOmitEOMKessan(i) Then
                    lngFiscalTerm(i) += 1
                End If
            Else
                lngFiscalTerm(i) = 0
            End If
        Next

    End Sub


End Class
