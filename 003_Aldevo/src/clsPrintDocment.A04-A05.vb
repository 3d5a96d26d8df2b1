' Builds two attachment sheets of a license application as VBReport8 documents from Excel
' templates, one method each. Both follow the same order: copy print options from gPrtOption,
' clear the proxy-apply flag, pick the template with a user layout overriding the default, call
' Report.Start and Report.File, open Sheet1 and apply margins from GetTBDocData. They then close
' the page and report and hand back the Document only when ErrorNo reports no error. PrintXlsA04
' walks each office of the company and fills five person slots per page, opening new pages as
' slots run out; PrintXlsA05 reads the company row through OLE DB and writes no cells.
Imports System.IO
Imports System.Data.OleDb
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment


#Region "　許可申請書別紙4"
    ''' <summary>
    ''' 許可申請書別紙4の作成
    ''' </summary>
    Function PrintXlsA04(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        Dim conData As OleDbConnection = New OleDbConnection
        Dim daData As OleDbDataAdapter = New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dstData As DataSet = New DataSet
        Dim dstTmp As DataSet = New DataSet
        Dim dstTmpData As DataSet = New DataSet
        Dim dstTmpData2 As DataSet = New DataSet
        Dim dvwPersonData1 As DataView
        Dim dvwPersonData2 As DataView
        Dim dvwPersonData3 As DataView

        Dim alPerson As ArrayList = New ArrayList
        Dim alOffice As ArrayList = New ArrayList

        Dim intPrintCopies As Integer
        Dim dateAddDate As Date
        Dim strWorkCD As String
        Dim blnApplicant As Boolean
        Dim blnPrefForm As Boolean
        Dim lngPrefCD As Long
        Dim blnFormalityAgent As Boolean
        Dim lngUserInfoID As Long
        Dim i As Integer
        Dim j As Integer

        Try

            With gPrtOption

                intPrintCopies = .intPrintCopies
                dateAddDate = .dateAddDate
                strWorkCD = .strWorkCD
                blnApplicant = .blnApplicant
                blnPrefForm = .blnPrefForm
                lngPrefCD = .lngPrefCD
                blnFormalityAgent = .blnFormalityAgent
                lngUserInfoID = .lngUserInfoID

            End With

            ' intOfficeTotal is the slot number of the next person block on the current page.
            ' Slots run from 4 to 8, so one page takes five people, and a new page is begun when
            ' the count reaches 9. lngOffice counts the people printed so far across every office.
            Dim intOfficeTotal As Integer = 4
            Dim lngOffice As Integer = 0

            '代理申請の場合は、管理者の情報を印刷する
            If gPrtOption.blnProxyApply = True Then
                ' The shared flag is cleared before printing, so it is False for whatever reads
                ' gPrtOption after this method.
                gPrtOption.blnProxyApply = False
            End If

            ' The default template is gstrFromFilePath plus strFileName plus ".xls". A non-empty
            ' user layout name replaces it with a file under the user form path.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' Report.Start, Report.File and Page.Start come before any Cell write. Both the normal
            ' exit and the cancel exit end the page and the report before returning.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1")

            Using clsApp As clsApplication = New clsApplication

                ' Margins come from the document data for this file name and are set again after
                ' each Page.Start below, so every page gets the same margins.
                Call setMargin(clsApp.GetTBDocData(strFileName))

                '会社の情報を取得する
                dvwPersonData1 = clsApp.GetCompanyData(lngCompanyCD)
                '事務所の個数を取得
                dvwPersonData2 = clsApp.GetOfficeInfoData(lngCompanyCD)

                ' Cancellation is checked only once, before any office is printed. The open page
                ' and report are closed before False is returned.
                If gPrintCancel = True Then
                    XlsReport1.Page.End()
                    XlsReport1.Report.End()
                    Return False
                End If

                For cnt_Office As Integer = 0 To dvwPersonData2.Count - 1
                    'パラメーターでデータの個数を取得する
                    dvwPersonData3 = clsApp.GetOfficeTradingChiefData(Nz(dvwPersonData2.Item(cnt_Office)("OfficeCD"), ""))
                    ' An office is printed only when its view has at least four rows, because the
                    ' person loop starts at index 3. Rows 0 to 2 are never printed by this method.
                    If dvwPersonData3.Count >= 4 Then
                        '開始
                        If lngOffice >= 1 Then
                            XlsReport1.Page.End()
                            XlsReport1.Page.Start("Sheet1", "1")
                            Call setMargin(clsApp.GetTBDocData(strFileName))
                            intOfficeTotal = 4
                        End If

                        Dim strLicenseNumber As String = String.Empty

                        ' The license number is written only when LicenseType is not 1. For
                        ' example, parts "5", "3" and "123" pad to "05", "03" and "000123", giving
                        ' "0503000123", with one digit in each of cells 1 to 10. A null part falls
                        ' back to spaces, which PadLeft keeps, so only stored zero values produce
                        ' the all-zero string that is skipped.
                        If Nz(dvwPersonData1.Item(0)("LicenseType"), 0) <> 1 Then
                            strLicenseNumber = Nz(dvwPersonData1.Item(0)("LicenseNumber1"), "  ").PadLeft(2, "0") & _
                                               Nz(dvwPersonData1.Item(0)("LicenseNumber2"), "  ").PadLeft(2, "0") & _
                                               Nz(dvwPersonData1.Item(0)("LicenseNumber3"), "      ").PadLeft(6, "0")
                            If strLicenseNumber <> "0000000000" Then
                                For i = 1 To 10

                                    XlsReport1.Cell("**申請時の免許証番号" & i).Value = Mid(strLicenseNumber, i, 1)

                                Next
                            End If
                        End If
                        XlsReport1.Cell("**事務所の名称").Value = Nz(dvwPersonData2.Item(cnt_Office)("OfficeNM"), "")


                        For j = 3 To dvwPersonData3.Count - 1
                            'パラメーターでデータの個数を取得する

                            If intOfficeTotal >= 9 Then
                                ' Reaching slot 9 means the page is full. A new page is opened,
                                ' and the license number and office name are written again as its
                                ' header before slot 4 is reused.
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                Call setMargin(clsApp.GetTBDocData(strFileName))
                                If Nz(dvwPersonData1.Item(0)("LicenseType"), 0) <> 1 Then
                                    If strLicenseNumber <> "0000000000" Then

                                        For i = 1 To 10

                                            XlsReport1.Cell("**申請時の免許証番号" & i).Value = Mid(strLicenseNumber, i, 1)

                                        Next
                                    End If
                                End If
                                XlsReport1.Cell("**事務所の名称").Value = Nz(dvwPersonData2.Item(cnt_Office)("OfficeNM"), "")
                                intOfficeTotal = 4
                            End If

                            '通常の人数を印刷する
                            Dim strNumber As String = Nz(dvwPersonData3.Item(j)("RegistNumber1"), "  ").PadLeft(2, "0") & _
                                                      Nz(dvwPersonData3.Item(j)("RegistNumber2"), "      ").PadLeft(6, "0") & _
                                                      Nz(dvwPersonData3.Item(j)("RegistNumber3"), " ").PadLeft(1, " ")

                            ' The registration number is built from parts of 2, 6 and 1
                            ' characters. For example, "12", "3456" and "A" give "12003456A". An
                            ' all-zero value leaves the number cells blank.
                            If strNumber <> "000000000" Then
                                For i = 1 To 10

                                    XlsReport1.Cell("**専任の宅地建物取引士" & intOfficeTotal & "_登録番号" & i).Value = Mid(strNumber, i, 1)

                                Next
                            End If

                            ' Kana and name fall back to Nothing when the field is null.
                            XlsReport1.Cell("**専任の宅地建物取引士" & intOfficeTotal & "_フリガナ").Value = Nz(dvwPersonData3.Item(j)("StaffKana"), Nothing)
                            XlsReport1.Cell("**専任の宅地建物取引士" & intOfficeTotal & "_氏名").Value = Nz(dvwPersonData3.Item(j)("NM"), Nothing)

                            For i = 1 To 7

                                ' The birthday is converted by AdToJc, and its first seven
                                ' characters go into cells 1 to 7. A null birthday falls back to
                                ' #1/1/1#.
                                XlsReport1.Cell("**専任の宅地建物取引士" & intOfficeTotal & "_生年月日" & i).Value = Mid(AdToJc(Nz(dvwPersonData3.Item(j)("Birthday"), #1/1/1#), 4, 0), i, 1)

                            Next
                            ' Both counters advance once per person. The slot counter tracks the
                            ' current page, and the running total feeds the office-change check
                            ' above.
                            intOfficeTotal = intOfficeTotal + 1
                            lngOffice += 1
                        Next
                    End If
                Next
            End Using

            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' objDocument is assigned only when VBReport reports no error. Otherwise the caller's
            ' reference stays as it was and False is returned.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then

                objDocument = XlsReport1.Document
                PrintXlsA04 = True

            Else

                PrintXlsA04 = False

            End If

        Catch ex As Exception

            ' Any exception is logged with its stack trace and reported to the caller as False.
            Call gErrMsg("clsPrintDocment - PrintXlsA04", ex.StackTrace, enmErrMsg.errResumeNext, "")
            PrintXlsA04 = False

        Finally

        End Try

    End Function
#End Region

#Region "　許可申請書別紙5"
    ''' <summary>
    ''' 許可申請書別紙5の作成
    ''' </summary>
    Function PrintXlsA05(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        Dim conData As OleDbConnection = New OleDbConnection
        Dim daData As OleDbDataAdapter = New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dstData As DataSet = New DataSet
        Dim dstTmp As DataSet = New DataSet
        Dim dstTmpData As DataSet = New DataSet
        Dim dstTmpData2 As DataSet = New DataSet
        Dim dtbData As DataTable
        Dim dvwPersonData1 As DataView

        Dim alPerson As ArrayList = New ArrayList
        Dim alOffice As ArrayList = New ArrayList

        Dim intPrintCopies As Integer
        Dim dateAddDate As Date
        Dim strWorkCD As String
        Dim blnApplicant As Boolean
        Dim blnPrefForm As Boolean
        Dim lngPrefCD As Long
        Dim blnFormalityAgent As Boolean
        Dim lngUserInfoID As Long

        Try

            With gPrtOption

                intPrintCopies = .intPrintCopies
                dateAddDate = .dateAddDate
                strWorkCD = .strWorkCD
                blnApplicant = .blnApplicant
                blnPrefForm = .blnPrefForm
                lngPrefCD = .lngPrefCD
                blnFormalityAgent = .blnFormalityAgent
                lngUserInfoID = .lngUserInfoID

            End With


            '代理申請の場合は、管理者の情報を印刷する
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            ' The connection string comes from gstrCon. Fill opens and closes a closed connection
            ' by itself, so the code has no explicit Open.
            conData.ConnectionString = gstrCon

            'データの取得
            strSQL = "SELECT * FROM TB_CompanyInfo WHERE CompanyCD = " & lngCompanyCD
            daData.SelectCommand = New OleDbCommand(strSQL, conData)

            ' Clear removes earlier rows so that the DataSet holds only this query's result after
            ' Fill.
            dstData.Clear()
            daData.Fill(dstData)

            dtbData = dstData.Tables(0)
            dvwPersonData1 = dtbData.DefaultView

            ' The template is chosen the same way as in PrintXlsA04, with a non-empty user layout
            ' name taking precedence.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1")

            Using clsApp As clsApplication = New clsApplication

                Call setMargin(clsApp.GetTBDocData(strFileName))

                ' On cancellation the method returns False from inside the Using block, which
                ' still disposes clsApp.
                If gPrintCancel = True Then
                    Return False
                End If

            End Using
            ' No cell is written between Page.Start and Page.End, so the page carries the template
            ' as laid out, with the margins applied.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' As in PrintXlsA04, the Document is handed back only when ErrorNo shows no error.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then

                objDocument = XlsReport1.Document
                PrintXlsA05 = True

            Else

                PrintXlsA05 = False

            End If

        Catch ex As Exception

            ' Exceptions, including any from the query or Fill, are logged with their stack trace
            ' and returned as False.
            Call gErrMsg("clsPrintDocment - PrintXlsA05", ex.StackTrace, enmErrMsg.errResumeNext, "")
            PrintXlsA05 = False

        Finally

        End Try

    End Function
#End Region

End Class
