' Fills an officer-list form template, up to four officers per page, with the company's license
' number and each officer's job code, dates, kana, name, city code and address, then passes the
' finished document back by reference. PrintXlsA11 opens the template, reads the company and its
' officer rows through clsApplication, and writes most values one character per named cell whose
' name ends in a running position number. For the prefecture, city/county/ward and
' ward/town/village parts of the address it also draws a rounded rectangle over the matching
' suffix printed on the form. Margins and the license header are rewritten on every page, and any
' exception is reported through gErrMsg and returns False.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.IO


Imports AdvanceSoftware.VBReport8
Imports AdvanceSoftware.VBReport8.CellReport


Partial Public Class clsPrintDocment


    ''' <summary>
    ''' Returns True and assigns objDocument only when the report engine ends with ErrorNo 0. It
    ''' returns False on a print cancel, an engine error or an exception. lngCompanyCD selects both
    ''' the company row and its officer rows. strFileName names the default template and also the
    ''' row passed to setMargin.
    ''' </summary>
    Public Function PrintXlsA11(ByRef objDocument As Document, lngCompanyCD As Long, strFileName As String, lngID As Long) As Boolean

        Dim cnnMain As New OleDbConnection
        Dim dadMain As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dtPrint As New DataSet
        Dim dtPrintTemp As New DataSet
        Dim dtData_1st As New DataSet
        Dim dtData_2ed As New DataSet

        Try
            Dim dvCompany As DataView
            Dim dvJobData As DataView
            Dim dvCityCD As DataView
            Dim dvYakuinData As DataView

            Dim cl1 As New ArrayList
            Dim cl2 As New ArrayList

            ' set global option
            Dim intPrtCount As Integer = gPrtOption.intPrintCopies

            Dim datAddLong As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD

            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID


            Dim XadrStr As String
            Dim XadrStr2 As String
            Dim XadrStr3 As String
            Dim XadrStr4 As String
            Dim intIdx As Integer
            Dim intLoopCnt As Integer
            Dim XPrefCD As String

            ' intUserCnt is the 1-based slot on the current page (1 to 4). It picks both the named
            ' cells (**役1_ to **役4_) and the fixed anchor rows used for shapes.
            Dim intUserCnt As Integer = 1

            ' The shared proxy-apply flag is left False after every call to this method, whatever
            ' its value was before.
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            '◎インスタンス作成
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            ' A non-empty user layout name replaces the default template path entirely, so
            ' strFileName then only selects the margin data.
            If Not gPrtOption.strUserLayoutName = String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' The report must be started, its file opened and a page begun on Sheet1 before any
            ' cell is written. Page.End and Report.End near the end close them in reverse order.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            ' These settings come before any drawing, so the rounded rectangles added later use a
            ' transparent fill and a 1.5 line weight.
            XlsReport1.Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' The Using block disposes clsApplication once all lookups are done, including on the
            ' early cancel return.
            Using cls As New clsApplication
                setMargin(cls.GetTBDocData(strFileName))


                dvCompany = cls.GetCompanyData(lngCompanyCD)
                dvYakuinData = cls.GetAdviserData(lngCompanyCD)

                ' gPrintCancel is checked once, after the company and officer lookups. A cancel
                ' returns False without ending the page or report, and once officer rows start
                ' being written the run is not interrupted.
                If gPrintCancel Then
                    Return False
                End If

                ' Builds a ten-character license string from three parts, padded with leading
                ' zeros to 2, 2 and 6 characters. A null part defaults to spaces of full width, so
                ' PadLeft leaves it unchanged. For example, parts 5, null and 123 give "05" + "  "
                ' + "000123".
                Dim strLicenseNo As String = Nz(dvCompany(0).Item("LicenseNumber1"), "  ").PadLeft(2, "0"c) &
                                        Nz(dvCompany(0).Item("LicenseNumber2"), "  ").PadLeft(2, "0"c) &
                                        Nz(dvCompany(0).Item("LicenseNumber3"), "      ").PadLeft(6, "0"c)

                '汎用
                If Nz(dvCompany(0).Item("LicenseType"), 0) <> 1 Then
                    ' The header is written only when LicenseType is not 1 and the string is not
                    ' all zeros. Each of its ten characters goes to its own cell, numbered 1 to
                    ' 10.
                    If strLicenseNo <> "0000000000" Then
                        For i As Integer = 1 To 10
                            XlsReport1.Cell("**申請時の免許証番号" & i).Value = Mid(strLicenseNo, i, 1)
                        Next
                    End If
                End If


                ' When there are zero officer rows, the loop is skipped and the placeholder cell
                ' is filled instead.
                intLoopCnt = dvYakuinData.Count

                If intLoopCnt > 0 Then

                    For intIdx = 0 To intLoopCnt - 1

                        ' Once four slots are used, the page is closed and a new Sheet1 page is
                        ' begun, with margins and the license header written again. For example,
                        ' with six officers, rows 0–3 fill slots 1–4 on page one and rows 4–5 fill
                        ' slots 1–2 on page two.
                        If intUserCnt >= 5 Then
                            XlsReport1.Page.End()
                            XlsReport1.Page.Start("Sheet1", "1")
                            setMargin(cls.GetTBDocData(strFileName))

                            '汎用
                            If Nz(dvCompany(0).Item("LicenseType"), 0) <> 1 Then
                                If strLicenseNo <> "0000000000" Then
                                    For i As Integer = 1 To 10
                                        XlsReport1.Cell("**申請時の免許証番号" & i).Value = Mid(strLicenseNo, i, 1)
                                    Next
                                End If
                            End If

                            intUserCnt = 1
                        End If

                        ' Job data is looked up by the officer's StaffCD, and only the first
                        ' returned row is read.
                        dvJobData = cls.GetJoBData(Nz(dvYakuinData.Item(intIdx).Item("StaffCD"), ""))

                        ' The job code is padded to two characters. A null code becomes two
                        ' spaces, which are still written; only "00" skips the two cells.
                        Dim strJobCD As String = Nz(dvJobData(0).Item("JobNMCD"), "  ").ToString.PadLeft(2, "0"c)
                        If strJobCD <> "00" Then
                            For index As Integer = 1 To 2
                                XlsReport1.Cell("**役" & intUserCnt & "_役名コード" & index).Value = Mid(strJobCD, index, 1)
                            Next
                        End If

                        ' The AdToJc result for the joined date is split across seven
                        ' single-character cells. A null date is passed as Date.MinValue.
                        For index As Integer = 1 To 7
                            XlsReport1.Cell("**役" & intUserCnt & "_就任年月日" & index).Value = Mid(AdToJc(Nz(dvYakuinData.Item(intIdx).Item("JoinedDate"), Date.MinValue), 4, 0), index, 1)
                        Next

                        ' The kana is converted to narrow form before splitting. The number of
                        ' cells written equals the length after that conversion.
                        Dim strKana As String = StrConv(Nz(dvYakuinData.Item(intIdx).Item("StaffKana"), ""), VbStrConv.Narrow)

                        For i As Integer = 1 To strKana.Length
                            XlsReport1.Cell("**役" & intUserCnt & "_フリガナ" & i).Value = Mid(strKana, i, 1)
                        Next

                        Dim strNewNM As String = Nz(dvYakuinData.Item(intIdx).Item("NM"))

                        ' The loop bound comes from the Nz-guarded name, but each character is
                        ' read again from the raw NM field.
                        For i As Integer = 1 To strNewNM.Length
                            XlsReport1.Cell("**役" & intUserCnt & "_氏名" & i).Value = Mid(dvYakuinData.Item(intIdx).Item("NM"), i, 1)
                        Next

                        For index As Integer = 1 To 7
                            XlsReport1.Cell("**役" & intUserCnt & "_生年月日" & index).Value = Mid(AdToJc(Nz(dvYakuinData.Item(intIdx).Item("Birthday"), Date.MinValue), 4, 0), index, 1)
                        Next

                        '＠市区町村コード
                        XPrefCD = mclsCP.CalctCityCD(Nz(dvYakuinData.Item(intIdx).Item("CityCD"), 0), False)

                        ' Mid returns an empty string for positions past the end, so a city code
                        ' shorter than six characters leaves the trailing cells empty.
                        For index As Integer = 1 To 6
                            XlsReport1.Cell("**役" & intUserCnt & "_市区町村コード" & index).Value = Mid(XPrefCD, index, 1)
                        Next

                        '＠住所
                        dvCityCD = cls.GetCityCDData(dvYakuinData.Item(intIdx).Item("CityCD"))

                        ' PrefName1 is the prefecture name, and its last character is the suffix.
                        ' When CityCD is 0, the last two characters are dropped and no shape is
                        ' drawn. Otherwise only the last character is dropped, and a rectangle is
                        ' drawn to mark the suffix.
                        If Not IsDBNull(dvCityCD(0).Item("PrefName1")) Then
                            If dvYakuinData(intIdx).Item("CityCD") = 0 Then
                                ' Under Option Strict Off, the length is stored as a string in
                                ' XadrStr2 and converted back to a number for the subtraction
                                ' below.
                                XadrStr2 = dvCityCD(0).Item("PrefName1").Length
                                XadrStr = dvCityCD(0).Item("PrefName1").Substring(0, XadrStr2 - 2)
                                XlsReport1.Cell("**役" & intUserCnt & "_都道府県").Value = XadrStr
                            Else
                                XadrStr2 = Strings.Right(dvCityCD(0).Item("PrefName1"), 1)
                                XadrStr3 = dvCityCD(0).Item("PrefName1").Length
                                XadrStr = dvCityCD(0).Item("PrefName1").Substring(0, XadrStr3 - 1)
                                XlsReport1.Cell("**役" & intUserCnt & "_都道府県").Value = XadrStr

                                ' The shape anchors step down nine rows per slot: R16, R25, R34
                                ' and R43. Within an anchor, the box's x range moves right by 3.5
                                ' per suffix (都, 道, 府, 県), from 0.5 to 5.5 up to 11 to 16. For
                                ' example, a name ending in 府 in slot 3 draws at R34 from 7.5 to
                                ' 12.5.
                                Select Case intUserCnt
                                    Case 1
                                        Select Case XadrStr2
                                            Case "都"
                                                XlsReport1.Cell("R16").Drawing.AddShape(ShapeType.RectangleRound, 0.5, 1.5, 5.5, 6.5)
                                            Case "道"
                                                XlsReport1.Cell("R16").Drawing.AddShape(ShapeType.RectangleRound, 4, 1.5, 9, 6.5)
                                            Case "府"
                                                XlsReport1.Cell("R16").Drawing.AddShape(ShapeType.RectangleRound, 7.5, 1.5, 12.5, 6.5)
                                            Case "県"
                                                XlsReport1.Cell("R16").Drawing.AddShape(ShapeType.RectangleRound, 11, 1.5, 16, 6.5)
                                        End Select
                                    Case 2
                                        Select Case XadrStr2
                                            Case "都"
                                                XlsReport1.Cell("R25").Drawing.AddShape(ShapeType.RectangleRound, 0.5, 1.5, 5.5, 6.5)
                                            Case "道"
                                                XlsReport1.Cell("R25").Drawing.AddShape(ShapeType.RectangleRound, 4, 1.5, 9, 6.5)
                                            Case "府"
                                                XlsReport1.Cell("R25").Drawing.AddShape(ShapeType.RectangleRound, 7.5, 1.5, 12.5, 6.5)
                                            Case "県"
                                                XlsReport1.Cell("R25").Drawing.AddShape(ShapeType.RectangleRound, 11, 1.5, 16, 6.5)
                                        End Select
                                    Case 3
                                        Select Case XadrStr2
                                            Case "都"
                                                XlsReport1.Cell("R34").Drawing.AddShape(ShapeType.RectangleRound, 0.5, 1.5, 5.5, 6.5)
                                            Case "道"
                                                XlsReport1.Cell("R34").Drawing.AddShape(ShapeType.RectangleRound, 4, 1.5, 9, 6.5)
                                            Case "府"
                                                XlsReport1.Cell("R34").Drawing.AddShape(ShapeType.RectangleRound, 7.5, 1.5, 12.5, 6.5)
                                            Case "県"
                                                XlsReport1.Cell("R34").Drawing.AddShape(ShapeType.RectangleRound, 11, 1.5, 16, 6.5)
                                        End Select
                                    Case 4
                                        Select Case XadrStr2
                                            Case "都"
                                                XlsReport1.Cell("R43").Drawing.AddShape(ShapeType.RectangleRound, 0.5, 1.5, 5.5, 6.5)
                                            Case "道"
                                                XlsReport1.Cell("R43").Drawing.AddShape(ShapeType.RectangleRound, 4, 1.5, 9, 6.5)
                                            Case "府"
                                                XlsReport1.Cell("R43").Drawing.AddShape(ShapeType.RectangleRound, 7.5, 1.5, 12.5, 6.5)
                                            Case "県"
                                                XlsReport1.Cell("R43").Drawing.AddShape(ShapeType.RectangleRound, 11, 1.5, 16, 6.5)
                                        End Select
                                End Select
                            End If

                        End If


                        ' PrefName2 follows the same strip-last-character pattern, using the Y
                        ' column anchors and offsets 5.5, 9 and 12.5 for 市, 郡 and 区. A null or
                        ' empty value skips both the text and the shape.
                        If Not Nz(dvCityCD(0).Item("PrefName2"), "") = "" Then
                            XadrStr3 = Strings.Right(dvCityCD(0).Item("PrefName2"), 1)
                            XadrStr4 = dvCityCD(0).Item("PrefName2").Length
                            XadrStr = dvCityCD(0).Item("PrefName2").Substring(0, XadrStr4 - 1)
                            XlsReport1.Cell("**役" & intUserCnt & "_市郡区").Value = XadrStr

                            Select Case intUserCnt
                                Case 1
                                    Select Case XadrStr3
                                        Case "市"
                                            XlsReport1.Cell("Y16").Drawing.AddShape(ShapeType.RectangleRound, 5.5, 1.5, 10.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Y16").Drawing.AddShape(ShapeType.RectangleRound, 9, 1.5, 14, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Y16").Drawing.AddShape(ShapeType.RectangleRound, 12.5, 1.5, 17.5, 6.5)
                                    End Select

                                Case 2
                                    Select Case XadrStr3
                                        Case "市"
                                            XlsReport1.Cell("Y25").Drawing.AddShape(ShapeType.RectangleRound, 5.5, 1.5, 10.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Y25").Drawing.AddShape(ShapeType.RectangleRound, 9, 1.5, 14, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Y25").Drawing.AddShape(ShapeType.RectangleRound, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 3
                                    Select Case XadrStr3
                                        Case "市"
                                            XlsReport1.Cell("Y34").Drawing.AddShape(ShapeType.RectangleRound, 5.5, 1.5, 10.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Y34").Drawing.AddShape(ShapeType.RectangleRound, 9, 1.5, 14, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Y34").Drawing.AddShape(ShapeType.RectangleRound, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 4
                                    Select Case XadrStr3
                                        Case "市"
                                            XlsReport1.Cell("Y43").Drawing.AddShape(ShapeType.RectangleRound, 5.5, 1.5, 10.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Y43").Drawing.AddShape(ShapeType.RectangleRound, 9, 1.5, 14, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Y43").Drawing.AddShape(ShapeType.RectangleRound, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                            End Select
                        End If

                        ' PrefName3 does the same for 区, 町 and 村 at the AG column anchors. Note
                        ' that XadrStr2 is reused here to hold this value's length.
                        If Not Nz(dvCityCD(0).Item("PrefName3"), "") = "" Then
                            XadrStr4 = Strings.Right(dvCityCD(0).Item("PrefName3"), 1)
                            XadrStr2 = dvCityCD(0).Item("PrefName3").Length
                            XadrStr = dvCityCD(0).Item("PrefName3").Substring(0, XadrStr2 - 1)
                            XlsReport1.Cell("**役" & intUserCnt & "_区町村").Value = XadrStr

                            Select Case intUserCnt
                                Case 1
                                    Select Case XadrStr4
                                        Case "区"
                                            XlsReport1.Cell("AG16").Drawing.AddShape(ShapeType.RectangleRound, 5.5, 1.5, 10.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AG16").Drawing.AddShape(ShapeType.RectangleRound, 9, 1.5, 14, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AG16").Drawing.AddShape(ShapeType.RectangleRound, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 2
                                    Select Case XadrStr4
                                        Case "区"
                                            XlsReport1.Cell("AG25").Drawing.AddShape(ShapeType.RectangleRound, 5.5, 1.5, 10.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AG25").Drawing.AddShape(ShapeType.RectangleRound, 9, 1.5, 14, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AG25").Drawing.AddShape(ShapeType.RectangleRound, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 3
                                    Select Case XadrStr4
                                        Case "区"
                                            XlsReport1.Cell("AG34").Drawing.AddShape(ShapeType.RectangleRound, 5.5, 1.5, 10.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AG34").Drawing.AddShape(ShapeType.RectangleRound, 9, 1.5, 14, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AG34").Drawing.AddShape(ShapeType.RectangleRound, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 4
                                    Select Case XadrStr4
                                        Case "区"
                                            XlsReport1.Cell("AG43").Drawing.AddShape(ShapeType.RectangleRound, 5.5, 1.5, 10.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AG43").Drawing.AddShape(ShapeType.RectangleRound, 9, 1.5, 14, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AG43").Drawing.AddShape(ShapeType.RectangleRound, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                            End Select
                        End If


                        Dim XadrStr5 As String
                        ' Address1 and Address2 are joined into one string, with a null part
                        ' counting as empty.
                        XadrStr5 = Nz(dvYakuinData.Item(intIdx).Item("Address1"), "") & Nz(dvYakuinData.Item(intIdx).Item("Address2"), "")

                        For index As Integer = 1 To XadrStr5.Length
                            ' The loop bound is the unconverted length, while each cell takes the
                            ' character at the same position of the full-width string.
                            XlsReport1.Cell("**役" & intUserCnt & "_住所" & index).Value = Mid(StrConv(XadrStr5, VbStrConv.Wide), index, 1)
                        Next
                        ' The slot advances after every officer. The check at the top of the loop
                        ' starts a new page when the slot reaches 5.
                        intUserCnt += 1
                    Next
                Else
                    ' Shown only when the company has no officer rows; the page then holds just
                    ' the margins, the license header and this text.
                    XlsReport1.Cell("**該当者なし").Value = "該　当　者　な　し"
                End If
            End Using

            ' The page and report are closed in every non-exception path that reaches here,
            ' whether or not any officers were written.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' A nonzero ErrorNo means the engine failed, so the method returns False and leaves
            ' the caller's objDocument unchanged.
            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' The stack trace is logged in resume-next mode and False is returned. objDocument is
            ' never assigned on this path.
            gErrMsg("clsPrintDocment - PrintXlsA11", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False

        Finally
        End Try
    End Function


End Class
