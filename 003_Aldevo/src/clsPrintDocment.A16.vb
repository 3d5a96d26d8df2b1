' Fills an Excel report template with one or more sheet pages per office of a company: a
' license-number header, office name and counts, then up to 25 staff rows per page with name,
' birthday, sex oval, certificate number, job type, chief mark and registration number. Settings
' come from the shared gPrtOption and gConfigOption, data from clsApplication, and every new page
' repeats Page.Start and setMargin before cells are written. The finished Document is handed back
' through objDocument only when the report engine reports no error.
Option Strict Off
Option Explicit On

Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

#Region " Report Objects "
#End Region

    Public Function PrintXlsA16(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long, ByVal strSort As String, ByVal strASC As String) As Boolean

        Dim objCn As New OleDb.OleDbConnection
        Dim objDA As New OleDb.OleDbDataAdapter
        Dim strMsg As String = String.Empty
        Dim ds As New DataSet
        Dim dsAdminChange As New DataSet
        Dim dsOwner As New DataSet
        Dim dsKashira As New DataSet
        Try
            Dim dv As DataView
            Dim dv1a As DataView
            Dim dv6 As DataView
            Dim dvStaff As DataView
            Dim dvEmp As DataView
            Dim dvPref As DataView

            Dim alSort As New ArrayList
            Dim alASC As New ArrayList

            ''印刷部数
            Dim intPrintCopies As Integer = gPrtOption.intPrintCopies
            ' Print options are copied into locals up front; several of them are not read again
            ' below.
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            ' Clears the shared proxy-apply flag, so anything that reads gPrtOption after this
            ' report sees False.
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            ' The template is the standard form named after strFileName, unless a user layout name
            ' is set, in which case the user form folder path replaces it entirely.
            XlsReport1.FileName = gstrFromFilePath & strFileName + ".xls"
            If gPrtOption.strUserLayoutName <> "" Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            Me.XlsReport1.Report.Start()
            Me.XlsReport1.Report.File()

            Me.XlsReport1.Page.Start("Sheet1", "1")

            ' Sets a transparent fill and a 1.5 line weight on the drawing settings before any
            ' oval is added further down.
            Me.XlsReport1.Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
            Me.XlsReport1.Cell("").Drawing.LineWeight = 1.5

            Using clsApp As New clsApplication
                '帳票設定情報
                Call setMargin(clsApp.GetTBDocData(strFileName))

                '商号名のデータビュー取得
                dv = clsApp.GetCompanyData(lngCompanyCD)

                '事務所情報のデータビュー取得
                dv1a = clsApp.GetOfficeInfoData(lngCompanyCD)

                ' Cancellation is checked once, after company and office data are loaded and
                ' before any office page is filled.
                If gPrintCancel = True Then
                    Return False
                End If

                ''事務所数分印刷
                For index As Integer = 0 To dv1a.Count - 1

                    ' The first office uses the page opened above; each later office closes the
                    ' current page and opens a fresh copy of Sheet1, reapplying the margins.
                    If index > 0 Then
                        ''２ページ目以降
                        Me.XlsReport1.Page.End()
                        Me.XlsReport1.Page.Start("Sheet1", "1")
                        '帳票設定情報
                        Call setMargin(clsApp.GetTBDocData(strFileName))
                    End If

                    ' Joins the three license parts as 2+2+6 characters, zero-padded on the left;
                    ' parts "5", "3", "1234" give "0503001234". A missing part stays blank spaces,
                    ' so it is not turned into zeros.
                    Dim strLicenseNumber As String = Nz(dv(0)("LicenseNumber1"), "  ").PadLeft(2, "0") & _
                        Nz(dv(0)("LicenseNumber2"), "  ").PadLeft(2, "0") & _
                        Nz(dv(0)("LicenseNumber3"), "      ").PadLeft(6, "0")

                    '免許証番号の設定（更新の場合出力ない）
                    If Nz(dv(0)("LicenseType"), 0) <> 1 Then
                        ' An all-zero number is not printed; otherwise each of the 10 characters
                        ' goes into its own numbered cell.
                        If strLicenseNumber <> "0000000000" Then
                            Dim i As Integer
                            For i = 1 To 10
                                Me.XlsReport1.Cell("**申請時の免許証番号" & i).Value = Mid(strLicenseNumber, i, 1)
                            Next
                        End If
                    End If

                    ''事務所の名称
                    Me.XlsReport1.Cell("**事務所の名称").Value = Nz(dv1a(index)("OfficeNM"), "")
                    '従事する者数
                    dvEmp = clsApp.GetOfficeBelongNumData(Nz(dv1a(index)("OfficeCD"), ""))
                    ' Counts are read from the first column of the first row returned for the
                    ' office code.
                    Me.XlsReport1.Cell("**従事する者数").Value = Nz(dvEmp(0)(0), "")
                    '取引主任者数
                    dv6 = clsApp.GetEmployeeOfTradingBelongNumData(Nz(dv1a(index)("OfficeCD"), ""))
                    Me.XlsReport1.Cell("**取引主任者数").Value = Nz(dv6(0)(0), "")

                    '従業者の氏名
                    dvStaff = clsApp.GetEmployeeStaffData(Nz(dv1a(index)("OfficeCD"), ""))
                    If dvStaff.Count > 0 Then
                        ' The sort expression is the two caller strings joined with nothing
                        ' between them, so they must together form a valid DataView sort.
                        dvStaff.Sort = strSort & strASC

                        Dim intNo As Integer = 1 '従業者番号
                        For intStaffDataIndex As Integer = 0 To dvStaff.Count - 1

                            ' A page holds 25 staff rows; the 26th staff member starts a new page
                            ' that repeats the header cells and restarts numbering. With 30 staff,
                            ' page one gets rows 1 to 25 and page two rows 1 to 5.
                            If intNo > 25 Then '2012/05/16
                                ''２ページ目以降
                                Me.XlsReport1.Page.End()
                                Me.XlsReport1.Page.Start("Sheet1", "1")
                                '帳票設定情報
                                Call setMargin(clsApp.GetTBDocData(strFileName))

                                '免許証番号の設定
                                If Nz(dv(0)("LicenseType"), 0) <> 1 Then
                                    If strLicenseNumber <> "0000000000" Then
                                        Dim i As Integer
                                        For i = 1 To 10
                                            Me.XlsReport1.Cell("**申請時の免許証番号" & i).Value = Mid(strLicenseNumber, i, 1)
                                        Next
                                    End If
                                End If

                                ''事務所の名称
                                Me.XlsReport1.Cell("**事務所の名称").Value = Nz(dv1a(index)("OfficeNM"), "")
                                '従事する者数
                                Me.XlsReport1.Cell("**従事する者数").Value = Nz(dvEmp(0)(0), "")
                                '取引主任者数
                                Me.XlsReport1.Cell("**取引主任者数").Value = Nz(dv6(0)(0), "")

                                intNo = 1

                            End If

                            ' 氏名のセル指定
                            For cellPos As Integer = 1 To Nz(dvStaff(intStaffDataIndex)("NM"), Nothing).Length
                                ' Each character of the name goes into its own numbered cell for
                                ' this row.
                                Me.XlsReport1.Cell("**従事者" & intNo & "_氏名" & cellPos).Value = Mid(dvStaff(intStaffDataIndex)("NM"), cellPos, 1)
                            Next

                            For index1 As Integer = 1 To 7
                                ' A missing birthday falls back to Date.MinValue; the first 7
                                ' characters of the AdToJc result fill 7 cells, one each.
                                Me.XlsReport1.Cell("**従事者" & intNo & "_生年月日" & index1).Value = Mid(AdToJc(Nz(dvStaff(intStaffDataIndex)("Birthday"), Date.MinValue), 4, 0), index1, 1)
                            Next

                            ''性別
                            If Not IsDBNull(dvStaff(intStaffDataIndex)("Sex")) Then
                                ' Staff rows sit 3 sheet rows apart starting at row 16, so row 3
                                ' gives offset 6 and cell T22.
                                Dim offset As Integer = (intNo - 1) * 3
                                If dvStaff(intStaffDataIndex)("Sex") = "男" Then
                                    ' The oval is drawn at the left position for "男" and at the
                                    ' right position for "女"; any other value draws nothing.
                                    Me.XlsReport1.Cell("T" & 16 + offset).Drawing.AddShape(ShapeType.OvalShape, 0.5, 1.5, 5.5, 6.5)
                                ElseIf dvStaff(intStaffDataIndex)("Sex") = "女" Then
                                    Me.XlsReport1.Cell("T" & 16 + offset).Drawing.AddShape(ShapeType.OvalShape, 7.5, 1.5, 12.5, 6.5)
                                End If
                            End If

                            '証明書番号
                            Me.XlsReport1.Cell("**従事者" & intNo & "_証明書番号").Value = Nz(dvStaff(intStaffDataIndex)("EmployeeNumber2"), "")

                            '業務内容
                            If Not IsDBNull(dvStaff(intStaffDataIndex)("JobType")) Then
                                Dim strJobType As String = Nz(dvStaff(intStaffDataIndex)("JobType"), "")
                                ' Job type fits one cell up to 6 characters; longer text is split,
                                ' so "ABCDEFGHI" puts "ABCDEF" in the first cell and "GHI" in the
                                ' second.
                                If strJobType.Length <= 6 Then
                                    Me.XlsReport1.Cell("**従事者" & intNo & "_業務内容1").Value = strJobType

                                Else
                                    Me.XlsReport1.Cell("**従事者" & intNo & "_業務内容1").Value = strJobType.Substring(0, 6)

                                    Me.XlsReport1.Cell("**従事者" & intNo & "_業務内容2").Value = strJobType.Substring(6)
                                End If

                            End If

                            '主任者の種別
                            If dvStaff(intStaffDataIndex)("FullTimeTradingChiefFlag") = True Then
                                ' A set full-time chief flag prints a circle mark; otherwise the
                                ' cell is left as the template has it.
                                Me.XlsReport1.Cell("**従事者" & intNo & "_主任者の別").Value = "〇"
                            End If

                            '登録番号
                            If IsDBNull(dvStaff(intStaffDataIndex)("RegistNumber2")) And Not IsDBNull(dvStaff(0)("RegistNumber1")) Then

                            ElseIf Nz(dvStaff(intStaffDataIndex)("RegistNumber2"), "") <> "" Then   '2017/03/11 番号があるもの全て出るように修正

                                ' The registration number is zero-padded to 6 characters, so "123"
                                ' becomes "000123".
                                Dim strRegist As String = Nz(dvStaff(intStaffDataIndex)("RegistNumber2"), "      ").ToString.PadLeft(6, "0")

                                ' Codes up to 67 get a bracketed name from the lookup; other or
                                ' missing codes print eight spaces in its place.
                                If Not IsDBNull(dvStaff(intStaffDataIndex)("RegistNumber1")) AndAlso dvStaff(intStaffDataIndex)("RegistNumber1") <= 67 Then
                                    dvPref = clsApp.GetLicenseHoldersNMData(Nz(dvStaff(intStaffDataIndex)("RegistNumber1"), ""))
                                    Dim strPrefNM As String = dvPref(0)("PrefNM")
                                    ' From code 51 up, the holder name is used instead of PrefNM,
                                    ' dropping its first 4 characters and its last one; a
                                    ' 10-character name keeps characters 5 to 9.
                                    If dvStaff(intStaffDataIndex)("RegistNumber1") >= 51 Then
                                        strPrefNM = dvPref(0)("LicenseHoldersNM")
                                        strPrefNM = strPrefNM.Substring(4)
                                        strPrefNM = strPrefNM.Remove(strPrefNM.Length - 1, 1)
                                    End If

                                    ' Printed as "[(name)000123]".
                                    Me.XlsReport1.Cell("**従事者" & intNo & "_登録番号").Value = "[" & "(" & strPrefNM & ")" & strRegist & "]"
                                Else
                                    Me.XlsReport1.Cell("**従事者" & intNo & "_登録番号").Value = "[        " & strRegist & "]"
                                End If
                            End If

                            intNo = intNo + 1

                        Next
                    End If
                Next
            End Using

            ' Closes the last open page, whether it was an office page or a staff overflow page.
            Me.XlsReport1.Page.End()
            Me.XlsReport1.Report.End()

            ' objDocument is set only on success, so on any error the caller's object keeps its
            ' previous value.
            If Me.XlsReport1.ErrorNo = 0 Then
                ' ドキュメントの取得
                objDocument = Me.XlsReport1.Document
                Return True
            Else
                ' エラーあり
                Return False
            End If

        Catch ex As Exception
            ' Any exception is logged with its stack trace through gErrMsg, and the function
            ' reports failure.
            gErrMsg("clsPrintDocment - PrintXlsA16", ex.StackTrace, enmErrMsg.errResumeNext, "")

            Return False
        Finally
        End Try

    End Function

End Class
