' Builds a work-history form workbook from an Excel template with one or more pages per row of the
' ID table. For each ID it loads that person's history rows and fills the header: diagonal lines
' over checked boxes, address, phone, reading, name, birthday in the Japanese era, job title and
' registration numbers. It then writes each history row into numbered slots. After ten slots the
' page gets its pledge date and name, and a new page starts with the header repeated. Every page
' runs between Report.Start and Report.End on XlsReport1, and the finished document reaches the
' caller only if no error number is set.
Imports AdvanceSoftware.VBReport8
Imports System.Data.OleDb
Imports System.IO
Imports System.Globalization

Partial Public Class clsPrintDocment



    ''' <summary>
    ''' Returns True and sets objDocument only when the report finishes without an error number. It
    ''' returns False on cancellation, on a report error or on any exception. lngID is read through
    ''' its "ID" column, one person per row, and blnCurrent marks the last period as ongoing.
    ''' </summary>
    Public Function PrintXlsA14_11(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, lngID As DataTable, ByVal blnCurrent As Boolean) As Boolean

        Dim cnOLEDB As OleDbConnection = New OleDbConnection()
        Dim daAdapter As OleDbDataAdapter = New OleDbDataAdapter()
        Dim strSQL As String = String.Empty
        Dim dsPrint As DataSet = New DataSet()
        Dim dsBirthday As DataSet = New DataSet()
        Dim dsJobPeriodFrom As DataSet = New DataSet()
        Dim dsJobPeriodTo As DataSet = New DataSet()
        Dim dv As DataView
        Dim dvCity As DataView
        Dim dvLicenseNum As DataView
        Dim i As Integer
        Dim intArr As ArrayList = New ArrayList
        Dim intArrTmp As ArrayList = New ArrayList
        Dim intCopy As Integer = gPrtOption.intPrintCopies
        ' dteNow only decides whether a pledge date is printed, by comparing it with
        ' Date.MinValue; the printed parts are read from gPrtOption.dateAddDate itself.
        Dim dteNow As Date = gPrtOption.dateAddDate
        Dim strWorkCD As String = gPrtOption.strWorkCD
        Dim blnApplicant As Boolean = gPrtOption.blnApplicant
        Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
        Dim lngPrefCD As Long = gPrtOption.lngPrefCD
        Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
        Dim intHistoryPageCount As Integer = 0
        Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
        Dim strLicenseHoldersNM As String = String.Empty
        ' Holds the 1-based history slot to fill next on the current page; reaching 11 means slots
        ' 1 to 10 are used and a new page is needed.
        Dim intHistoryCount As Integer = 1

        Try
            ' Clears the shared proxy-apply option before printing; nothing later in this method
            ' reads it.
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            ' The template path must be set before Report.Start, since File() opens the file named
            ' here.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            '2021/09/27 ユーザー指定ファイルのデフォルト設定 vvvvvvvvvvvvvv Start
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' A user layout replaces the default template, but strFileName is still the key
                ' for the margin data.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            '2021/09/27 ユーザー指定ファイルのデフォルト設定 ^^^^^^^^^^^^^^ End

            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            ' Every printed page comes from "Sheet1" of the template. Each Page.Start is paired
            ' with a Page.End, either at a page break or after the loops.
            XlsReport1.Page.Start("Sheet1", "1")
            ' These drawing settings are made before any AddShape call, so the check-mark lines
            ' below are drawn with a transparent fill and a 1.5 line weight.
            XlsReport1.Cell("").Drawing.FillColor = Drawing.Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' clsApplication serves every lookup (margins, history, city, license holder) and is
            ' disposed once all IDs are printed.
            Using clsApl As New clsApplication

                ' Margins come from the document data for strFileName and are reapplied after
                ' every Page.Start.
                setMargin(clsApl.GetTBDocData(strFileName))
                intHistoryCount = 1
                ' With an empty ID table this loop is skipped, and a single page is still ended
                ' and the report closed.
                For i = 0 To lngID.Rows.Count - 1
                    ' dv(0) supplies all header fields, so a history view with no rows throws here
                    ' and the method ends in the Catch with False.
                    dv = clsApl.GetHistoryData(CInt(lngID.Rows(i)("ID")))
                    ' 中止要求確認
                    If gPrintCancel = True Then
                        ' Cancellation is checked once per ID; returning here leaves the current
                        ' page and report unended.
                        Return False
                    End If

                    'チェックボックス項目
                    intHistoryPageCount = dv.Count
                    ' 【）－２）申請者】
                    If dv(0)("ApplicantFlag") = True Then
                        ' A checked box is shown as a line shape over its cell, using the same
                        ' offsets for every box.
                        XlsReport1.Cell("B6").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                    End If
                    ' 【）－３）役員】
                    If dv(0)("ExecutiveFlg") = True Then
                        XlsReport1.Cell("B7").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                    End If
                    ' 【）－12）支配人】
                    If dv(0)("AdviserFlag") = True Then
                        XlsReport1.Cell("B8").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                    End If
                    ' 【法定代理人】
                    If dv(0)("DecreeNo2ServantFlag") = True Then
                        XlsReport1.Cell("M6").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                    End If
                    If dv(0)("FullTimeTradingChiefFlag") = True Then
                        XlsReport1.Cell("M7").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                    End If
                    ' 【住所】
                    dvCity = clsApl.GetCityCDData(Nz(dv(0)("CityCD"), 0))

                    ' The address is the three prefecture-name parts from the city lookup followed
                    ' by Address1 and Address2. This expects the lookup to return at least one
                    ' row.
                    Dim strAddress As String = Nz(dvCity(0)("PrefName1"), "") & Nz(dvCity(0)("PrefName2"), "") & Nz(dvCity(0)("PrefName3"), "")
                    strAddress = strAddress & Nz(dv(0)("Address1"), "") & Nz(dv(0)("Address2"), "")
                    ' Splits at 38 characters: a 45-character address puts characters 1–38 in 住所1
                    ' and the remaining 7 in 住所2; 38 or fewer leaves 住所2 untouched.
                    If strAddress.Length <= 38 Then
                        XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, strAddress.Length)
                    Else
                        XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, 38)
                        XlsReport1.Cell("**住所2").Value = strAddress.Substring(38)
                    End If
                    ' 【電話番号】
                    XlsReport1.Cell("**電話番号").Value = Nz(dv(0)("Tel"), "")
                    ' 【フリガナ】
                    XlsReport1.Cell("**フリガナ").Value = Nz(dv(0)("StaffKana"), "")
                    ' 【氏名】
                    XlsReport1.Cell("**氏名").Value = Nz(dv(0)("NM"), "")
                    ' 【生年月日】
                    Dim JpCalendar As CultureInfo = New CultureInfo("ja-JP", True)
                    ' With the Japanese calendar, "gg" yields the era name and "yy" the era year.
                    ' CInt drops the leading zero (era year "05" becomes 5), while month and day
                    ' stay two-digit strings.
                    JpCalendar.DateTimeFormat.Calendar = New JapaneseCalendar
                    If Not IsDBNull(dv(0)("Birthday")) Then
                        ' The IsDBNull guard means CDate always receives a real value here.
                        Dim dtmWork As Date = CDate(mclsCP.gvarNullToEmpty(dv(0)("Birthday")))
                        XlsReport1.Cell("**生年月日_元号").Value = dtmWork.ToString("gg", JpCalendar)    '年号
                        XlsReport1.Cell("**生年月日_年").Value = CInt(dtmWork.ToString("yy", JpCalendar))
                        XlsReport1.Cell("**生年月日_月").Value = dtmWork.ToString("MM", JpCalendar)
                        XlsReport1.Cell("**生年月日_日").Value = dtmWork.ToString("dd", JpCalendar)
                    End If
                    ' 【職名】
                    If Nz(dv(0)("JobTitle2"), "") = "" Then
                        XlsReport1.Cell("**職名").Value = Nz(dv(0)("JobTitle"), "")
                    Else
                        ' When a second title exists, both go into the one cell on separate lines.
                        XlsReport1.Cell("**職名").Value = Nz(dv(0)("JobTitle"), "") & vbNewLine & Nz(dv(0)("JobTitle2"), "")
                    End If
                    ' 【登録番号】
                    If Not IsDBNull(dv(0)("RegistNumber1")) Then
                        ' Only numbers up to 65 are looked up, and the holder name is taken from
                        ' the first returned row. strLicenseHoldersNM is declared outside the loop
                        ' and is reused when the header repeats on a continuation page.
                        If dv(0)("RegistNumber1") <= 65 Then
                            dvLicenseNum = clsApl.GetLicenseHoldersNMData(Nz(dv(0)("RegistNumber1"), ""))
                            strLicenseHoldersNM = dvLicenseNum(0)("LicenseHoldersNM")
                            XlsReport1.Cell("**登録番号1").Value = strLicenseHoldersNM
                        End If
                    End If
                    XlsReport1.Cell("**登録番号2").Value = Nz(dv(0)("RegistNumber2"), "")
                    ' History row j goes into slot intHistoryCount. For example, 23 rows fill
                    ' slots 1–10 on page one, 1–10 on page two and 1–3 on page three.
                    For j As Integer = 0 To intHistoryPageCount - 1
                        ' Ten slots are already written, so the page is completed with its pledge
                        ' fields and ended before row j is placed.
                        If intHistoryCount >= 11 Then
                            If dteNow <> Date.MinValue Then
                                ' 【誓約年月日】
                                XlsReport1.Cell("**誓約年月日_元号").Value = gPrtOption.dateAddDate.ToString("gg", JpCalendar)    '年号
                                XlsReport1.Cell("**誓約年月日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", JpCalendar))
                                ' The month and day here are written as plain integers, unlike the
                                ' zero-padded birthday strings.
                                XlsReport1.Cell("**誓約年月日_月").Value = gPrtOption.dateAddDate.Month
                                XlsReport1.Cell("**誓約年月日_日").Value = gPrtOption.dateAddDate.Day
                            End If

                            ' 【誓約氏名】
                            XlsReport1.Cell("**誓約氏名").Value = Nz(dv(0)("NM"), "")

                            XlsReport1.Page.End()
                            XlsReport1.Page.Start("Sheet1", "1")
                            setMargin(clsApl.GetTBDocData(strFileName))

                            'チェックボックス項目
                            ' 【）－２）申請者】
                            If dv(0)("ApplicantFlag") = True Then
                                XlsReport1.Cell("B6").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                            End If
                            ' 【）－３）役員】
                            If dv(0)("ExecutiveFlg") = True Then
                                XlsReport1.Cell("B7").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                            End If
                            ' 【）－12）支配人】
                            If dv(0)("AdviserFlag") = True Then
                                XlsReport1.Cell("B8").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                            End If
                            ' 【法定代理人】
                            If dv(0)("DecreeNo2ServantFlag") = True Then
                                XlsReport1.Cell("M6").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                            End If
                            If dv(0)("FullTimeTradingChiefFlag") = True Then
                                XlsReport1.Cell("M7").Drawing.AddShape(ShapeType.Line, 0.5, 1.5, 5.5, 6.5)
                            End If
                            ' 【住所】
                            dvCity = clsApl.GetCityCDData(Nz(dv(0)("CityCD"), 0))


                            If strAddress.Length <= 38 Then
                                XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, strAddress.Length)
                            Else
                                XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, 38)
                                XlsReport1.Cell("**住所2").Value = strAddress.Substring(38)
                            End If
                            ' 【電話番号】
                            XlsReport1.Cell("**電話番号").Value = Nz(dv(0)("Tel"), "")
                            ' 【フリガナ】
                            XlsReport1.Cell("**フリガナ").Value = Nz(dv(0)("StaffKana"), "")
                            ' 【氏名】
                            XlsReport1.Cell("**氏名").Value = Nz(dv(0)("NM"), "")
                            ' 【生年月日】
                            If Not IsDBNull(dv(0)("Birthday")) Then
                                Dim dtmWork As Date = CDate(mclsCP.gvarNullToEmpty(dv(0)("Birthday")))
                                XlsReport1.Cell("**生年月日_元号").Value = dtmWork.ToString("gg", JpCalendar)    '年号
                                XlsReport1.Cell("**生年月日_年").Value = CInt(dtmWork.ToString("yy", JpCalendar))
                                XlsReport1.Cell("**生年月日_月").Value = dtmWork.ToString("MM", JpCalendar)
                                XlsReport1.Cell("**生年月日_日").Value = dtmWork.ToString("dd", JpCalendar)
                            End If
                            ' 【職名】
                            If Nz(dv(0)("JobTitle2"), "") = "" Then
                                XlsReport1.Cell("**職名").Value = Nz(dv(0)("JobTitle"), "")
                            Else
                                XlsReport1.Cell("**職名").Value = Nz(dv(0)("JobTitle"), "") & vbNewLine & Nz(dv(0)("JobTitle2"), "")
                            End If
                            ' 【登録番号】

                            XlsReport1.Cell("**登録番号1").Value = strLicenseHoldersNM

                            XlsReport1.Cell("**登録番号2").Value = Nz(dv(0)("RegistNumber2"), "")
                            ' The reset makes the pending row j land in slot 1 of the new page.
                            intHistoryCount = 1
                        End If
                        ' 【自1_年】
                        XlsReport1.Cell("**自" & intHistoryCount & "_元号").Value = Nz(dv(j)("PeriodFromNengo"), "")
                        XlsReport1.Cell("**自" & intHistoryCount & "_年").Value = Nz(dv(j)("PeriodFromYear"), "")
                        XlsReport1.Cell("**自" & intHistoryCount & "_月").Value = Nz(dv(j)("PeriodFromMonth"), "")
                        XlsReport1.Cell("**自" & intHistoryCount & "_日").Value = Nz(dv(j)("PeriodFromDay"), "")
                        ' 【至1_年】
                        XlsReport1.Cell("**至" & intHistoryCount & "_元号").Value = Nz(dv(j)("PeriodToNengo"), "")
                        XlsReport1.Cell("**至" & intHistoryCount & "_年").Value = Nz(dv(j)("PeriodToYear"), "")
                        XlsReport1.Cell("**至" & intHistoryCount & "_月").Value = Nz(dv(j)("PeriodToMonth"), "")
                        XlsReport1.Cell("**至" & intHistoryCount & "_日").Value = Nz(dv(j)("PeriodToDay"), "")

                        ' 【職務内容1】
                        Dim strJobDescription As String = Nz(dv(j)("JobDescription"), "")
                        If strJobDescription.Length <= 29 Then
                            XlsReport1.Cell("**職歴" & intHistoryCount & "_職務内容1").Value = strJobDescription
                        Else
                            XlsReport1.Cell("**職歴" & intHistoryCount & "_職務内容1").Value = strJobDescription.Substring(0, 29)
                            XlsReport1.Cell("**職歴" & intHistoryCount & "_職務内容2").Value = strJobDescription.Substring(29)
                        End If
                        ' After the last row, this count is one past the last filled slot, and the
                        ' blnCurrent step relies on that.
                        intHistoryCount += 1
                    Next
                    ' Pledge date and name for the final page of this ID, written whether or not a
                    ' page break happened earlier.
                    If dteNow <> Date.MinValue Then
                        ' 【誓約年月日】
                        XlsReport1.Cell("**誓約年月日_元号").Value = gPrtOption.dateAddDate.ToString("gg", JpCalendar)    '年号
                        XlsReport1.Cell("**誓約年月日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", JpCalendar))
                        XlsReport1.Cell("**誓約年月日_月").Value = gPrtOption.dateAddDate.Month
                        XlsReport1.Cell("**誓約年月日_日").Value = gPrtOption.dateAddDate.Day
                    End If
                    ' 【誓約氏名】
                    XlsReport1.Cell("**誓約氏名").Value = Nz(dv(0)("NM"), "")
                    ' Pages break between IDs only. The last page stays open so the "現在" mark can
                    ' still be written to it after the loop.
                    If i <> lngID.Rows.Count - 1 Then
                        intHistoryCount = 1
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        setMargin(clsApl.GetTBDocData(strFileName))
                    End If
                Next
                ' Overwrites the to-day cell of the last filled slot on the final page. For
                ' example, intHistoryCount 4 writes "現在" into "**至3_日".
                If blnCurrent = True Then
                    '最後に入った年月日に"現在"と入れる
                    XlsReport1.Cell("**至" & intHistoryCount - 1 & "_日").Value = "現在"
                End If
            End Using

            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' Success is judged by the report object's ErrorNo, and only then is the document
            ' handed back through the ByRef parameter.
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' The stack trace is logged in resume-next mode. On this path the report is not ended,
            ' and the method returns False.
            gErrMsg("clsPrintDocment - PrintXlsA14_11", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try
    End Function
End Class
