' Fills a VBReport Excel template with work-history sheets for each ID in the supplied table,
' using one or more pages per ID, and hands the finished document back to the caller. For each ID
' it loads a history view and writes the personal header from the view's first row: flag ellipses,
' address, phone, names, Japanese-era birthday, job title and registration numbers. It then writes
' one work-history line per row, ten lines to a page. When a page fills, the pledge date and name
' are written, a new page is started from the same sheet, margins are reapplied and the header is
' repeated. Print settings come from the shared gPrtOption, and the shared gPrintCancel flag is
' checked once per ID.
#Region "Imports"
Imports System.Drawing
Imports System.Data.OleDb
Imports AdvanceSoftware.VBReport8
Imports Aldevo.mdlMassage
Imports System.Transactions
Imports System.Globalization
#End Region

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Returns True and assigns objDocument only when the report finishes with no VBReport error;
    ''' cancellation, a report error or any exception returns False and leaves objDocument as it
    ''' was. Each row of lngID must carry an "ID" column, and strFileName names both the template
    ''' file and the TBDocData entry read for margins. When blnCurrent is set, the very last history
    ''' line written is marked as ongoing.
    ''' </summary>
    Public Function PrintXlsA14_14(ByRef objDocument As Document, _
                      ByVal lngCompanyCD As Long, _
                      ByVal strFileName As String, _
                      ByVal lngID As DataTable, _
                      ByVal blnCurrent As Boolean) As Boolean

        Dim conn As OleDbConnection = New OleDbConnection
        Dim adp As New OleDbDataAdapter
        Dim strSql As String = String.Empty
        Dim ds As New DataSet
        Dim dsComp As New DataSet
        Dim dsCustomer As New DataSet
        Dim dsUser As New DataSet

        Try

            Dim objHistory As DataView
            Dim objLicenseHoldersNM As DataView
            Dim objCityCD As DataView
            Dim arrJobDescription As New ArrayList
            Dim arrJobTitle As New ArrayList
            Dim decCnt As Integer = gPrtOption.intPrintCopies
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            Dim strLicenseHoldersNM As String = String.Empty


            Dim bytTBDocDataRowCount As Byte
            ' Holds the 1-based line slot on the current page, used to build cell names such as
            ' "**自3_年". It runs from 1 to 11, and reaching 11 forces a page break before the next
            ' line is written.
            Dim bytDataCnt As Integer = 1
            '委任状拡張子を付けない時
            If gPrtOption.blnProxyApply Then
                ' Clears the shared proxy flag whenever it is set, so gPrtOption always leaves
                ' this call with it False.
                gPrtOption.blnProxyApply = False
            End If
            ' By default the template is the form folder plus strFileName plus ".xls"; a non-empty
            ' user layout name replaces it with that file from the user form folder.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            ' Report.Start and File come before any Page.Start, and every Page.Start below is
            ' paired with a Page.End; the last page is ended only after the ID loop.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1")
            ' These default drawing settings apply to the ellipses added below; the transparent
            ' fill keeps the cell text visible under each shape.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            Using objApplication As New clsApplication

                'TBDocDataよりデータを取得しマージン設定を行う。
                setMargin(objApplication.GetTBDocData(strFileName))

                For j As Integer = 0 To lngID.Rows.Count - 1

                    ' Gets one view per ID: its first row supplies the header fields and each row
                    ' supplies one history line. If the view is empty, objHistory(0) throws and
                    ' the Catch returns False.
                    objHistory = objApplication.GetHistoryData(lngID.Rows(j).Item("ID"))

                    ' Cancellation is checked once per ID, after the history load, and returns
                    ' False without ending the open page or the report.
                    If gPrintCancel Then
                        Return False
                    End If

                    Dim intCnt As Integer
                    intCnt = objHistory.Count

                    ' Each flag that is set draws an ellipse at the same offsets inside its own
                    ' fixed cell (B1, B2, B3, N1 or N2).
                    If objHistory(0).Item("ApplicantFlag") = True Then
                        XlsReport1.Cell("B1").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                    End If
                    If objHistory(0).Item("ExecutiveFlg") = True Then
                        XlsReport1.Cell("B2").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                    End If
                    If objHistory(0).Item("AdviserFlag") = True Then
                        XlsReport1.Cell("B3").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                    End If
                    If objHistory(0).Item("DecreeNo2ServantFlag") = True Then
                        XlsReport1.Cell("N1").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                    End If
                    If objHistory(0).Item("FullTimeTradingChiefFlag") = True Then
                        XlsReport1.Cell("N2").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                    End If

                    ' A null CityCD is passed as 0. The first row of the returned view supplies
                    ' three PrefName parts, which come before Address1 and Address2 in the printed
                    ' address.
                    objCityCD = objApplication.GetCityCDData(Nz(objHistory(0).Item("CityCD"), 0))

                    Dim strAddress As String
                    strAddress = Nz(objCityCD(0).Item("PrefName1"), "") & Nz(objCityCD(0).Item("PrefName2"), "") & Nz(objCityCD(0).Item("PrefName3"), "")
                    strAddress = strAddress & Nz(objHistory(0).Item("Address1"), "") & Nz(objHistory(0).Item("Address2"), "")
                    If strAddress.Length <= 38 Then
                        XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, strAddress.Length)
                    Else
                        XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, 38)
                        XlsReport1.Cell("**住所2").Value = strAddress.Substring(38)
                    End If

                    XlsReport1.Cell("**電話番号").Value = Nz(objHistory(0).Item("Tel"), "")
                    XlsReport1.Cell("**フリガナ").Value = Nz(objHistory(0).Item("StaffKana"), "")
                    XlsReport1.Cell("**氏名").Value = Nz(objHistory(0).Item("NM"), "")

                    '生年月日を年号から変換して出力
                    Dim culture As New CultureInfo("ja-JP", True)
                    ' With the ja-JP culture on JapaneseCalendar, "gg" yields the era name and
                    ' "yy" the year within the era; CInt then drops the leading zero, so "05"
                    ' prints as 5. Month and day stay two-digit strings here. The same culture is
                    ' reused later for the pledge date.
                    culture.DateTimeFormat.Calendar = New JapaneseCalendar
                    Dim dteBirthday As Date
                    ' The birthday cells stay blank when the birthday is null.
                    If Not IsDBNull(objHistory(0).Item("Birthday")) Then
                        dteBirthday = mclsCP.gvarNullToEmpty(objHistory(0).Item("Birthday"))
                        XlsReport1.Cell("**生年月日_元号").Value = dteBirthday.ToString("gg", culture)
                        XlsReport1.Cell("**生年月日_年").Value = CInt(dteBirthday.ToString("yy", culture))
                        XlsReport1.Cell("**生年月日_月").Value = dteBirthday.ToString("MM", culture)
                        XlsReport1.Cell("**生年月日_日").Value = dteBirthday.ToString("dd", culture)
                    End If


                    ' The second job title goes on a new line inside the same cell, and only when
                    ' JobTitle2 is non-empty.
                    If Nz(objHistory(0).Item("JobTitle2"), "") = "" Then
                        XlsReport1.Cell("**職名").Value = Nz(objHistory(0).Item("JobTitle"), "")
                    Else
                        XlsReport1.Cell("**職名").Value = Nz(objHistory(0).Item("JobTitle"), "") & vbNewLine & Nz(objHistory(0).Item("JobTitle2"), "")
                    End If


                    '登録番号1
                    If Not IsDBNull(objHistory(0).Item("RegistNumber1")) Then
                        ' Only values up to 65 are looked up, and the name from the lookup's first
                        ' row is printed in place of the number. strLicenseHoldersNM is not reset
                        ' per ID, so continuation pages print whatever it holds.
                        If objHistory(0).Item("RegistNumber1") <= 65 Then
                            objLicenseHoldersNM = objApplication.GetLicenseHoldersNMData(Nz(objHistory(0).Item("RegistNumber1"), ""))
                            strLicenseHoldersNM = objLicenseHoldersNM(0).Item("LicenseHoldersNM")
                            XlsReport1.Cell("**登録番号1").Value = strLicenseHoldersNM
                        End If
                    End If
                    XlsReport1.Cell("**登録番号2").Value = Nz(objHistory(0).Item("RegistNumber2"), "")


                    ' Writes one line per history row, including row 0, which also fed the header.
                    For k As Integer = 0 To intCnt - 1

                        ' The eleventh row after a page's ten slots triggers a break. For example,
                        ' 23 rows print as 10, 10 and 3 lines on three pages, and each full page
                        ' gets its pledge date and name before Page.End.
                        If bytDataCnt >= 11 Then

                            '年号から変換して出力
                            If dateAddDate <> Nothing Then
                                XlsReport1.Cell("**誓約年月日_元号").Value = gPrtOption.dateAddDate.ToString("gg", culture)
                                XlsReport1.Cell("**誓約年月日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", culture))
                                XlsReport1.Cell("**誓約年月日_月").Value = gPrtOption.dateAddDate.Month
                                XlsReport1.Cell("**誓約年月日_日").Value = gPrtOption.dateAddDate.Day
                            End If
                            XlsReport1.Cell("**誓約氏名").Value = Nz(objHistory(0).Item("NM"), "")

                            XlsReport1.Page.End()
                            ' The new page starts from the same template sheet, so margins, flag
                            ' ellipses and every header field are written again. strAddress and
                            ' culture are reused from this ID's first page.
                            XlsReport1.Page.Start("Sheet1", "1")
                            'TBDocDataよりデータを取得しマージン設定を行う。
                            setMargin(objApplication.GetTBDocData(strFileName))

                            If objHistory(0).Item("ApplicantFlag") = True Then
                                XlsReport1.Cell("B1").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                            End If
                            If objHistory(0).Item("ExecutiveFlg") = True Then
                                XlsReport1.Cell("B2").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                            End If
                            If objHistory(0).Item("AdviserFlag") = True Then
                                XlsReport1.Cell("B3").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                            End If
                            If objHistory(0).Item("DecreeNo2ServantFlag") = True Then
                                XlsReport1.Cell("N1").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                            End If
                            If objHistory(0).Item("FullTimeTradingChiefFlag") = True Then
                                XlsReport1.Cell("N2").Drawing.AddShape(ShapeType.InverseEllipse, 0.5, 1.5, 5.5, 6.5)
                            End If

                            If strAddress.Length <= 38 Then
                                XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, strAddress.Length)
                            Else
                                XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, 38)
                                XlsReport1.Cell("**住所2").Value = strAddress.Substring(38)
                            End If

                            XlsReport1.Cell("**電話番号").Value = Nz(objHistory(0).Item("Tel"), "")
                            XlsReport1.Cell("**フリガナ").Value = Nz(objHistory(0).Item("StaffKana"), "")
                            XlsReport1.Cell("**氏名").Value = Nz(objHistory(0).Item("NM"), "")


                            '生年月日を年号から変換して出力
                            If Not IsDBNull(objHistory(0).Item("Birthday")) Then
                                dteBirthday = mclsCP.gvarNullToEmpty(objHistory(0).Item("Birthday"))
                                XlsReport1.Cell("**生年月日_元号").Value = dteBirthday.ToString("gg", culture)
                                XlsReport1.Cell("**生年月日_年").Value = CInt(dteBirthday.ToString("yy", culture))
                                XlsReport1.Cell("**生年月日_月").Value = dteBirthday.ToString("MM", culture)
                                XlsReport1.Cell("**生年月日_日").Value = dteBirthday.ToString("dd", culture)
                            End If

                            If Nz(objHistory(0).Item("JobTitle2"), "") = "" Then
                                XlsReport1.Cell("**職名").Value = Nz(objHistory(0).Item("JobTitle"), "")
                            Else
                                XlsReport1.Cell("**職名").Value = Nz(objHistory(0).Item("JobTitle"), "") & vbNewLine & Nz(objHistory(0).Item("JobTitle2"), "")
                            End If

                            ' Writes the name already held, without repeating the lookup or the 65
                            ' limit.
                            XlsReport1.Cell("**登録番号1").Value = strLicenseHoldersNM
                            XlsReport1.Cell("**登録番号2").Value = Nz(objHistory(0).Item("RegistNumber2"), "")

                            bytDataCnt = 1
                        End If

                        Dim strYear As String = String.Empty
                        ' Era names map to one-letter abbreviations (明治 M, 大正 T, 昭和 S, 平成 H, 令和
                        ' R); any other value, including empty, is printed as stored.
                        Select Case Nz(objHistory(k).Item("PeriodFromNengo"), "")
                            Case "明治"
                                strYear = "M"
                            Case "大正"
                                strYear = "T"
                            Case "昭和"
                                strYear = "S"
                            Case "平成"
                                strYear = "H"
                            Case "令和"
                                strYear = "R"
                            Case Else
                                strYear = Nz(objHistory(k).Item("PeriodFromNengo"), "")
                        End Select
                        ' Cell names are built from the slot number; for example, slot 3 writes
                        ' "**自3_元号", "**自3_年", "**自3_月" and "**自3_日".
                        XlsReport1.Cell("**自" & bytDataCnt & "_元号").Value = strYear
                        XlsReport1.Cell("**自" & bytDataCnt & "_年").Value = Nz(objHistory(k).Item("PeriodFromYear"), "")
                        XlsReport1.Cell("**自" & bytDataCnt & "_月").Value = Nz(objHistory(k).Item("PeriodFromMonth"), "")
                        XlsReport1.Cell("**自" & bytDataCnt & "_日").Value = Nz(objHistory(k).Item("PeriodFromDay"), "")

                        strYear = String.Empty
                        ' Uses the same era mapping for the end of the period.
                        Select Case Nz(objHistory(k).Item("PeriodToNengo"), "")
                            Case "明治"
                                strYear = "M"
                            Case "大正"
                                strYear = "T"
                            Case "昭和"
                                strYear = "S"
                            Case "平成"
                                strYear = "H"
                            Case "令和"
                                strYear = "R"
                            Case Else
                                strYear = Nz(objHistory(k).Item("PeriodToNengo"), "")
                        End Select
                        XlsReport1.Cell("**至" & bytDataCnt & "_元号").Value = strYear
                        XlsReport1.Cell("**至" & bytDataCnt & "_年").Value = Nz(objHistory(k).Item("PeriodToYear"), "")
                        XlsReport1.Cell("**至" & bytDataCnt & "_月").Value = Nz(objHistory(k).Item("PeriodToMonth"), "")
                        XlsReport1.Cell("**至" & bytDataCnt & "_日").Value = Nz(objHistory(k).Item("PeriodToDay"), "")


                        Dim strMoji As String
                        strMoji = Nz(objHistory(k).Item("JobDescription"), "")
                        If strMoji.Length <= 29 Then
                            XlsReport1.Cell("**職歴" & bytDataCnt & "_職務内容1").Value = strMoji
                        Else
                            XlsReport1.Cell("**職歴" & bytDataCnt & "_職務内容1").Value = strMoji.Substring(0, 29)
                            XlsReport1.Cell("**職歴" & bytDataCnt & "_職務内容2").Value = strMoji.Substring(29)
                        End If

                        bytDataCnt = bytDataCnt + 1

                    Next


                    '年号から変換して出力

                    If dateAddDate <> Nothing Then
                        ' Closes the last (or only) page of this ID with the pledge fields, the
                        ' same block that runs before each page break above.
                        XlsReport1.Cell("**誓約年月日_元号").Value = gPrtOption.dateAddDate.ToString("gg", culture)
                        XlsReport1.Cell("**誓約年月日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", culture))
                        XlsReport1.Cell("**誓約年月日_月").Value = gPrtOption.dateAddDate.Month
                        XlsReport1.Cell("**誓約年月日_日").Value = gPrtOption.dateAddDate.Day
                    End If

                    XlsReport1.Cell("**誓約氏名").Value = Nz(objHistory(0).Item("NM"), "")

                    ' Every ID except the last gets a fresh page and a slot reset. The final page
                    ' stays open so the blnCurrent mark can still reach it, and it is ended after
                    ' the Using block.
                    If lngID.Rows.Count() - 1 <> j Then
                        bytDataCnt = 1

                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")


                        'TBDocDataよりデータを取得しマージン設定を行う。
                        setMargin(objApplication.GetTBDocData(strFileName))
                    End If

                Next
                If blnCurrent Then
                    ' bytDataCnt - 1 is the slot of the last line written on the final page. For
                    ' example, after 3 lines it is 3, so "**至3_日" is overwritten with 現在. Only the
                    ' last ID's last line gets this mark.
                    XlsReport1.Cell("**至" & CStr(bytDataCnt - 1) & "_日").Value = "現在"
                End If

            End Using

            XlsReport1.Page.End()

            XlsReport1.Report.End()

            ' The document is handed back only when VBReport reports no error.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            End If
            Return False

        Catch ex As Exception
            ' Logs the stack trace through gErrMsg in resume-next mode, then reports failure to
            ' the caller.
            gErrMsg("clsPrintDocment - PrintXlsA14_14", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try
    End Function

End Class
