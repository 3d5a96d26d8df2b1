' Builds a change-report workbook page by page from the document rows stored under a record ID,
' using the VBReport template for the form or a user layout. It first computes two head counts
' from office totals, adjusted by the rows. It then loops over pages, and each page carries the
' header, office name, counts and up to five entries from each of three row groups (ModType 21, 22
' and 24). Three flags track which groups are used up, and a new page starts while any group has
' rows left. The report must be started, paged and ended in that order, and the Finally block
' closes it if it is still open.
Option Strict Off
Option Explicit On

Imports AdvanceSoftware.VBReport8
Imports System.Math
Imports System.Data.SqlClient
Imports GrapeCity.Win.MultiRow

Partial Public Class clsPrintDocment


    ''' <summary>
    ''' Returns True and hands back the finished Document through objDocument only when the report
    ''' ends with no error. A print cancel, a report error or any exception gives False and leaves
    ''' objDocument as passed in. lngID selects the document rows, and strFileName names both the
    ''' template and the layout settings.
    ''' </summary>
    Public Function PrintXlsC01_4(ByRef objDocument As Document,
                                   ByVal lngCompanyCD As Long,
                                   ByVal strFileName As String,
                                   ByVal lngID As Long) As Boolean
        Dim dvData As DataView
        Dim dvdata1 As DataView
        Dim dvdata2 As DataView
        Dim dvdata4 As DataView
        Dim dvdata21 As DataView
        Dim dvdata22 As DataView
        Dim dvdata23 As DataView

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0

        Dim a As Integer = 0
        Dim b As Integer = 0
        Dim c As Integer = 0
        Dim d As Integer = 0
        Dim flg1, flg2, flg3 As Boolean
        Dim blnReportOpen As Boolean = False

        Dim icnt As Integer = 0
        Dim jcnt As Integer = 0
        Dim kcnt As Integer = 0
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim z As Integer = 0

        Try
            ''新規
            Dim alNew As New ArrayList
            ''旧
            Dim alOld As New ArrayList

            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies        '印刷枚数
            Dim dateAddDate As Date = gPrtOption.dateAddDate                 '適用年月日
            Dim strWorkCD As String = gPrtOption.strWorkCD                   '現在作業区分
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant            '申請者区分
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm              '都道府県
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD                     '都道府県コード
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent  '代理人使用区分
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID             'コメント保持用ID

            ' The template path joins the shared form folder, the form name and the .xls
            ' extension; a non-empty user layout name replaces it with a file from the user form
            ' folder.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls" 'Read　XLS FILE
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ''帳票テンプレートオープン
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            ' Page.Start must follow Report.File; blnReportOpen then tells Finally that Page.End
            ' and Report.End are still owed.
            XlsReport1.Page.Start("Sheet1", "1")
            blnReportOpen = True

            '帳票設定情報
            Using db As New clsApplication
                ' Margins come from the layout settings for this form and are set again each time
                ' a new page starts further down.
                setMargin(db.GetTBDocData(strFileName))
            End Using

            Using db As New clsApplication

                '印刷キャンセル時 
                If gPrintCancel = True Then
                    ' Returning here still runs Finally, which ends the open page and report.
                    Return False
                End If

                'データ取得
                dvData = db.GetDocData(lngID)

                ' Each group is a view from its own GetDocData call with its own RowFilter, and
                ' its Count sets how many entries that group must print.
                dvdata1 = db.GetDocData(lngID)
                dvdata2 = db.GetDocData(lngID)
                dvdata4 = db.GetDocData(lngID)
                dvdata1.RowFilter = "ModType = 21"
                dvdata2.RowFilter = "ModType = 22"
                dvdata4.RowFilter = "ModType = 24"
                icnt = dvData.Count
                jcnt = dvdata1.Count
                kcnt = dvdata2.Count
                z = dvdata4.Count

                ' Both base totals are looked up by the office code in Yobi2 of the first row, so
                ' the data must hold at least one row; with none, dvData(0) throws and the Catch
                ' returns False.
                dvdata21 = db.GetOfficeBelongNumData(Nz(dvData(0)("Yobi2"), ""))
                dvdata22 = db.GetOfficeTradingBelongNumData(Nz(dvData(0)("Yobi2"), ""))

                Dim count As Integer = Nz((dvdata21(0).Item(0)), "")
                Dim bunri As Integer = Nz((dvdata22(0).Item(0)), "")

                ' Adjusts the base totals only for rows whose Yobi4 reads "False". A ModType 21
                ' row adds one to count, and ModType 22 and 24 rows take one away; bunri moves the
                ' same way only when the staff member's FullTimeTradingChiefFlag is set. For
                ' example, bases of 10 and 3, one ModType 21 chief row and one ModType 22
                ' non-chief row give count 10 and bunri 4.
                For i = 0 To icnt - 1

                    ' The staff row is read by the Yobi1 code for every row, though only the
                    ' "False" rows use its flag.
                    dvdata23 = db.GetStaffData(Nz(dvData(i)("Yobi1"), ""))

                    If Nz(dvData(i)("Modtype"), "") = 21 Then
                        If Nz(dvData(i)("Yobi4"), "") = "False" Then
                            count = count + 1

                            If dvdata23(0)("FullTimeTradingChiefFlag") Then
                                bunri = bunri + 1
                            End If

                        End If
                    End If

                    If Nz(dvData(i)("Modtype"), "") = 22 Then
                        If Nz(dvData(i)("Yobi4"), "") = "False" Then
                            count = count - 1

                            If dvdata23(0)("FullTimeTradingChiefFlag") Then
                                bunri = bunri - 1
                            End If

                        End If
                    End If

                    If Nz(dvData(i)("Modtype"), "") = 24 Then
                        If Nz(dvData(i)("Yobi4"), "") = "False" Then
                            count = count - 1

                            If dvdata23(0)("FullTimeTradingChiefFlag") Then
                                bunri = bunri - 1
                            End If

                        End If
                    End If

                Next i

                ' Each pass prints one page, and the loop ends only after all three groups are
                ' marked done.
                While Not (flg1 = True And flg2 = True And flg3 = True)

                    'ヘッダ
                    Print_HeaderC01(lngCompanyCD, 4)

                    '事務所名
                    PrintFormalityAgent(strFileName, 1, True)

                    ' The adjusted totals and the office name are written on every page, not only
                    ' the first.
                    XlsReport1.Cell("**従事者数").Value = count
                    XlsReport1.Cell("**専任取引士数").Value = bunri

                    ' 事務所情報の取得
                    Dim dvdata5 As DataView
                    dvdata5 = db.GetOfficeData(dvData(0)("Yobi2"))
                    If dvdata5.Count > 0 Then

                        XlsReport1.Cell("**事務所の名称").Value = Nz(dvdata5(0)("OfficeNM"), "")

                    End If

                    ''表示
                    If flg1 = True Then GoTo Flg2Chk

                    If jcnt > 0 Then
                        ' Each page has five slots, and the column offset j * 2 puts them two
                        ' columns apart, so the fifth slot is at offset 8. k keeps its value
                        ' across pages, so page two resumes at the sixth row.
                        For j = 0 To 4
                            If Not k = jcnt Then
                                Dim dvStaffData As DataView
                                '取得
                                dvStaffData = db.GetStaffData(Nz(dvdata1(k)("Yobi1"), ""))

                                XlsReport1.Cell("**新_氏名", 0, j * 2).Value = Nz(dvStaffData(0)("NM"), "")
                                XlsReport1.Cell("**新_証明書番号", 0, j * 2).Value = Nz(dvStaffData(0)("EmployeeNumber2"), "")
                                XlsReport1.Cell("**新_性別", 0, j * 2).Value = Nz(dvStaffData(0)("Sex"), "")
                                XlsReport1.Cell("**新_職務内容", 0, j * 2).Value = Nz(dvStaffData(0)("JobType"), "")
                                XlsReport1.Cell("**新_生年月日", 0, j * 2).Value = Nz(dvStaffData(0)("Birthday"), "")
                                XlsReport1.Cell("**新_取引士番号", 0, j * 2).Value = Nz(dvStaffData(0)("RegistNumber1"), "") + Nz(dvStaffData(0)("RegistNumber2"), "") + Nz(dvStaffData(0)("RegistNumber3"), "")
                                ' The birthday cell first gets the raw value above; when that
                                ' value is not null it is rewritten here as era initial, era year
                                ' and month/day.
                                If Not IsDBNull(dvStaffData(0)("Birthday")) Then

                                    Dim Birthday1 As Date
                                    Dim BirthDayText As String = String.Empty

                                    Birthday1 = CDate(mclsCP.gvarNullToEmpty(dvStaffData(0)("Birthday")))

                                    Dim info As New System.Globalization.CultureInfo("ja-JP", True)
                                    '暦を和暦にする
                                    info.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    ' The era names map to M, T, S, H or R, and any other era
                                    ' gives an empty initial. The two-digit era year goes through
                                    ' CInt to drop its leading zero, so 1990-04-05 prints as "H
                                    ' 2/04/05".
                                    Select Case Birthday1.ToString("gg", info)
                                        Case "明治" : BirthDayText = "M"
                                        Case "大正" : BirthDayText = "T"
                                        Case "昭和" : BirthDayText = "S"
                                        Case "平成" : BirthDayText = "H"
                                        Case "令和" : BirthDayText = "R"
                                        Case Else : BirthDayText = ""
                                    End Select

                                    XlsReport1.Cell("**新_生年月日", 0, j * 2).Value = BirthDayText & " " & CStr(CInt(Birthday1.ToString("yy", info))) & "/" & Birthday1.ToString("MM", info) & "/" & Birthday1.ToString("dd", info)

                                End If
                                ' Applies the same era conversion to the row's EntryDate rather
                                ' than the staff birthday.
                                If Not IsDBNull(dvdata1(k)("EntryDate")) Then

                                    Dim EntryDate As Date
                                    Dim EndDayText As String = String.Empty

                                    EntryDate = CDate(mclsCP.gvarNullToEmpty(dvdata1(k)("EntryDate")))

                                    Dim info As New System.Globalization.CultureInfo("ja-JP", True)
                                    '暦を和暦にする
                                    info.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case EntryDate.ToString("gg", info)
                                        Case "明治" : EndDayText = "M"
                                        Case "大正" : EndDayText = "T"
                                        Case "昭和" : EndDayText = "S"
                                        Case "平成" : EndDayText = "H"
                                        Case "令和" : EndDayText = "R"
                                        Case Else : EndDayText = ""
                                    End Select

                                    XlsReport1.Cell("**新_従事年月日", 0, j * 2).Value = EndDayText & " " & CStr(CInt(EntryDate.ToString("yy", info))) & "/" & EntryDate.ToString("MM", info) & "/" & EntryDate.ToString("dd", info)

                                End If
                                k = k + 1
                            Else
                                ' If the rows run out partway through the five slots, the group is
                                ' marked done and the remaining slots stay empty.
                                flg1 = True
                            End If
                        Next j
                    Else
                        flg1 = True
                    End If

                    ' Covers the case where the rows run out exactly at the fifth slot. For
                    ' example, five rows fill one page and end the group without forcing a blank
                    ' extra page.
                    If k = jcnt Then flg1 = True

Flg2Chk:

                    If flg2 = True Then GoTo Flg3Chk

                    ''EndData
                    If kcnt > 0 Then
                        ' ModType 22 rows use the same five-slot paging, with index l kept across
                        ' pages; only the name and the formatted EntryDate are written.
                        For j = 0 To 4
                            If Not l = kcnt Then
                                Dim dvStaffData As DataView
                                '取得
                                dvStaffData = db.GetStaffData(Nz(dvdata2(l)("Yobi1"), ""))

                                XlsReport1.Cell("**旧_氏名", 0, j * 2).Value = Nz(dvStaffData(0)("NM"), "")

                                If Not IsDBNull(dvdata2(l)("EntryDate")) Then

                                    Dim EntryDate As Date
                                    Dim EndDayText As String = String.Empty

                                    EntryDate = CDate(mclsCP.gvarNullToEmpty(dvdata2(l)("EntryDate")))

                                    Dim info As New System.Globalization.CultureInfo("ja-JP", True)
                                    '暦を和暦にする
                                    info.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case EntryDate.ToString("gg", info)
                                        Case "明治" : EndDayText = "M"
                                        Case "大正" : EndDayText = "T"
                                        Case "昭和" : EndDayText = "S"
                                        Case "平成" : EndDayText = "H"
                                        Case "令和" : EndDayText = "R"
                                        Case Else : EndDayText = ""
                                    End Select

                                    XlsReport1.Cell("**旧_終了日", 0, j * 2).Value = EndDayText & " " & CStr(CInt(EntryDate.ToString("yy", info))) & "/" & EntryDate.ToString("MM", info) & "/" & EntryDate.ToString("dd", info)


                                End If
                                l = l + 1
                            Else
                                flg2 = True
                            End If
                        Next j
                    Else
                        flg2 = True
                    End If

                    ' Same check as for the first group, so exactly five, ten and so on rows end
                    ' the group on a full page.
                    If l = kcnt Then flg2 = True


Flg3Chk:

                    If flg3 = True Then GoTo PageSet

                    ''往来移動者
                    If z > 0 Then
                        ' ModType 24 rows page the same way with index y; the two name cells come
                        ' from the row's BefMod and AftMod columns, not from the staff lookup.
                        For j = 0 To 4
                            If Not y = z Then
                                Dim dvStaffData As DataView
                                '取得
                                dvStaffData = db.GetStaffData(Nz(dvdata4(y)("Yobi1"), ""))

                                XlsReport1.Cell("**転勤_氏名", 0, j * 2).Value = Nz(dvdata4(y)("BefMod"), "")

                                XlsReport1.Cell("**転勤_事務所名", 0, j * 2).Value = Nz(dvdata4(y)("AftMod"), "")

                                If Not IsDBNull(dvdata4(y)("EntryDate")) Then

                                    Dim EntryDate As Date
                                    Dim EndDayText As String = String.Empty

                                    EntryDate = CDate(mclsCP.gvarNullToEmpty(dvdata4(y)("EntryDate")))

                                    Dim info As New System.Globalization.CultureInfo("ja-JP", True)
                                    '暦を和暦にする
                                    info.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar

                                    Select Case EntryDate.ToString("gg", info)
                                        Case "明治" : EndDayText = "M"
                                        Case "大正" : EndDayText = "T"
                                        Case "昭和" : EndDayText = "S"
                                        Case "平成" : EndDayText = "H"
                                        Case "令和" : EndDayText = "R"
                                        Case Else : EndDayText = ""
                                    End Select

                                    XlsReport1.Cell("**転勤_転勤年月日", 0, j * 2).Value = EndDayText & " " & CStr(CInt(EntryDate.ToString("yy", info))) & "/" & EntryDate.ToString("MM", info) & "/" & EntryDate.ToString("dd", info)

                                End If
                                y = y + 1
                            Else
                                flg3 = True
                            End If
                        Next j
                    Else
                        flg3 = True
                    End If

                    If y = z Then flg3 = True

PageSet:
                    ''改頁
                    If (Not (flg1 = True)) Or (Not (flg2 = True)) Or (Not (flg3 = True)) Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")
                        '帳票設定情報
                        setMargin(db.GetTBDocData(strFileName))
                    End If

                End While

            End Using

            ' Clearing the flag before ending keeps Finally from ending the page and report a
            ' second time.
            blnReportOpen = False
            XlsReport1.Page.End()
            XlsReport1.Report.End()


            ' Only a run with no error copies the Document out; on an error code the method
            ' returns False without it.
            If (XlsReport1.ErrorNo = ErrorNo.NoError) Then
                objDocument = XlsReport1.Document
            Else
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Passes the method name and the stack trace to the error handler, then reports
            ' failure; Finally still closes any open report.
            gErrMsg("clsPrintDocment - PrintXlsC01_4", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
            If blnReportOpen Then
                XlsReport1.Page.End()
                XlsReport1.Report.End()
            End If
        End Try

    End Function

    ''******************** C01 ここまで *******************
End Class
