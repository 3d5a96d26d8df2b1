' Fills two Excel form templates through the shared XlsReport1 report object and passes the
' finished Document back through the ByRef parameter. Each function picks the template path,
' starts the report and its sheet, and loads rows through clsApplication; PrintXlsE04 also runs
' one OleDb query of its own. It then writes values into named cells and draws strike lines or
' circles at fixed positions inside cells. Dates are written as a Japanese era name plus the year
' within that era, the month and the day. Both functions return True only when the report ends
' with ErrorNo 0. The cancel flag, any exception or a report error makes them return False.
Option Strict Off
Option Explicit On

Imports AdvanceSoftware.VBReport8
Imports System.Drawing
Imports System.Drawing.Printing

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' Builds the E03 form from the promise row for lngID and the Licensee text in that row. It
    ''' returns False on cancel, on an exception, or when XlsReport1 reports an error.
    ''' </summary>
    Public Function PrintXlsE03(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean
        Try
            Dim dvMaster As DataView
            Dim dvLicenseInfo As DataView
            Dim aryDelData As New ArrayList
            Dim aryUpdData As New ArrayList
            Dim intPrtCopies As Integer = CInt(gPrtOption.intPrintCopies)       'Print Copies
            Dim dtmAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD              ' Print option
            Dim blnPrtApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrtGrCertificate As Boolean = gPrtOption.blnPrefForm
            Dim lngPrtGrCertificate As Long = gPrtOption.lngPrefCD
            Dim blnPrtDrawFromApp As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            ' The default template is the form name under gstrFromFilePath with ".xls" appended. A
            ' non-empty user layout name replaces that whole path, and it is used as it stands
            ' with no extension added.
            XlsReport1.FileName = (gstrFromFilePath + strFileName) & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            ' The order matters here: the file is chosen before Report.Start, and every cell write
            ' and drawing in this function comes between Page.Start and Page.End.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            'クラス生成()
            Using objClsApplication As New clsApplication
                '余白の設定を行う
                Call setMargin(objClsApplication.GetTBDocData(strFileName))

                ' Only row 0 of each view is read. If the promise view is empty, dvMaster(0)
                ' throws, and the Catch block turns that into a False result.
                dvMaster = objClsApplication.GetPromiseData(lngID)
                dvLicenseInfo = objClsApplication.GetLicenseHolderData(gCompanyInfo.lngCompanyCD)

                ' Cancellation is checked after the data loads and before anything is written.
                ' Returning from inside the Using still disposes objClsApplication.
                If gPrintCancel = True Then
                    Return False
                End If

                ' A DBNull date writes nothing. A value equal to CDate("0:00:00") is treated as
                ' unset and is also skipped.
                If Not IsDBNull(dvMaster(0)("Date")) Then
                    If Nz(dvMaster(0)("Date"), "") = CDate("0:00:00") Then
                    Else
                        Dim dtmDate As Date = Nz(dvMaster(0)("Date"), "")
                        Dim strDate As String = String.Empty
                        Dim ci = New System.Globalization.CultureInfo("ja-JP", True)
                        ' With JapaneseCalendar on the culture, "gg" gives the era name and "yy"
                        ' gives the two-digit year within that era. CInt drops the leading zero,
                        ' so era year "05" is written as 5.
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                        XlsReport1.Cell("**年号").Value = dtmDate.ToString("gg", ci)
                        XlsReport1.Cell("**年").Value = CInt(dtmDate.ToString("yy", ci))
                        XlsReport1.Cell("**月").Value = CInt(dtmDate.ToString("MM", ci))
                        XlsReport1.Cell("**日").Value = CInt(dtmDate.ToString("dd", ci))
                    End If
                End If

                '20220207 ADD S
                '==========================================================================================
                Dim blnFlg As Boolean = False
                '==========================================================================================
                '20220207 ADD E

                If blnFlg = False Then
                    '-------------------------------------------------
                    '知事・地方整備局長 
                    '-------------------------------------------------
                    Dim regist As String = String.Empty         '宛先モード
                    ' Only the last character of Licensee chooses the branch below. For example, a
                    ' name ending in "局" goes to the third branch and gets "長" appended.
                    regist = mclsCP.gvarNullToEmpty(dvMaster(0)("Licensee"))
                    regist = Right(regist, 1)

                    ' This exact-name test must come before the "局" test. The name also ends in
                    ' "局" and would otherwise take that branch.
                    If mclsCP.gvarNullToEmpty(dvMaster(0)("Licensee")) = "北海道開発局" Then
                        XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                        ' Each pair of AddLine calls draws two parallel horizontal lines, 1 unit
                        ' apart, across the given cell. Which cells get struck out depends on the
                        ' branch taken.
                        XlsReport1.Cell("G20").Drawing.AddLine(ShapeType.Line, 2.0, 2.5, 27.0, 2.5)
                        XlsReport1.Cell("G20").Drawing.AddLine(ShapeType.Line, 2.0, 3.5, 27.0, 3.5)
                        XlsReport1.Cell("J22").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 15.0, 2.5)
                        XlsReport1.Cell("J22").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 15.0, 3.5)
                    ElseIf regist = "長" Then
                        ' A name already ending in "長" is printed unchanged.
                        XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvMaster(0)("Licensee"))

                        XlsReport1.Cell("G21").Drawing.AddLine(ShapeType.Line, 2.0, 2.5, 27.0, 2.5)
                        XlsReport1.Cell("G21").Drawing.AddLine(ShapeType.Line, 2.0, 3.5, 27.0, 3.5)
                        XlsReport1.Cell("J22").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 15.0, 2.5)
                        XlsReport1.Cell("J22").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 15.0, 3.5)
                    ElseIf regist = "局" Then
                        XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvMaster(0)("Licensee")) & "長"
                        XlsReport1.Cell("G21").Drawing.AddLine(ShapeType.Line, 2.0, 2.5, 27.0, 2.5)
                        XlsReport1.Cell("G21").Drawing.AddLine(ShapeType.Line, 2.0, 3.5, 27.0, 3.5)
                        XlsReport1.Cell("J22").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 15.0, 2.5)
                        XlsReport1.Cell("J22").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 15.0, 3.5)

                    Else
                        ' Any other Licensee goes into the governor cell. The bureau cell gets the
                        ' generic label, and that wording is then lined through in G20 and G21.
                        XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvMaster(0)("Licensee"))
                        XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                        XlsReport1.Cell("G20").Drawing.AddLine(ShapeType.Line, 2.0, 2.5, 27.0, 2.5)
                        XlsReport1.Cell("G20").Drawing.AddLine(ShapeType.Line, 2.0, 3.5, 27.0, 3.5)
                        XlsReport1.Cell("G21").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                        XlsReport1.Cell("G21").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                    End If
                End If
            End Using

            ' This is written after the Using block ends, from the promise row that was already
            ' loaded. An absent Name becomes an empty string.
            XlsReport1.Cell("**氏名").Value = Nz(dvMaster(0)("Name"), "")

            'Document End
            XlsReport1.Page.End()

            '20100208 UPD S
            XlsReport1.Report.End()
            ' The Document is handed out only on success. On failure objDocument keeps whatever
            ' the caller passed in.
            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If
            '20100208 UPD E
        Catch exp As Exception
            ' The stack trace is reported through gErrMsg with errResumeNext, and the caller then
            ' sees False.
            Call gErrMsg("clsPrintDocment - PrintXlsE03", exp.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try
    End Function

    '----------------------------------------------------------------------------
    '   Procedure:  PrintXlsE04
    '      Number:  135120
    '        Date:  2006/07/03
    '   Parameter:  Document - 
    '----------------------------------------------------------------------------
    Public Function PrintXlsE04(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean
        'Document :- D O C U M E N T S E C T I O N
        Dim conData As New OleDbConnection      ' Database connection
        ' The adapter and connection are used once, for the TB_CompanyInfo query below.
        Dim damData As New OleDbDataAdapter     ' データセット
        Dim strSQL As String = String.Empty     ' SQL
        Dim dstData As New DataSet              ' License holder info
        Dim dstCouncilInfo As DataSet = New DataSet        ' Council info
        Dim dstApplicantInfo As DataSet = New DataSet      ' Client info
        Dim dstForeignerInfo As DataSet = New DataSet      ' License holder info for foreigner

        Try
            Dim dtbData As DataTable            ' License holder info
            Dim dvMaster As DataView
            Dim dvApplicant As DataView
            Dim dvLicenseInfo As DataView
            Dim aryDelData As New ArrayList
            Dim aryUpdData As New ArrayList
            Dim intPrtCopies As Integer = CInt(gPrtOption.intPrintCopies)       'Print Copies
            Dim dtmAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD              ' Print option
            Dim blnPrtApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrtGrCertificate As Boolean = gPrtOption.blnPrefForm
            Dim lngPrtGrCertificate As Long = gPrtOption.lngPrefCD
            Dim blnPrtDrawFromApp As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' Clears the shared proxy flag before PrintFormalityAgent runs. Anything that reads
            ' gPrtOption afterwards sees False.
            If gPrtOption.blnProxyApply Then
                gPrtOption.blnProxyApply = False
            End If

            conData.ConnectionString = gstrCon
            ' lngCompanyCD is a Long, so the concatenated WHERE clause always holds a plain
            ' integer literal.
            strSQL = "SELECT * FROM TB_CompanyInfo WHERE CompanyCD = " & lngCompanyCD
            damData.SelectCommand = New OleDbCommand(strSQL, conData)
            dstData.Clear()
            ' Fill opens the closed connection itself and closes it again afterwards.
            damData.Fill(dstData)
            dtbData = dstData.Tables(0)
            dvMaster = dtbData.DefaultView

            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            '20071010 add
            XlsReport1.Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
            ' These drawing settings are applied before the page starts and before any line or
            ' circle is added below.
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            XlsReport1.Page.Start("Sheet1", "1")

            'クラス生成()
            Using objClsApplication As New clsApplication
                '余白の設定を行う
                Call setMargin(objClsApplication.GetTBDocData(strFileName))

                ' This is called after margins are set and before any date or name cell is
                ' written.
                PrintFormalityAgent(strFileName, 1, True)

                '年月日の設定
                If Not IsDBNull(dtmAddDate) Then
                    ' dtmAddDate comes from the print options, not from the database. The zero
                    ' value CDate("0:00:00") means no date, and the date cells are left blank.
                    If dtmAddDate <> CDate("0:00:00") Then
                        Dim dtmDate As Date = mclsCP.gvarNullToEmpty(dtmAddDate)
                        Dim strDate As String = String.Empty
                        '20100122 UPD S 元号が切り替わったときに変わるようにする
                        Dim ci = New System.Globalization.CultureInfo("ja-JP", True)
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                        XlsReport1.Cell("**年号").Value = dtmDate.ToString("gg", ci)
                        XlsReport1.Cell("**年").Value = CInt(dtmDate.ToString("yy", ci))
                        XlsReport1.Cell("**月").Value = CInt(dtmDate.ToString("MM", ci))
                        XlsReport1.Cell("**日").Value = CInt(dtmDate.ToString("dd", ci))
                        '20100122 UPD E
                    End If
                End If

                ' The addressee comes from the license holder row for the lngCompanyCD parameter.
                ' The notifier, company and reason fields come from the row GetClosedData returns
                ' for lngID.
                dvApplicant = objClsApplication.GetLicenseHolderData(lngCompanyCD)
                dvLicenseInfo = objClsApplication.GetClosedData(lngID)
                '削除所
                If gPrintCancel = True Then
                    Return False
                End If

                Dim AddressFlag As Boolean = False
                ' RegionalBureauCD is read as follows: DBNull or 0 leaves AddressFlag False, so
                ' the governor wording is used. 1 prints RegionalBureauNM unchanged and strikes
                ' C11 and B13. 10 prints it unchanged and strikes B12 and B13. Any other code,
                ' such as 3, prints the name with "長" appended and strikes B12 and B13.
                If Not IsDBNull(dvApplicant(0)("RegionalBureauCD")) Then
                    If dvApplicant(0)("RegionalBureauCD") <> 0 Then
                        If dvApplicant(0)("RegionalBureauCD") <> 1 Then
                            If dvApplicant(0)("RegionalBureauCD") <> 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvApplicant(0)("RegionalBureauNM")) & "長"
                            ElseIf dvApplicant(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvApplicant(0)("RegionalBureauNM"))
                            End If
                            XlsReport1.Cell("B12").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("B12").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("B13").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("B13").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                            AddressFlag = True
                        Else
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvApplicant(0)("RegionalBureauNM"))
                            XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.Line, 5.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.Line, 5.0, 3.5, 30.0, 3.5)
                            XlsReport1.Cell("B13").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                            XlsReport1.Cell("B13").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                            AddressFlag = True
                        End If
                    End If
                End If

                ' This is the governor case. LicenseHoldersNM fills the governor cell, the bureau
                ' cell gets the generic label, and that wording is struck in C11 and C12.
                If AddressFlag = False Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvApplicant(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.Line, 4.0, 2.5, 30.0, 2.5)
                    XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.Line, 4.0, 3.5, 30.0, 3.5)
                    XlsReport1.Cell("C12").Drawing.AddLine(ShapeType.Line, 0.0, 2.5, 30.0, 2.5)
                    XlsReport1.Cell("C12").Drawing.AddLine(ShapeType.Line, 0.0, 3.5, 30.0, 3.5)
                End If

                '届出者住所
                Dim strNotiAddress As String = String.Empty
                strNotiAddress = CStr(mclsCP.gvarNullToEmpty(Nz(dvLicenseInfo(0)("NotificationPersonAddress"), "")))
                If strNotiAddress.Length <= 30 Then
                    XlsReport1.Cell("**届出者_住所1").Value = strNotiAddress.Substring(0, strNotiAddress.Length)
                ElseIf strNotiAddress.Length <= 60 Then
                    XlsReport1.Cell("**届出者_住所1").Value = strNotiAddress.Substring(0, 30)
                    XlsReport1.Cell("**届出者_住所2").Value = strNotiAddress.Substring(30, strNotiAddress.Length - 30)
                ElseIf strNotiAddress.Length <= 90 Then
                    XlsReport1.Cell("**届出者_住所1").Value = strNotiAddress.Substring(0, 30)
                    XlsReport1.Cell("**届出者_住所2").Value = strNotiAddress.Substring(30, 30)
                    XlsReport1.Cell("**届出者_住所3").Value = strNotiAddress.Substring(60, strNotiAddress.Length - 60)
                ElseIf strNotiAddress.Length <= 120 Then
                    XlsReport1.Cell("**届出者_住所1").Value = strNotiAddress.Substring(0, 30)
                    XlsReport1.Cell("**届出者_住所2").Value = strNotiAddress.Substring(30, 30)
                    XlsReport1.Cell("**届出者_住所3").Value = strNotiAddress.Substring(60, 30)
                    XlsReport1.Cell("**届出者_住所4").Value = strNotiAddress.Substring(90, strNotiAddress.Length - 90)
                End If

                XlsReport1.Cell("**届出者_役職").Value = mclsCP.gvarNullToEmpty(dvLicenseInfo(0)("NotificationPersonExecutiveNM"))
                XlsReport1.Cell("**届出者_氏名").Value = mclsCP.gvarNullToEmpty(dvLicenseInfo(0)("NotificationPersonName"))

                '免許
                PrintLicenseNumber(CInt(gCompanyInfo.lngCompanyCD))

                XlsReport1.Cell("**商号又は名称").Value = mclsCP.gvarNullToEmpty(dvLicenseInfo(0)("TRN"))
                XlsReport1.Cell("**氏名").Value = mclsCP.gvarNullToEmpty(dvLicenseInfo(0)("RepresentativeName"))

                Dim strAddress As String = String.Empty
                strAddress = CStr(mclsCP.gvarNullToEmpty(Nz(dvLicenseInfo(0)("Address"), "")))
                If strAddress.Length <= 36 Then
                    XlsReport1.Cell("**所在地1").Value = strAddress.Substring(0, strAddress.Length)
                ElseIf strAddress.Length <= 72 Then
                    XlsReport1.Cell("**所在地1").Value = strAddress.Substring(0, 36)
                    XlsReport1.Cell("**所在地2").Value = strAddress.Substring(36, strAddress.Length - 36)
                End If

                '理由
                If Not IsDBNull(dvLicenseInfo(0)("NotificationDate")) Then
                    If Nz(dvLicenseInfo(0)("NotificationDate"), "") = CDate("0:00:00") Then
                    Else
                        Dim dtmDate As Date = mclsCP.gvarNullToEmpty(Nz(dvLicenseInfo(0)("NotificationDate"), ""))
                        Dim strDate As String = String.Empty
                        '20100122 UPD S 元号が切り替わったときに変わるようにする
                        Dim ci = New System.Globalization.CultureInfo("ja-JP", True)
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                        XlsReport1.Cell("**理由_年号").Value = dtmDate.ToString("gg", ci)
                        XlsReport1.Cell("**理由_年").Value = CInt(dtmDate.ToString("yy", ci))
                        XlsReport1.Cell("**理由_月").Value = CInt(dtmDate.ToString("MM", ci))
                        XlsReport1.Cell("**理由_日").Value = CInt(dtmDate.ToString("dd", ci))
                        '20100122 UPD E
                    End If
                End If

                ' A null reason defaults to 0, which matches no Case, so no circle is drawn. With
                ' Option Strict Off, the string is converted to a number for each comparison, so
                ' "3" circles S25.
                Dim strChangeCD As String = Nz(dvLicenseInfo(0)("NotificationReason"), 0)
                Select Case strChangeCD
                    Case 1
                        ' The four numbers locate the circle inside the cell. Each case uses its
                        ' own offsets to fit the option text in that column.
                        XlsReport1.Cell("J25").Drawing.AddShape(ShapeType.Circle, 1, 4, 7, 10)
                    Case 2
                        XlsReport1.Cell("M25").Drawing.AddShape(ShapeType.Circle, 1, 4, 7, 10)
                    Case 3
                        XlsReport1.Cell("S25").Drawing.AddShape(ShapeType.Circle, 2, 4, 8, 10)
                    Case 4
                        XlsReport1.Cell("V25").Drawing.AddShape(ShapeType.Circle, 1, 4, 7, 10)
                    Case 5
                        XlsReport1.Cell("Y25").Drawing.AddShape(ShapeType.Circle, 1, 4, 7, 10)
                End Select

                ' Relationship uses the same scheme on row 35. A code outside 1-5, or a null
                ' value, draws nothing.
                Dim strAppCD As String = Nz(dvLicenseInfo(0)("Relationship"), 0)
                Select Case strAppCD
                    Case 1
                        XlsReport1.Cell("J35").Drawing.AddShape(ShapeType.Circle, 1, 3.5, 7, 9.5)
                    Case 2
                        XlsReport1.Cell("M35").Drawing.AddShape(ShapeType.Circle, 4, 3.5, 10, 9.5)
                    Case 3
                        XlsReport1.Cell("R35").Drawing.AddShape(ShapeType.Circle, 3.5, 3.5, 9.5, 9.5)
                    Case 4
                        XlsReport1.Cell("W35").Drawing.AddShape(ShapeType.Circle, 4, 3.5, 10, 9.5)
                    Case 5
                        XlsReport1.Cell("AA35").Drawing.AddShape(ShapeType.Circle, 2, 3.5, 8, 9.5)
                End Select
            End Using

            ' The page is closed after the Using block, so objClsApplication is already disposed
            ' when the report ends.
            XlsReport1.Page.End()

            XlsReport1.Report.End()
            ' As in PrintXlsE03, objDocument is set only when ErrorNo is 0.
            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If
        Catch exp As Exception
            ' Exceptions from the SQL fill, from empty views or from cell writes all end here and
            ' return False.
            Call gErrMsg("clsPrintDocment - PrintXlsE04", exp.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try
    End Function

End Class
