' Fills an Excel report template with one company's asset and liability figures and hands back the
' finished document through objDocument. PrintXlsA15 opens the template on Sheet1, applies
' margins, and reads a data view for the company through clsApplication. It then writes an
' era-style date and, from the view's first row, each price with its summary text into named
' cells, and closes the page and report. The shared objects gPrtOption, gPrintCancel and
' XlsReport1 carry the settings, the cancel request and the open report between calls. The
' blnReportOpen flag tells the Finally block whether the page and report still need closing.
Option Strict Off
Option Explicit On

Imports AdvanceSoftware.VBReport8
Imports MultiColumnCC
Imports GrapeCity.Win.MultiRow

Partial Public Class clsPrintDocment

#Region "TA80 学校法人帳簿 　A15　建設資金収支計算書(土地関係)"
    '****************************************************************************************************
    '関数名：Function PrintXlsA15(ByRef objDocument As Document, lngCompanyCD As Long, _
    '                            ByVal strFileName As String, lngID As Long) As Boolean
    '機能　：TA80 学校法人帳簿 　A15　建設資金収支計算書(土地関係)
    '引数　：ByRef objDocument As VBReport8.Document - 作成したオブジェクト返し
    '引数　: lngCompanyCD - 会社CD
    '戻り値：True = 成功 False = 失敗
    '****************************************************************************************************
    Function PrintXlsA15(ByRef objDocument As AdvanceSoftware.VBReport8.Document, lngCompanyCD As Long, _
                   ByVal strFileName As String, lngID As Long) As Boolean

        Dim cnnDB As New OleDb.OleDbConnection
        Dim daoDB As New OleDb.OleDbDataAdapter

        Dim sqlDB As String = String.Empty
        Dim dtsFortune As New DataSet
        Dim dtsTKS As New DataSet
        Dim dtsTBDoc As New DataSet
        Dim dtsFMDoc As New DataSet
        Dim dtvFortune As DataView
        Dim blnReportOpen As Boolean = False

        Try
            Dim arrSection As New ArrayList
            Dim arrSubTitle As New ArrayList

            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' A pending proxy flag is reset on the shared options object, so later reports that
            ' read gPrtOption see it cleared. The If gives the same result as assigning False
            ' without the test.
            If gPrtOption.blnProxyApply Then
                gPrtOption.blnProxyApply = False
            End If

            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' Start, File and Page.Start must run before any Cell write. The flag is set only
            ' after all three have returned, so the Finally block never closes a page that did not
            ' open.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", CStr(1))
            blnReportOpen = True

            '詳細情報の取得
            Using clsAP = New clsApplication
                ' Margins come from the document settings stored under the same file name and are
                ' applied before any cell is filled.
                Call setMargin(clsAP.GetTBDocData(strFileName))
                ' Only the first row of this view is read below, and every price column in it is
                ' expected to hold a number.
                dtvFortune = clsAP.GetFortuneData(lngCompanyCD)

                ' Exit Function inside the Try still runs the Finally block, which ends the page
                ' and report because blnReportOpen is True, and the Using block disposes clsAP.
                ' objDocument keeps whatever the caller passed.
                If gPrintCancel = True Then
                    '印刷キャンセルの場合中止
                    PrintXlsA15 = False
                    Exit Function
                End If

                ' A ja-JP culture whose calendar is the JapaneseCalendar makes the "gg" format
                ' give the era name and "yy" the year within that era instead of the Gregorian
                ' year.
                Dim jpCalendar As New System.Globalization.CultureInfo("ja-JP", True)
                jpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                '作成年月
                If dateAddDate <> Nothing Then
                    XlsReport1.Cell("**元号").Value = gPrtOption.dateAddDate.ToString("gg", jpCalendar)
                    ' CInt drops the leading zero of the two-digit era year, so a formatted "05"
                    ' is written as the number 5.
                    XlsReport1.Cell("**年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", jpCalendar))
                    XlsReport1.Cell("**月").Value = gPrtOption.dateAddDate.Month
                    XlsReport1.Cell("**日").Value = gPrtOption.dateAddDate.Day
                End If

                '符号印刷判定項目
                If dtvFortune.Count > 0 Then
                    '資産項目
                    Dim intA1 As Long = CLng(dtvFortune.Item(0).Item("CashDepositPrice"))
                    If intA1 <> 0 Then
                        ' Val turns the Long into a Double before formatting, which keeps every
                        ' digit for amounts below about 9×10^15.
                        XlsReport1.Cell("**資産_現金").Value = Format(Val(intA1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**資産_現金").Value = ""
                    End If
                    ' A summary of up to 15 characters goes into the first summary cell only, and
                    ' the second cell keeps the template's content. A longer one is split, so a
                    ' 20-character summary puts characters 1–15 in cell 1 and the remaining 5 in
                    ' cell 2, with no limit on the second part. A DBNull summary leaves both cells
                    ' untouched.
                    If Not IsDBNull(dtvFortune.Item(0).Item("CashDepositSummary")) Then
                        ' Nz runs only after the DBNull test has passed, so its "" fallback does
                        ' not come into play here.
                        Dim strA1 As String = Nz(dtvFortune.Item(0).Item("CashDepositSummary"), "")
                        If strA1.Length <= 15 Then
                            XlsReport1.Cell("**資産_現金摘要1").Value = strA1
                        Else
                            XlsReport1.Cell("**資産_現金摘要1").Value = strA1.Substring(0, 15)
                            XlsReport1.Cell("**資産_現金摘要2").Value = strA1.Substring(15)
                        End If
                    End If
                    Dim intB1 As Long = CLng(dtvFortune.Item(0).Item("SecuritiesPrice"))
                    If intB1 <> 0 Then
                        XlsReport1.Cell("**資産_証券").Value = Format(Val(intB1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**資産_証券").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("SecuritiesSummary")) Then
                        Dim strB1 As String = Nz(dtvFortune.Item(0).Item("SecuritiesSummary"), "")
                        If strB1.Length <= 15 Then
                            XlsReport1.Cell("**資産_証券摘要1").Value = strB1
                        Else
                            XlsReport1.Cell("**資産_証券摘要1").Value = strB1.Substring(0, 15)
                            XlsReport1.Cell("**資産_証券摘要2").Value = strB1.Substring(15)
                        End If
                    End If
                    Dim intC1 As Long = CLng(dtvFortune.Item(0).Item("AccountsReceivablePrice"))
                    If intC1 <> 0 Then
                        XlsReport1.Cell("**資産_未収入金").Value = Format(Val(intC1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**資産_未収入金").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("AccountsReceivableSummary")) Then
                        Dim strC1 As String = Nz(dtvFortune.Item(0).Item("AccountsReceivableSummary"), "")
                        If strC1.Length <= 15 Then
                            XlsReport1.Cell("**資産_未収入金摘要1").Value = strC1
                        Else
                            XlsReport1.Cell("**資産_未収入金摘要1").Value = strC1.Substring(0, 15)
                            XlsReport1.Cell("**資産_未収入金摘要2").Value = strC1.Substring(15)
                        End If
                    End If
                    ' Land is one of the eight asset items, and like the others it counts toward
                    ' the asset total whether or not its own cell was blanked for being zero.
                    Dim intD1 As Long = CLng(dtvFortune.Item(0).Item("LandPrice"))
                    If intD1 <> 0 Then
                        XlsReport1.Cell("**資産_土地").Value = Format(Val(intD1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**資産_土地").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("LandSummary")) Then
                        Dim strD1 As String = Nz(dtvFortune.Item(0).Item("LandSummary"), "")
                        If strD1.Length <= 15 Then
                            XlsReport1.Cell("**資産_土地摘要1").Value = strD1
                        Else
                            XlsReport1.Cell("**資産_土地摘要1").Value = strD1.Substring(0, 15)
                            XlsReport1.Cell("**資産_土地摘要2").Value = strD1.Substring(15)
                        End If
                    End If
                    Dim intE1 As Long = CLng(dtvFortune.Item(0).Item("BuildingPrice"))
                    If intE1 <> 0 Then
                        XlsReport1.Cell("**資産_建物").Value = Format(Val(intE1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**資産_建物").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("BuildingSummary")) Then
                        Dim strE1 As String = Nz(dtvFortune.Item(0).Item("BuildingSummary"), "")
                        If strE1.Length <= 15 Then
                            XlsReport1.Cell("**資産_建物摘要1").Value = strE1
                        Else
                            XlsReport1.Cell("**資産_建物摘要1").Value = strE1.Substring(0, 15)
                            XlsReport1.Cell("**資産_建物摘要2").Value = strE1.Substring(15)
                        End If
                    End If
                    Dim intF1 As Long = CLng(dtvFortune.Item(0).Item("FixturesPrice"))
                    If intF1 <> 0 Then
                        XlsReport1.Cell("**資産_備品").Value = Format(Val(intF1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**資産_備品").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("FixturesSummary")) Then
                        Dim strF1 As String = Nz(dtvFortune.Item(0).Item("FixturesSummary"), "")
                        If strF1.Length <= 15 Then
                            XlsReport1.Cell("**資産_備品摘要1").Value = strF1
                        Else
                            XlsReport1.Cell("**資産_備品摘要1").Value = strF1.Substring(0, 15)
                            XlsReport1.Cell("**資産_備品摘要2").Value = strF1.Substring(15)
                        End If
                    End If
                    Dim intG1 As Long = CLng(dtvFortune.Item(0).Item("RightPrice"))
                    If intG1 <> 0 Then
                        XlsReport1.Cell("**資産_権利").Value = Format(Val(intG1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**資産_権利").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("RightSummary")) Then
                        Dim strG1 As String = Nz(dtvFortune.Item(0).Item("RightSummary"), "")
                        If strG1.Length <= 15 Then
                            XlsReport1.Cell("**資産_権利摘要1").Value = strG1
                        Else
                            XlsReport1.Cell("**資産_権利摘要1").Value = strG1.Substring(0, 15)
                            XlsReport1.Cell("**資産_権利摘要2").Value = strG1.Substring(15)
                        End If
                    End If
                    ' The asset "other" item reads the OtherPrice and OtherSummary columns. The
                    ' liability "other" item reads different columns with a 2 suffix, further
                    ' down.
                    Dim intH1 As Long = CLng(dtvFortune.Item(0).Item("OtherPrice"))
                    If intH1 <> 0 Then
                        XlsReport1.Cell("**資産_その他").Value = Format(Val(intH1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**資産_その他").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("OtherSummary")) Then
                        Dim strH1 As String = Nz(dtvFortune.Item(0).Item("OtherSummary"), "")
                        If strH1.Length <= 15 Then
                            XlsReport1.Cell("**資産_その他摘要1").Value = strH1
                        Else
                            XlsReport1.Cell("**資産_その他摘要1").Value = strH1.Substring(0, 15)
                            XlsReport1.Cell("**資産_その他摘要2").Value = strH1.Substring(15)
                        End If
                    End If
                    ' The eight assets are summed as Long. The total is written only when it is
                    ' above zero, so a zero or negative sum leaves the template's own cell content.
                    Dim intAA1 As Long = intA1 + intB1 + intC1 + intD1 + intE1 + intF1 + intG1 + intH1
                    If intAA1 > 0 Then
                        XlsReport1.Cell("**資産_計").Value = Format(Val(intAA1), "#,###") & "円"
                    End If
                    '負債項目
                    Dim intI1 As Long = CLng(dtvFortune.Item(0).Item("LoanPrice"))
                    If intI1 <> 0 Then
                        XlsReport1.Cell("**負債_借入金").Value = Format(Val(intI1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**負債_借入金").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("LoanSummary")) Then
                        Dim strI1 As String = Nz(dtvFortune.Item(0).Item("LoanSummary"), "")
                        If strI1.Length <= 15 Then
                            XlsReport1.Cell("**負債_借入金摘要1").Value = strI1
                        Else
                            XlsReport1.Cell("**負債_借入金摘要1").Value = strI1.Substring(0, 15)
                            XlsReport1.Cell("**負債_借入金摘要2").Value = strI1.Substring(15)
                        End If
                    End If
                    Dim intJ1 As Long = CLng(dtvFortune.Item(0).Item("AccountsPayablePrice"))
                    If intJ1 <> 0 Then
                        XlsReport1.Cell("**負債_未払金").Value = Format(Val(intJ1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**負債_未払金").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("AccountsPayableSummary")) Then
                        Dim strJ1 As String = Nz(dtvFortune.Item(0).Item("AccountsPayableSummary"), "")
                        If strJ1.Length <= 15 Then
                            XlsReport1.Cell("**負債_未払金摘要1").Value = strJ1
                        Else
                            XlsReport1.Cell("**負債_未払金摘要1").Value = strJ1.Substring(0, 15)
                            XlsReport1.Cell("**負債_未払金摘要2").Value = strJ1.Substring(15)
                        End If
                    End If
                    Dim intK1 As Long = CLng(dtvFortune.Item(0).Item("DepositPrice"))
                    If intK1 <> 0 Then
                        XlsReport1.Cell("**負債_預り金").Value = Format(Val(intK1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**負債_預り金").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("DepositSummary")) Then
                        Dim strK1 As String = Nz(dtvFortune.Item(0).Item("DepositSummary"), "")
                        If strK1.Length <= 15 Then
                            XlsReport1.Cell("**負債_預り金摘要1").Value = strK1
                        Else
                            XlsReport1.Cell("**負債_預り金摘要1").Value = strK1.Substring(0, 15)
                            XlsReport1.Cell("**負債_預り金摘要2").Value = strK1.Substring(15)
                        End If
                    End If
                    Dim intL1 As Long = CLng(dtvFortune.Item(0).Item("AdvancePaymentPrice"))
                    If intL1 <> 0 Then
                        XlsReport1.Cell("**負債_前受金").Value = Format(Val(intL1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**負債_前受金").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("AdvancePaymentSummary")) Then
                        Dim strL1 As String = Nz(dtvFortune.Item(0).Item("AdvancePaymentSummary"), "")
                        If strL1.Length <= 15 Then
                            XlsReport1.Cell("**負債_前受金摘要1").Value = strL1
                        Else
                            XlsReport1.Cell("**負債_前受金摘要1").Value = strL1.Substring(0, 15)
                            XlsReport1.Cell("**負債_前受金摘要2").Value = strL1.Substring(15)
                        End If
                    End If
                    Dim intM1 As Long = CLng(dtvFortune.Item(0).Item("OtherPrice2"))
                    If intM1 <> 0 Then
                        XlsReport1.Cell("**負債_その他").Value = Format(Val(intM1), "#,###") & "円"
                    Else
                        XlsReport1.Cell("**負債_その他").Value = ""
                    End If
                    If Not IsDBNull(dtvFortune.Item(0).Item("OtherSummary2")) Then
                        Dim strM1 As String = Nz(dtvFortune.Item(0).Item("OtherSummary2"), "")
                        If strM1.Length <= 15 Then
                            XlsReport1.Cell("**負債_その他摘要1").Value = strM1
                        Else
                            XlsReport1.Cell("**負債_その他摘要1").Value = strM1.Substring(0, 15)
                            XlsReport1.Cell("**負債_その他摘要2").Value = strM1.Substring(15)
                        End If
                    End If
                    ' The liability total covers the five liability items and follows the same
                    ' rule as the asset total: it is written only when positive.
                    Dim intMM1 As Long = intI1 + intJ1 + intK1 + intL1 + intM1
                    If intMM1 > 0 Then
                        XlsReport1.Cell("**負債_計").Value = Format(Val(intMM1), "#,###") & "円"
                    End If
                End If
            End Using

            ' The flag is cleared before Page.End and Report.End are called. If either one throws,
            ' the Finally block then does not call them a second time.
            blnReportOpen = False
            XlsReport1.Page.End()
            XlsReport1.Report.End()
            ' The report is treated as successful only when the report component shows no error
            ' after closing. Only then is objDocument replaced with the generated document, so on
            ' False the caller keeps its original reference.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                PrintXlsA15 = True
            Else
                PrintXlsA15 = False
            End If

        Catch ex As Exception
            ' Any exception is logged with its stack trace and turned into a False result. This
            ' includes a DBNull or non-numeric price in CLng. objDocument is then left as the
            ' caller passed it.
            gErrMsg("clsPrintDocment - PrintXlsA15", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' The error helper is called with the resume-next mode and the stack trace only, and
            ' the method itself always returns False from here.
            PrintXlsA15 = False
        Finally
            ' On the normal path the flag is already False at this point. It is still True only
            ' after the cancel exit, or after an exception thrown while the page was open, and in
            ' those cases the page and report are closed here.
            If blnReportOpen Then
                XlsReport1.Page.End()
                XlsReport1.Report.End()
            End If
        End Try

    End Function
#End Region

End Class
