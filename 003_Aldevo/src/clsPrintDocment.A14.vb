' Builds a multi-page Excel report from a template by filling named cells of the XlsReport1
' component, giving one or more pages to each selected person. For each ID row in the passed
' table, the person's history rows are fetched. The first row supplies the header fields: address,
' phone, kana, name, birthday, job title and registration numbers. Every row fills one of ten
' numbered history slots. When ten slots are full, the page is closed with the pledge date and
' name, and a new page starts with the header repeated. The finished document goes back through
' the ByRef argument only when the component reports no error.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Returns True and sets objDocument when the report ends without error. lngID is a table whose
    ''' "ID" column drives one record per row. When blnCurrent is True, the last history slot
    ''' printed for the last record gets "現在" in its end-day cell.
    ''' </summary>
    Public Function PrintXlsA14(ByRef objDocument As Document, _
                               ByVal lngCompanyCD As Long, _
                               ByVal strFileName As String, _
                               ByVal lngID As DataTable, _
                               ByVal blnCurrent As Boolean) As Boolean

        Dim cnn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dsDoc As New DataSet
        Dim dsHistory As New DataSet
        Dim dsCityCD As New DataSet

        Try

            Dim dvJobSeekers As DataView
            Dim dvHistory As DataView
            Dim dvCityCD As DataView
            Dim arrIDs As New ArrayList          'XML項目配列
            Dim arrItems As New ArrayList        'XLS項目配列

            Dim intCopies As Integer = gPrtOption.intPrintCopies
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnAplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            Dim strRegistNumber1 As String = String.Empty
            Dim intI As Integer = 1

            ' Afterwards the shared proxy flag is always False, whatever its value was before this
            ' call.
            If gPrtOption.blnProxyApply Then
                gPrtOption.blnProxyApply = False
            End If

            ' The default template is looked up by file name under the shared source path; a
            ' non-empty user layout name replaces it with a file from the user form folder.
            Me.XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            If gPrtOption.strUserLayoutName <> String.Empty Then
                Me.XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' The report and the first page must be started before any Cell value is set; later
            ' pages are reopened on the same "Sheet1" layout.
            Me.XlsReport1.Report.Start()  '印刷開始宣言
            Me.XlsReport1.Report.File()
            Me.XlsReport1.Page.Start("Sheet1", "1")

            Using objApp As New clsApplication
                ' The margins come from the document settings for this file name and are applied
                ' again after every Page.Start, so every page gets the same margins.
                setMargin(objApp.GetTBDocData(strFileName))

                For i As Integer = 0 To lngID.Rows.Count - 1
                    ' Cancellation is checked once per record; a cancel returns False, and
                    ' objDocument is not set.
                    If gPrintCancel Then
                        Return False
                    End If

                    ' Each returned row is one history line, and the header fields are always read
                    ' from row 0 of the same view.
                    dvJobSeekers = objApp.GetHistoryData(CInt(lngID.Rows(i)("ID")))
                    Dim intCount As Integer = dvJobSeekers.Count
                    ' A null CityCD is looked up as 0; the three prefecture name parts from the
                    ' first returned row start the address.
                    dvCityCD = objApp.GetCityCDData(CInt(Nz(dvJobSeekers(0)("CityCD"), 0)))

                    Dim strAddress As String = Nz(dvCityCD(0)("PrefName1"), "") + Nz(dvCityCD(0)("PrefName2"), "") + Nz(dvCityCD(0)("PrefName3"), "")
                    strAddress += Nz(dvJobSeekers(0)("Address1"), "") + Nz(dvJobSeekers(0)("Address2"), "")

                    ' The address is split at 38 characters: a 50-character address puts
                    ' characters 0–37 in 住所1 and the remaining 12 in 住所2.
                    If strAddress.Length > 38 Then
                        Me.XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, 38)
                        Me.XlsReport1.Cell("**住所2").Value = strAddress.Substring(38)
                    Else
                        Me.XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, strAddress.Length)
                    End If

                    Me.XlsReport1.Cell("**電話番号").Value = Nz(dvJobSeekers(0)("Tel"), "")
                    Me.XlsReport1.Cell("**フリガナ").Value = Nz(dvJobSeekers(0)("StaffKana"), "")
                    Me.XlsReport1.Cell("**氏名").Value = Nz(dvJobSeekers(0)("NM"), "")

                    'カレンダーをセット
                    Dim objCul As New System.Globalization.CultureInfo("ja-JP", True)
                    objCul.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                    Dim datetargetDate As Date
                    '生年月日
                    If Not IsDBNull(dvJobSeekers(0)("Birthday")) Then
                        datetargetDate = mclsCP.gvarNullToEmpty(dvJobSeekers(0)("Birthday"))
                        '生年月日　内容
                        Me.XlsReport1.Cell("**生年月日_元号").Value = datetargetDate.ToString("gg", objCul)
                        ' The two-digit era year is converted to an integer to drop a leading
                        ' zero, so "05" prints as 5.
                        Me.XlsReport1.Cell("**生年月日_年").Value = CInt(datetargetDate.ToString("yy", objCul))
                        Me.XlsReport1.Cell("**生年月日_月").Value = datetargetDate.ToString("MM", objCul)
                        Me.XlsReport1.Cell("**生年月日_日").Value = datetargetDate.ToString("dd", objCul)
                    End If

                    ' A second job title, when present, goes on a new line inside the same cell.
                    If Nz(dvJobSeekers(0)("JobTitle2"), "") = "" Then
                        Me.XlsReport1.Cell("**職名").Value = Nz(dvJobSeekers(0)("JobTitle"), "")
                    Else
                        Me.XlsReport1.Cell("**職名").Value = Nz(dvJobSeekers(0)("JobTitle"), "") & vbCrLf & Nz(dvJobSeekers(0)("JobTitle2"), "")
                    End If

                    ' The value is cleared per record because it is reused when the header is
                    ' repeated on overflow pages.
                    strRegistNumber1 = String.Empty
                    If Not IsDBNull(dvJobSeekers(0)("RegistNumber1")) Then
                        ' Only values up to 65 are looked up as a license holder name; a larger
                        ' value leaves 登録番号1 unset on this page.
                        If dvJobSeekers(0)("RegistNumber1") <= 65 Then
                            dvHistory = objApp.GetLicenseHoldersNMData(CInt(Nz(dvJobSeekers(0)("RegistNumber1"), "")))

                            strRegistNumber1 = dvHistory(0)("LicenseHoldersNM")
                            Me.XlsReport1.Cell("**登録番号1").Value = strRegistNumber1
                        End If
                    End If

                    Me.XlsReport1.Cell("**登録番号2").Value = Nz(dvJobSeekers(0)("RegistNumber2"), "")

                    ' intI is the history slot on the current page, from 1 to 10, and it is not
                    ' reset per row.
                    For t As Integer = 0 To intCount - 1
                        ' Reaching slot 11 means the page is full. The current page is finished
                        ' with the pledge date and name, and a new page starts with the same
                        ' header. Writing then continues at slot 1. For example, 23 rows print as
                        ' 10, 10 and 3 slots.
                        If Not intI < 11 Then   '11件目以降
                            '誓約年月日
                            If dateAddDate <> Nothing Then
                                Me.XlsReport1.Cell("**誓約年月日_元号").Value = gPrtOption.dateAddDate.ToString("gg", objCul)
                                Me.XlsReport1.Cell("**誓約年月日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", objCul))
                                ' Month and day are the same in both calendars, so only the era
                                ' and year use the Japanese culture.
                                Me.XlsReport1.Cell("**誓約年月日_月").Value = gPrtOption.dateAddDate.Month
                                Me.XlsReport1.Cell("**誓約年月日_日").Value = gPrtOption.dateAddDate.Day
                            End If
                            Me.XlsReport1.Cell("**誓約氏名").Value = Nz(dvJobSeekers(0)("NM"), "")

                            Me.XlsReport1.Page.End()
                            Me.XlsReport1.Page.Start("Sheet1", "1")
                            setMargin(objApp.GetTBDocData(strFileName))

                            If strAddress.Length > 38 Then
                                Me.XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, 38)
                                Me.XlsReport1.Cell("**住所2").Value = strAddress.Substring(38)
                            Else
                                Me.XlsReport1.Cell("**住所1").Value = strAddress.Substring(0, strAddress.Length)
                            End If

                            Me.XlsReport1.Cell("**電話番号").Value = Nz(dvJobSeekers(0)("Tel"), "")
                            Me.XlsReport1.Cell("**フリガナ").Value = Nz(dvJobSeekers(0)("StaffKana"), "")
                            Me.XlsReport1.Cell("**氏名").Value = Nz(dvJobSeekers(0)("NM"), "")

                            If Not IsDBNull(dvJobSeekers(0)("Birthday")) Then
                                datetargetDate = mclsCP.gvarNullToEmpty(dvJobSeekers(0)("Birthday"))
                                '生年月日　内容
                                Me.XlsReport1.Cell("**生年月日_元号").Value = datetargetDate.ToString("gg", objCul)
                                Me.XlsReport1.Cell("**生年月日_年").Value = CInt(datetargetDate.ToString("yy", objCul))
                                Me.XlsReport1.Cell("**生年月日_月").Value = datetargetDate.ToString("MM", objCul)
                                Me.XlsReport1.Cell("**生年月日_日").Value = datetargetDate.ToString("dd", objCul)
                            End If

                            If Nz(dvJobSeekers(0)("JobTitle2"), "") = "" Then
                                Me.XlsReport1.Cell("**職名").Value = Nz(dvJobSeekers(0)("JobTitle"), "")
                            Else
                                Me.XlsReport1.Cell("**職名").Value = Nz(dvJobSeekers(0)("JobTitle"), "") & vbCrLf & Nz(dvJobSeekers(0)("JobTitle2"), "")
                            End If

                            Me.XlsReport1.Cell("**登録番号1").Value = strRegistNumber1
                            Me.XlsReport1.Cell("**登録番号2").Value = Nz(dvJobSeekers(0)("RegistNumber2"), "")

                            intI = 1
                        End If

                        ' Period values are copied exactly as stored, with null written as an
                        ' empty string.
                        Me.XlsReport1.Cell("**自" & intI & "_元号").Value = Nz(dvJobSeekers(t)("PeriodFromNengo"), "")
                        Me.XlsReport1.Cell("**自" & intI & "_年").Value = Nz(dvJobSeekers(t)("PeriodFromYear"), "")
                        Me.XlsReport1.Cell("**自" & intI & "_月").Value = Nz(dvJobSeekers(t)("PeriodFromMonth"), "")
                        Me.XlsReport1.Cell("**自" & intI & "_日").Value = Nz(dvJobSeekers(t)("PeriodFromDay"), "")
                        Me.XlsReport1.Cell("**至" & intI & "_元号").Value = Nz(dvJobSeekers(t)("PeriodToNengo"), "")
                        Me.XlsReport1.Cell("**至" & intI & "_年").Value = Nz(dvJobSeekers(t)("PeriodToYear"), "")
                        Me.XlsReport1.Cell("**至" & intI & "_月").Value = Nz(dvJobSeekers(t)("PeriodToMonth"), "")
                        Me.XlsReport1.Cell("**至" & intI & "_日").Value = Nz(dvJobSeekers(t)("PeriodToDay"), "")

                        Dim JobDescription As String = Nz(dvJobSeekers(t)("JobDescription"), "")
                        ' Job descriptions longer than 29 characters continue in the slot's second
                        ' cell; for example, 40 characters split into 29 and 11.
                        If JobDescription.Length > 29 Then
                            Me.XlsReport1.Cell("**職歴" & intI & "_職務内容1").Value = JobDescription.Substring(0, 29)
                            Me.XlsReport1.Cell("**職歴" & intI & "_職務内容2").Value = JobDescription.Substring(29)
                        Else
                            Me.XlsReport1.Cell("**職歴" & intI & "_職務内容1").Value = JobDescription
                        End If

                        intI += 1
                    Next

                    '誓約年月日
                    If dateAddDate <> Nothing Then
                        Me.XlsReport1.Cell("**誓約年月日_元号").Value = gPrtOption.dateAddDate.ToString("gg", objCul)
                        Me.XlsReport1.Cell("**誓約年月日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", objCul))
                        Me.XlsReport1.Cell("**誓約年月日_月").Value = gPrtOption.dateAddDate.Month
                        Me.XlsReport1.Cell("**誓約年月日_日").Value = gPrtOption.dateAddDate.Day
                    End If
                    Me.XlsReport1.Cell("**誓約氏名").Value = Nz(dvJobSeekers(0)("NM"), "")

                    ' Only pages between records are closed here; the last record's page stays
                    ' open so its end cell can still be changed, and it is closed after the loop.
                    If i <> lngID.Rows.Count - 1 Then
                        ' Each new record starts its own page at slot 1.
                        intI = 1
                        Me.XlsReport1.Page.End()
                        Me.XlsReport1.Page.Start("Sheet1", "1")
                        setMargin(objApp.GetTBDocData(strFileName))
                    End If

                Next

                If blnCurrent = True Then
                    ' intI has already moved one past the last slot written, so intI - 1 is that
                    ' slot; with 23 rows, intI is 4 and "至3_日" receives "現在".
                    Me.XlsReport1.Cell("**至" & intI - 1 & "_日").Value = "現在"
                End If
            End Using
            ' Closing the last open page and the report completes the document before the error
            ' number is read.
            Me.XlsReport1.Page.End()
            Me.XlsReport1.Report.End()

            ' ErrorNo is the component's own error state; a nonzero value returns False without
            ' handing back the document.
            If Me.XlsReport1.ErrorNo = 0 Then
                objDocument = Me.XlsReport1.Document    '帳票オブジェクトを設定
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception is logged with its stack trace and the method returns False, so the
            ' caller sees the same result as a failed report.
            gErrMsg("clsPrintDocment - PrintXlsA14", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function

End Class
