' Fills an Excel report template with a company's license number and the details of its
' executives, five executives to a page, and hands the finished document back through objDocument.
' The template file is chosen first, then the report and its first sheet page are opened. Company
' and executive data come from clsApplication inside a Using block. Each executive row is written
' cell by cell, one character per cell. A new page is opened, with the license number repeated,
' whenever a sixth row would be needed.
Imports AdvanceSoftware.VBReport8
Imports System.Data.OleDb
Imports System.IO

Partial Public Class clsPrintDocment




#Region "役員変更届出書OPTION1のエクセル様式帳票"


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 帳票(Excelテンプレート)の印刷（役員変更届出書ＯＰＴＩＯＮ１）
    ''' </summary>
    ''' <param name="objDocument">(OUT)帳票オブジェクト</param>
    ''' <param name="lngCompanyCD">(IN)会社CD</param>
    ''' <param name="strFileName">(IN)帳票ファイル名(書式テーブル参照キー)</param>
    ''' <param name="lngID">(IN)テーブルのキー</param>
    ''' <param name="strSort">(IN)ソートする項目</param>
    ''' <param name="strASC">(IN)ソート順</param>
    ''' <returns>印刷処理が成功した時True、失敗した時False</returns>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' 2020/08/28 役員の複数ページング対応
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Public Function PrintXlsA02(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long, _
                          ByVal strFileName As String, ByVal lngID As Long, ByVal strSort As String, ByVal strASC As String) As Boolean ''2020/08/28 役員の複数ページング対応
        Dim objConnection As OleDbConnection = New OleDbConnection
        Dim objDataAdapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsCompany As DataSet = New DataSet
        Dim dsPrintDoc As DataSet = New DataSet
        Dim dsExecutive As DataSet = New DataSet ''2020/08/28 役員の複数ページング対応
        Dim dsStock As DataSet = New DataSet ''2020/08/28 株主の複数ページング対応

        Try
            Dim objCompanyView As DataView ''2020/08/28 役員の複数ページング対応
            Dim objExecutive As DataView ''2020/08/28 役員の複数ページング対応
            Dim arrLicenseVal As New ArrayList
            Dim arrLicenseName As New ArrayList

            '//印刷部数
            Dim intPrintCopies As Integer = CInt(gPrtOption.intPrintCopies)

            '//印刷(作業)日付
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' Row slot on the current page; slots run from 1 to 5, and reaching 6 forces a new
            ' page.
            Dim intRowNum As Integer = 1  ''現在の印刷行（１行目から）

            '//印刷開始

            If gPrtOption.blnProxyApply Then
                ' Clears the shared flag so it does not carry over to the next print; this method
                ' does not otherwise read it.
                gPrtOption.blnProxyApply = False
            End If

            XlsReport1.FileName() = gstrFromFilePath & strFileName & ".xls"

            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' A user layout name, when set, replaces the default template path built from
                ' strFileName.
                XlsReport1.FileName() = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' 帳票の出力開始
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            Using App As New clsApplication
                ''2020/06/10 最初の書式作成(ポジションイメージ)
                setMargin(App.GetTBDocData(strFileName))


                objCompanyView = App.GetCompanyData(lngCompanyCD) ''会社情報
                '申請時の免許証情報
                Dim strLicenseNumber As String = String.Empty
                Dim W1 As Integer

                objExecutive = App.GetExecutiveData(lngCompanyCD) ''役員情報 2020/08/28 役員の複数ページング対応

                ''ソート設定
                objExecutive.Sort = strSort & strASC ''2020/08/28 役員の複数ページング対応
                ' A cancelled print returns False without assigning objDocument.
                If gPrintCancel Then
                    Return False
                End If

                ' A null license type is treated as 0, so only type 1 skips the license number.
                If Nz(objCompanyView(0).Item("LicenseType"), 0) <> 1 Then
                    ' If all three parts are zero, nothing is written and strLicenseNumber stays
                    ' empty.
                    If objCompanyView(0).Item("LicenseNumber1") = 0 And objCompanyView(0).Item("LicenseNumber2") = 0 _
                        And objCompanyView(0).Item("LicenseNumber3") = 0 Then
                    Else

                        ' Parts are zero-padded to 2, 2 and 6 characters; for example 5, 12 and
                        ' 345 give "0512000345", one character per cell.
                        strLicenseNumber = Nz(objCompanyView(0).Item("LicenseNumber1"), "  ").PadLeft(2, "0"c) _
                                            & Nz(objCompanyView(0).Item("LicenseNumber2"), "  ").PadLeft(2, "0"c) _
                                            & Nz(objCompanyView(0).Item("LicenseNumber3"), "      ").PadLeft(6, "0"c)
                        For W1 = 1 To 10
                            XlsReport1.Cell("**申請時の免許証番号" & W1).Value = Mid(strLicenseNumber, W1, 1)
                        Next
                    End If

                End If

                '''''''2020/08/28 役員の複数ページング対応 start
                '' 行ごとの処理
                Dim lngExecutiveRecCnt = objExecutive.Count ''2020/08/28
                For i As Integer = 0 To lngExecutiveRecCnt - 1 ''2020/08/28
                    ' Executives flagged as applicant are skipped and take no row slot.
                    If CBool(Nz(objExecutive(i).Item("ApplicantFlag"), "False")) Then Continue For

                    ' A page is closed only when another executive is actually due, so seven
                    ' executives give five rows on page 1 and two on page 2, with no trailing
                    ' empty page.
                    If intRowNum >= 6 Then

                        ''複数ページング対応
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")
                        ''2020/06/10 ページごとの書式(ポジションイメージ)
                        setMargin(App.GetTBDocData(strFileName))


                        ' Each new page repeats the license number. If it was never built, Mid
                        ' returns empty strings for all ten cells.
                        If Nz(objCompanyView(0).Item("LicenseType"), 0) <> 1 Then
                            For W3 As Integer = 1 To 10
                                XlsReport1.Cell("**申請時の免許証番号" & W3).Value = Mid(strLicenseNumber, W3, 1)
                            Next
                        End If
                        intRowNum = 1
                    End If

                    Dim JovView As DataView ''2020/08/28
                    JovView = App.GetJoBData(Nz(objExecutive(i).Item("StaffCD"), "")) ''2020/08/28
                    ' A job code of 3 becomes "03". A code of 0 becomes "00" and is left blank by
                    ' the check below.
                    Dim strJoB As String = Nz(JovView(0).Item("JobNMCD"), "  ").ToString.PadLeft(2, "0"c) ''2020/08/28 
                    Dim W2 As Integer '2020/06/02

                    If strJoB <> "00" Then
                        For W2 = 1 To 2
                            XlsReport1.Cell("**役" & intRowNum & "_役名コード" & W2).Value = Mid(strJoB, W2, 1)
                        Next
                    End If

                    ' The registration number is 2 + 6 + 1 characters, for example 13, 4567 and
                    ' "A" giving "13004567A". The tenth cell therefore receives an empty string
                    ' from Mid.
                    If Nz(objExecutive(i).Item("RegistNumber1"), 0) <> 0 Then
                        Dim strRegestNumber As String = Nz(objExecutive(i).Item("RegistNumber1"), "  ").PadLeft(2, "0"c) _
                                            & Nz(objExecutive(i).Item("RegistNumber2"), "      ").PadLeft(6, "0"c) _
                                            & Nz(objExecutive(i).Item("RegistNumber3"), " ").PadLeft(1, " "c)

                        For W2 = 1 To 10
                            XlsReport1.Cell("**役" & intRowNum & "_登録番号" & W2).Value = Mid(strRegestNumber, W2, 1)
                        Next
                    End If

                    Dim strStaffKana As String
                    ' Narrow conversion makes full-width kana half-width. Voiced marks become
                    ' separate characters, so each takes its own cell.
                    strStaffKana = StrConv(Nz(objExecutive(i).Item("StaffKana"), ""), VbStrConv.Narrow, 0)
                    For p As Integer = 1 To strStaffKana.Length
                        XlsReport1.Cell("**役" & intRowNum & "_フリガナ" & p).Value = Mid(strStaffKana, p, 1)
                    Next

                    ' The name is written one character per cell, with as many cells as the name
                    ' has characters.
                    For p As Integer = 1 To Nz(objExecutive(i).Item("NM"), Nothing).Length
                        XlsReport1.Cell("**役" & intRowNum & "_氏名" & p).Value = Mid(objExecutive(i).Item("NM"), p, 1) '2020/06/02
                    Next

                    ''生年月日
                    For s As Integer = 1 To 7
                        ' A null birthday falls back to Date.MinValue. The first seven characters
                        ' of the AdToJc result fill seven cells.
                        XlsReport1.Cell("**役" & intRowNum & "_生年月日" & s).Value() = Mid(AdToJc(CDate(Nz(objExecutive(i).Item("Birthday"), Date.MinValue)), 4, 0), s, 1)
                    Next

                    ' Advancing here, after a row is written, keeps skipped applicants from
                    ' leaving gaps.
                    intRowNum = intRowNum + 1

                Next i '' 複数ページング対応

                ''2020/08/28 役員の複数ページング対応 end
            End Using

            ' The last page is closed here, whether or not it is full.
            XlsReport1.Page.End()
            XlsReport1.Report.End()
            ' The document is returned only when the report finished with no error number.
            If XlsReport1.ErrorNo() = ErrorNo.None Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' Any exception is logged with its stack trace and the method returns False.
            gErrMsg("clsPrintDocment - PrintXlsA02", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False

        Finally
        End Try
    End Function

#End Region

End Class
