' Fills a spreadsheet template with two staff histories, using the VBReport8 engine, and returns
' the finished document. Rows for one ID are read once as ModType 21 entries and once as ModType
' 22 entries. Each page takes up to four entries from each list, placed side by side. Two
' counters, one per list, carry the position from page to page. New pages are opened only while
' either list still has entries left.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Globalization

Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Returns True and sets objDocument only when the report engine ends with ErrorNo 0. Returns
    ''' False on cancel, on an engine error or on any exception; in those cases objDocument is left
    ''' as passed in.
    ''' </summary>
    Public Function PrintXlsC01_40(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long,
                                   ByVal strFileName As String, ByVal lngID As Long) As Boolean
        Dim dvwData As DataView
        Dim dvwDataOld As DataView
        Dim dvwDataStaff As DataView
        Dim dvwDataStaffOld As DataView
        Dim dvwDataOffice As DataView
        Dim dvwDataOfficeOld As DataView
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim l As Integer = 0
        Dim m As Integer = 0
        Dim n As Integer = 0
        Dim lngRow As Integer = 0
        Dim blnStaff As Boolean = False
        Dim blnStaffOld As Boolean = False
        Dim lngHistory As Integer = 0
        Dim lngHistOld As Integer = 0
        Dim lngstartHist As Integer = 0
        Dim lngendHist As Integer = 0

        Try

            Dim sysID As New ArrayList
            Dim sysCIndex As New ArrayList

            Dim lngCopies As Integer = gPrtOption.intPrintCopies
            Dim dtmAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUser As Long = gPrtOption.lngUserInfoID

            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' A non-empty user layout name replaces the default template path entirely, and it is
            ' read from the user form folder instead.
            If(gPrtOption.strUserLayoutName<>String.Empty) then 
            XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End if 
            ' The engine needs Report.Start, then File, then Page.Start in this order before any
            ' cell can be written.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            Using objbase As New clsApplication
                ' The margins come from the document definition for this file name and are applied
                ' again on every new page below.
                Call setMargin(objbase.GetTBDocData(strFileName))
            End Using

            Using objCls As New clsApplication
                ' Cancellation is checked only once, before any data is read, so a cancel during
                ' page building has no effect.
                If gPrintCancel = True Then
                    PrintXlsC01_40 = False
                    Exit Function
                End If

                ' The same data is fetched into two views so that each one can keep its own
                ' RowFilter at the same time.
                dvwData = objCls.GetDocData(lngID)
                dvwDataOld = objCls.GetDocData(lngID)
                dvwData.RowFilter = "ModType = 21"
                dvwDataOld.RowFilter = "ModType = 22"
                lngstartHist = dvwData.Count
                lngendHist = dvwDataOld.Count

                ' Each pass builds one page. The loop ends once both lists are marked done, and a
                ' list with zero rows is marked done on the first pass.
                Do Until blnStaff And blnStaffOld

                    '** ヘッダー
                    Call Print_HeaderC01(lngCompanyCD, 40)
                    ' The header and agent block are printed again on every page, even when only
                    ' one list still has entries.
                    Call PrintFormalityAgent(strFileName, 1, True)
                    If blnStaff = False Then
                        If lngstartHist > 0 Then
                            ' Four slots per page go into columns 0, 3, 6 and 9, always on row 0
                            ' of the named cell range.
                            For i = 0 To 3
                                ' When the list runs out partway through a page, the remaining
                                ' slots stay blank and the list is marked done.
                                If lngHistory = lngstartHist Then
                                    blnStaff = True
                                Else
                                    ' Yobi1 is used as the staff key and Yobi2 as the office key.
                                    ' A missing staff or office leaves those cells empty but still
                                    ' uses up the slot.
                                    dvwDataStaff = objCls.GetStaffData(Nz(dvwData(lngHistory)("Yobi1"), "")) '処理担当者
                                    dvwDataOffice = objCls.GetOfficeData(dvwData(lngHistory)("Yobi2")) '事務所名
                                    If dvwDataOffice.Count > 0 Then
                                        XlsReport1.Cell("**新_事務所名", lngRow, i * 3).Value = Nz(dvwDataOffice(0)("OfficeNM"), "") '事務所名
                                    End If
                                    If dvwDataStaff.Count > 0 Then
                                        XlsReport1.Cell("**新_氏名", lngRow, i * 3).Value = Nz(dvwDataStaff(0)("NM"), "") '氏名
                                        XlsReport1.Cell("**新_証明書番号", lngRow, i * 3).Value = Nz(dvwDataStaff(0)("EmployeeNumber2"), "") '証明書番号
                                    End If
                                    If Not IsDBNull(dvwData(lngHistory)("EntryDate")) Then
                                        ' The date is formatted with the Japanese calendar, so the
                                        ' year printed is the year within the era, not the
                                        ' Gregorian year.
                                        Dim dtmYMD As Date = mclsCP.gvarNullToEmpty(dvwData(lngHistory)("EntryDate"))
                                        Dim strYMD As String = String.Empty
                                        ' 和暦の元号
                                        Dim cultureInfo As New Globalization.CultureInfo("ja-JP", True)
                                        cultureInfo.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar
                                        ' The full era name maps to a one-letter initial, and an
                                        ' unknown era gives an empty prefix.
                                        Select Case dtmYMD.ToString("gg", cultureInfo)
                                            Case "明治"
                                                strYMD = "M"
                                            Case "大正"
                                                strYMD = "T"
                                            Case "昭和"
                                                strYMD = "S"
                                            Case "平成"
                                                strYMD = "H"
                                            Case "令和"
                                                strYMD = "R"
                                            Case Else
                                                strYMD = ""
                                        End Select
                                        ' Example: a date in Reiwa 5, March 7 gives "R 5/03/07".
                                        ' CInt drops the leading zero from the year but not from
                                        ' the month or day.
                                        XlsReport1.Cell("**新_開始年月日", lngRow, i * 3).Value =
                                            strYMD & " " & CInt(dtmYMD.ToString("yy", cultureInfo)) & "/" & dtmYMD.ToString("MM", cultureInfo) & "/" & dtmYMD.ToString("dd", cultureInfo)
                                    End If
                                    lngHistory += 1
                                End If
                            Next
                        Else
                            blnStaff = True
                        End If
                        ' If the list length is an exact multiple of four, the last slot uses up
                        ' the list without the in-loop check firing. This check stops an extra
                        ' page that would hold only the header.
                        If lngHistory = lngstartHist Then blnStaff = True
                    End If
                    '旧ver
                    If blnStaffOld = False Then
                        If lngendHist > 0 Then
                            For j = 0 To 3
                                If lngHistOld = lngendHist Then
                                    blnStaffOld = True
                                Else
                                    dvwDataStaffOld = objCls.GetStaffData(Nz(dvwDataOld(lngHistOld)("Yobi1"), "")) '処理担当者
                                    ' The office view is shared with the section above. It is safe
                                    ' to overwrite here because the first section has already
                                    ' written its values.
                                    dvwDataOffice = objCls.GetOfficeData(dvwDataOld(lngHistOld)("Yobi2")) '事務所名
                                    If dvwDataOffice.Count > 0 Then
                                        XlsReport1.Cell("**旧_事務所名", lngRow, j * 3).Value = Nz(dvwDataOffice(0)("OfficeNM"), "") '事務所名
                                    End If
                                    If dvwDataStaffOld.Count > 0 Then
                                        XlsReport1.Cell("**旧_氏名", lngRow, j * 3).Value = Nz(dvwDataStaffOld(0)("NM"), "") '氏名
                                        XlsReport1.Cell("**旧_証明書番号", lngRow, j * 3).Value = Nz(dvwDataStaffOld(0)("EmployeeNumber2"), "") '証明書番号
                                    End If
                                    If Not IsDBNull(dvwDataOld(lngHistOld)("EntryDate")) Then
                                        Dim dtmYMD As Date = mclsCP.gvarNullToEmpty(dvwDataOld(lngHistOld)("EntryDate"))
                                        Dim strYMD As String = String.Empty
                                        ' 和暦の元号
                                        Dim cultureInfo As New Globalization.CultureInfo("ja-JP", True)
                                        cultureInfo.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar
                                        Select Case dtmYMD.ToString("gg", cultureInfo)
                                            Case "明治"
                                                strYMD = "M"
                                            Case "大正"
                                                strYMD = "T"
                                            Case "昭和"
                                                strYMD = "S"
                                            Case "平成"
                                                strYMD = "H"
                                            Case "令和"
                                                strYMD = "R"
                                            Case Else
                                                strYMD = ""
                                        End Select
                                        ' The old list writes its date into the end-date cell,
                                        ' while the new list writes into the start-date cell.
                                        XlsReport1.Cell("**旧_終了年月日", lngRow, j * 3).Value =
                                            strYMD & " " & CInt(dtmYMD.ToString("yy", cultureInfo)) & "/" & dtmYMD.ToString("MM", cultureInfo) & "/" & dtmYMD.ToString("dd", cultureInfo)
                                    End If
                                    lngHistOld += 1
                                End If
                            Next
                        Else
                            blnStaffOld = True
                        End If
                    End If
                    ' Example: 6 new and 2 old rows. Page 1 takes new rows 0-3 and old rows 0-1,
                    ' which marks the old list done. Page 2 takes new rows 4-5 only.
                    If lngHistOld = lngendHist Then blnStaffOld = True

                    ' A new page is started only while either list still has rows left. Its
                    ' margins are set again because they are per page.
                    If blnStaff = False Or blnStaffOld = False Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")
                        '明細部分の印刷
                        Call setMargin(objCls.GetTBDocData(strFileName))

                    End If
                Loop
            End Using

            ' This closes the last page opened, whether that was the first page or one started
            ' inside the loop.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                PrintXlsC01_40 = True
            Else
                PrintXlsC01_40 = False
            End If
        Catch ex As Exception
            ' Errors are reported through gErrMsg with resume-next handling and do not propagate.
            ' The caller only sees the False return.
            Call gErrMsg("clsPrintDocment - PrintXlsC01_40", ex.StackTrace, enmErrMsg.errResumeNext, "")
            PrintXlsC01_40 = False
        Finally
        End Try
    End Function

End Class
