' Builds two Excel-template reports through the XlsReport1 component and supplies small helpers
' for null-to-string conversion and code-table lookups. PrintXlsZ09 writes a staff roster, putting
' header cells on each page and each data row into numbered cell sets, and starts a new page after
' 25 rows. PrintXlsZ99 fills a one-page form from the TB_UserInfo row with the highest ID. Both
' report methods follow the same order: choose the template, Report.Start, Report.File, margins,
' then Page.Start, cell values and Page.End, then Report.End. Each hands back the built Document
' only when ErrorNo is NoError. The lookup functions run parameterized OleDb queries against
' gstrCon and return an empty string when no row matches.
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.VisualBasic
Imports AdvanceSoftware.VBReport8
Imports System.Windows.Forms

Imports System.Diagnostics
Imports System.Globalization
Imports System.Drawing.Printing

Partial Public Class clsPrintDocment

    'Z帳票の作成
    Public Function PrintXlsZ09(ByRef objDocument As AdvanceSoftware.VBReport8.Document, lngCompanyCD As Long, dr As DataRow, dt As DataTable, strFileName As String) As Boolean
        Dim dbCon As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dsPrint As New DataSet
        Dim dsP1 As New DataSet
        Dim dsP2 As New DataSet
        Dim dvP As DataView
        Dim lngIndex As Long = 0
        Dim lngCnt As Long = 0
        Dim strDatNo As String

        Dim alTempFilePath As New ArrayList
        Dim alPrintFilePath As New ArrayList

        Dim intPrintCopies As Integer
        Dim strWorkCD As String
        Dim dateAddDate As Date

        Dim blnApplicant As Boolean
        Dim blnPrefForm As Boolean
        Dim lngPrefCD As Long
        Dim blnFormalityAgent As Boolean
        Dim lngUserInfoID As Long
        Dim intStaffCount As Integer

        Try
            'prtOptionの値を取得
            intPrintCopies = gPrtOption.intPrintCopies
            dateAddDate = gPrtOption.dateAddDate
            strWorkCD = gPrtOption.strWorkCD

            blnApplicant = gPrtOption.blnApplicant
            blnPrefForm = gPrtOption.blnPrefForm
            lngPrefCD = gPrtOption.lngPrefCD
            blnFormalityAgent = gPrtOption.blnFormalityAgent
            lngUserInfoID = gPrtOption.lngUserInfoID

            ' 行数
            intStaffCount = 1
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False        'データ整合性のため、値をクリアする

            End If

            ' The template path is gstrFromFilePath followed by the row's Form column and ".xls",
            ' so a Form value of "Z09" opens gstrFromFilePath & "Z09.xls".
            XlsReport1.FileName = gstrFromFilePath & dr.Item("Form") & ".xls"
            ' A non-empty user layout name replaces the whole path with a file under the user form
            ' folder; the name is used as given, so it must carry its own extension.
            if (gPrtOption.strUserLayoutName<>String.Empty) then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            end if
            '-----------------------------------------------------------------------------------------------------
            XlsReport1.Report.Start()				                                    '帳票の定義開始
            XlsReport1.Report.File()									                '保存ファイル名を定義する

            'ページを定義
            XlsReport1.Page.Start("Sheet1", "1")									    '「Sheet1」を追加
            '印刷帳票にデータを設定
            Using clsApp As New clsApplication
                ' Margins come from the document definition found by strFileName and must be
                ' reapplied whenever a new page is started, as the loop below does.
                setMargin(clsApp.GetTBDocData(strFileName))

                ' dvP(0) is read without a count check, so a missing company raises an exception
                ' that the Catch below turns into a False result.
                dvP = clsApp.GetCompanyData(lngCompanyCD)
                ' A cancel request returns False here, before any rows are written, and leaves
                ' objDocument unchanged.
                If gPrintCancel Then
                    Return False
                End If

                ' The date is captured once so that every page of one run shows the same output
                ' date.
                Dim reportDt As Date = Date.Today

                XlsReport1.Cell("**出力日").Value = AdToJc(Nz(reportDt, Date.MinValue), 2)
                XlsReport1.Cell("**顧客名").Value = Nz(dvP(0).Item("TRN"))

            
                ' With an empty table intRowCnt is -1, the loop does not run, and a single page
                ' with only the header cells is produced.
                Dim intRowCnt As Integer = dt.Rows.Count - 1
                For intCnt As Integer = 0 To intRowCnt
                    ' Each page holds slots 1 to 25. With 30 rows, rows 0 to 24 fill slots 1 to
                    ' 25, row 25 closes page 1 and opens page 2 on the same template sheet, and
                    ' rows 25 to 29 land in slots 1 to 5.
                    If intStaffCount >= 26 Then
                        XlsReport1.Page.End() ''2枚目があればページの終端定義をおこなう

                        XlsReport1.Page.Start("Sheet1", "1")
                        setMargin(clsApp.GetTBDocData(strFileName))
                        ' Header cells are written again because each new page starts from the
                        ' template's blank cells.
                        XlsReport1.Cell("**出力日").Value = AdToJc(Nz(reportDt, Date.MinValue), 2)
                        XlsReport1.Cell("**顧客名").Value = Nz(dvP(0).Item("TRN"))

                        intStaffCount = 1
                    End If
                    XlsReport1.Cell("**氏名" & intStaffCount).Value = Nz(dt(intCnt).Item("NM"))
                    XlsReport1.Cell("**フリガナ" & intStaffCount).Value = Nz(dt(intCnt).Item("StaffKana"))
                    XlsReport1.Cell("**生年月日" & intStaffCount).Value = Nz(dt(intCnt).Item("Birthday"))

                    XlsReport1.Cell("**性別" & intStaffCount).Value = Nz(dt(intCnt).Item("Sex"))
                    XlsReport1.Cell("**郵便番号" & intStaffCount).Value = Nz(dt(intCnt).Item("ZipCD"))
                    ' The two address parts are joined with no separator between them.
                    XlsReport1.Cell("**住所" & intStaffCount).Value = Nz(dt(intCnt).Item("Address1")) & Nz(dt(intCnt).Item("Address2"))
                    XlsReport1.Cell("**事務所名" & intStaffCount).Value = Nz(dt(intCnt).Item("OfficeNM"))
                    XlsReport1.Cell("**役名" & intStaffCount).Value = Nz(dt(intCnt).Item("ExecutiveNM"))
                    XlsReport1.Cell("**職名" & intStaffCount).Value = Nz(dt(intCnt).Item("JobTitle"))
                    XlsReport1.Cell("**就任年月日" & intStaffCount).Value = Nz(dt(intCnt).Item("JoinedDate"))
                    XlsReport1.Cell("**社員番号" & intStaffCount).Value = Nz(dt(intCnt).Item("PrtNo"))
                    ' Each flag column writes the check mark "レ" only when it is non-null and
                    ' True; a null or False value leaves the template cell untouched.
                    If Not IsDBNull(dt(intCnt).Item("ExecutiveFlg")) Then
                        If dt(intCnt).Item("ExecutiveFlg") = True Then
                            XlsReport1.Cell("**役員" & intStaffCount).Value = "レ"

                        End If
                    End If
                    If Not IsDBNull(dt(intCnt).Item("FullTimeFlg")) Then
                        If dt(intCnt).Item("FullTimeFlg") = True Then
                            XlsReport1.Cell("**常勤" & intStaffCount).Value = "レ"

                        End If
                    End If
                    If Not IsDBNull(dt(intCnt).Item("DecreeNo2ServantFlag")) Then
                        If dt(intCnt).Item("DecreeNo2ServantFlag") = True Then
                            XlsReport1.Cell("**政令" & intStaffCount).Value = "レ"
                        End If
                    End If
                    If Not IsDBNull(dt(intCnt).Item("ResidentBuildingTradingChiefFlag")) Then
                        If dt(intCnt).Item("ResidentBuildingTradingChiefFlag") = True Then
                            XlsReport1.Cell("**宅地" & intStaffCount).Value = "レ"
                        End If
                    End If
                    If Not IsDBNull(dt(intCnt).Item("FullTimeTradingChiefFlag")) Then
                        If dt(intCnt).Item("FullTimeTradingChiefFlag") = True Then
                            XlsReport1.Cell("**専任" & intStaffCount).Value = "レ"
                        End If
                    End If
                    If Not IsDBNull(dt(intCnt).Item("AdviserFlag")) Then
                        If dt(intCnt).Item("AdviserFlag") = True Then
                            XlsReport1.Cell("**相談" & intStaffCount).Value = "レ"

                        End If
                    End If
                    If Not IsDBNull(dt(intCnt).Item("StockHolderFlag")) Then
                        If dt(intCnt).Item("StockHolderFlag") = True Then
                            XlsReport1.Cell("**株主" & intStaffCount).Value = "レ"

                        End If
                    End If
                    If Not IsDBNull(dt(intCnt).Item("EmployeeFlag")) Then
                        If dt(intCnt).Item("EmployeeFlag") = True Then
                            XlsReport1.Cell("**従業" & intStaffCount).Value = "レ"

                        End If
                    End If
                    XlsReport1.Cell("**備考" & intStaffCount).Value = Nz(dt(intCnt).Item("Note"))
                    intStaffCount += 1

                Next
            End Using
            ' This closes the last page opened in the loop or at the start, so every Page.Start is
            ' matched even when no rows exist.
            XlsReport1.Page.End()
            '---------------------------------------------------------------------------------------------------
            XlsReport1.Report.End()									'帳票の定義終了

            ' objDocument is assigned only on success, so callers must check the return value
            ' before using it.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then							'正常終了の場合
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' Exceptions are logged with their stack trace through gErrMsg and reported to the
            ' caller only as False.
            Call gErrMsg("clsPrintDocment - PrintXlsZ09", ex.StackTrace)
            Return False
        Finally
        End Try

    End Function
    'Z帳票の作成
    Public Function PrintXlsZ99(ByRef objDocument As AdvanceSoftware.VBReport8.Document, strFormFileNM As String, strFileName As String) As Boolean
        Dim ci As New CultureInfo("ja-JP")

        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
        Dim dbCon As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim dv As DataView

        Try
            dbCon.ConnectionString = gstrCon
            ' Sorting by ID in descending order makes dv(0) the user-info row with the largest ID.
            strSQL = "SELECT * FROM TB_UserInfo Order By ID DESC"
            da.SelectCommand = New OleDbCommand(strSQL, dbCon)
            ds.Clear()
            ' Fill opens the closed connection itself and closes it again after reading.
            da.Fill(ds)
            dt = ds.Tables(0)
            dv = dt.DefaultView

            ' Cancellation is checked after the query but before the report definition begins.
            If gPrintCancel Then
                Return False
            End If

            XlsReport1.FileName = gstrFromFilePath & strFormFileNM & ".xls"
            if (gPrtOption.strUserLayoutName<>String.Empty) then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName 
            End If
            XlsReport1.Report.Start()           '帳票の定義開始
            XlsReport1.Report.File()            'ファイル名の設定

            '共通の定義ファイルから値を設定
            Using clsApp As New clsApplication
                ' Margins are set before the page is defined; clsApp is disposed as soon as they
                ' have been applied.
                setMargin(clsApp.GetTBDocData(strFileName))
            End Using
            ' With no user-info row, no page is defined, and the result then depends only on
            ' ErrorNo after Report.End.
            If dv.Count > 0 Then

                XlsReport1.Page.Start("Sheet1", "1")    'ページの定義開始

                XlsReport1.Cell("**事務所名").Value = Nz(dv(0).Item("UserNM"))
                XlsReport1.Cell("**郵便番号").Value = Nz(dv(0).Item("ZipCD"))
                XlsReport1.Cell("**住所").Value = Nz(dv(0).Item("Address1")) & Nz(dv(0).Item("Address2"))
                XlsReport1.Cell("**担当者名かな").Value = Nz(dv(0).Item("DaihyouKana"))
                XlsReport1.Cell("**担当者名").Value = Nz(dv(0).Item("DaihyouNM"))
                XlsReport1.Cell("**TEL").Value = Nz(dv(0).Item("Tel"))
                XlsReport1.Cell("**FAX").Value = Nz(dv(0).Item("Fax"))
                XlsReport1.Cell("**EMail").Value = Nz(dv(0).Item("Mail"))
                ' The application date is the current moment, formatted by mclsCP.DatetoJpDateStr.
                XlsReport1.Cell("**申込日").Value = mclsCP.DatetoJpDateStr(DateAndTime.Now())
                ' The "○" mark in **子機 is written only when gblnClientEntry is set; otherwise the
                ' cell stays as in the template.
                If gblnClientEntry Then
                    XlsReport1.Cell("**子機").Value = "○"
                End If


                '---------------------------------------------------------------------------------------------------
                XlsReport1.Page.End()                   'ページの終端定義
                '---------------------------------------------------------------------------------------------------
            End If
            XlsReport1.Report.End()                     'ドキュメントの出力

            If XlsReport1.ErrorNo = ErrorNo.NoError Then 'エラーがない場合
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            Call gErrMsg("clsPrintDocment - PrintXlsZ99", ex.StackTrace)
            Return False
        Finally
            ' The Finally block releases the connection and adapter on every exit path, including
            ' the early cancel return and the error path.
            dbCon.Dispose()
            da.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' 市区町村コードにより、その都道府県内の市区町村でくくる
    ''' </summary>
    ''' <returns>該当データがない場合、False</returns>
    Private Function mblnCityCodePrint(strCityCD As String) As Boolean
        Dim dbCon As OleDbConnection = Nothing
        Dim da As OleDbDataAdapter = Nothing
        Dim dbparam As OleDbParameter = Nothing
        Dim strSQL As String = ""
        Dim ds As DataSet = Nothing
        Dim dt As DataTable = Nothing
        Dim dv As DataView = Nothing
        Dim cnt As Integer

        ' The default of False is kept when the query throws, because the Catch block only logs
        ' the error.
        mblnCityCodePrint = False

        Try
            dbCon = New OleDbConnection
            dbCon.ConnectionString = gstrCon
            ' The count is grouped by city name, so a code with no rows yields no groups at all
            ' rather than a single row with a count of 0.
            strSQL = "SELECT COUNT(ID) AS CNT, CityNM FROM T_City WHERE CityCD = ? GROUP BY CityNM"
            da = New OleDbDataAdapter
            da.SelectCommand = New OleDbCommand(strSQL, dbCon)
            ' OleDb binds "?" placeholders by position, so the parameter name has no effect on
            ' matching.
            dbparam = New OleDbParameter("@CityCD", strCityCD)
            da.SelectCommand.Parameters.Add(dbparam)
            ds = New DataSet
            da.Fill(ds)
            dt = ds.Tables(0)
            dv = dt.DefaultView

            ' Only the first group is checked, and True means at least one T_City row carries this
            ' code.
            If dv.Count > 0 AndAlso dv(0).Item("CNT") > 0 Then
                mblnCityCodePrint = True
            Else
                mblnCityCodePrint = False
            End If

        Catch ex As Exception
            Call gErrMsg("clsPrintDocment - mblnCityCodePrint", ex.StackTrace)
        Finally
            ' Each object is released only if it was created, because an early failure can leave
            ' later ones as Nothing.
            If IsNothing(dv) = False Then
                dv.Dispose()
            End If
            If IsNothing(dt) = False Then
                dt.Dispose()
            End If
            If IsNothing(ds) = False Then
                ds.Dispose()
            End If
            If IsNothing(dbparam) = False Then
                dbparam = Nothing
            End If
            If IsNothing(da) = False Then
                da.Dispose()
            End If
            If IsNothing(dbCon) = False Then
                dbCon.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns a String: DBNull or Nothing becomes ValueIfNull, or "" when none is given, and
    ''' anything else becomes its ToString. For example, Nz(DBNull.Value, "-") gives "-", while
    ''' Nz(5) gives "5".
    ''' </summary>
    Public Shared Function Nz(Value As Object, Optional ValueIfNull As Object = Nothing) As String
        Nz = ""
        Dim vifn As Object
        If ValueIfNull Is Nothing Then
            vifn = Space(0)
        Else
            vifn = ValueIfNull
        End If
        If IsDBNull(Value) = True Or Value Is Nothing Then
            Nz = vifn
        Else
            Nz = Value.ToString
        End If
    End Function
    ''' <summary>
    ''' Nz2 also treats an empty string as missing, so Nz2("", "-") gives "-" where Nz("", "-")
    ''' gives "".
    ''' </summary>
    Public Shared Function Nz2(Value As Object, Optional ValueIfNull As Object = Nothing) As String
        Nz2 = ""
        Dim vifn As Object
        If ValueIfNull Is Nothing Then
            vifn = Space(0)
        Else
            vifn = ValueIfNull
        End If
        If IsDBNull(Value) = True Then
            Nz2 = vifn
        ElseIf Value Is Nothing Then
            Nz2 = vifn
        ElseIf Value.ToString = "" Then
            Nz2 = vifn
        Else
            Nz2 = Value.ToString
        End If
    End Function

    ''' <summary>
    ''' 地方局コードにより、地方局名を取得
    ''' </summary>
    Private Function GetRBNM(ByVal prmRegionalBureauCD As Integer) As String
        Dim dbCon As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim dv As DataView

        dbCon.ConnectionString = gstrCon
        strSQL = "select RegionalBureauNM from T_RegionalBureau where RegionalBureauCD = ?"

        da.SelectCommand = New OleDbCommand(strSQL, dbCon)
        ' The code is bound as an Integer parameter, and the first matching name is returned, or
        ' "" when the code is unknown.
        da.SelectCommand.Parameters.Add("@RegionalBureauCD", OleDbType.Integer).Value = prmRegionalBureauCD
        ds.Clear()
        da.Fill(ds)
        dt = ds.Tables(0)
        dv = dt.DefaultView

        If dv.Count = 0 Then
            Return String.Empty
        End If

        Return Nz(dv(0).Item("RegionalBureauNM"))
    End Function

    ''' <summary>
    ''' 都道府県変換
    ''' </summary>
    Private Function GetPrefNM(prefCD As Integer, Optional blnKokudoPrt As Boolean = True) As String
        ' Code 0 with blnKokudoPrt False returns "" without touching the database; under the
        ' default True, code 0 is still looked up.
        If prefCD = 0 And blnKokudoPrt = False Then
            Return String.Empty
        End If

        Dim dbCon As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim dv As DataView

        dbCon.ConnectionString = gstrCon
        strSQL = "select PrefNM from T_PrefMST where PrefCD = ?"

        da.SelectCommand = New OleDbCommand(strSQL, dbCon)
        da.SelectCommand.Parameters.Add("@PrefCD", OleDbType.Integer).Value = prefCD
        ds.Clear()
        da.Fill(ds)
        dt = ds.Tables(0)
        dv = dt.DefaultView

        If dv.Count = 0 Then
            Return String.Empty
        End If

        ' The first matching prefecture name is returned; a null name also comes back as ""
        ' through Nz.
        Return Nz(dv(0).Item("PrefNM"))
    End Function

    ''' <summary>
    ''' 市区町村コードにより、市区町村名を取得
    ''' </summary>
    Private Function GetCityNM(ByVal prmCityCD As Integer) As String
        Dim dbCon As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim dv As DataView

        dbCon.ConnectionString = gstrCon
        strSQL = "Select CityNM From T_City Where CityCD = ?"

        da.SelectCommand = New OleDbCommand(strSQL, dbCon)
        ' The city code is bound as an Integer, so a caller holding a string code must convert it
        ' first.
        da.SelectCommand.Parameters.Add("@CityCD", OleDbType.Integer).Value = prmCityCD
        ds.Clear()
        da.Fill(ds)
        dt = ds.Tables(0)
        dv = dt.DefaultView

        If dv.Count = 0 Then
            Return String.Empty
        End If

        Return Nz(dv(0).Item("CityNM"))
    End Function

    Private Function GetPrefNMofCityCD(ByVal prmCityCD As Integer) As String
        Dim dbCon As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim dv As DataView

        dbCon.ConnectionString = gstrCon
        ' The subquery finds the city's prefecture code, and an unknown city yields no rows, so ""
        ' is returned.
        strSQL = "Select PrefNM From T_PrefMST Where PrefCD =(Select PrefCD From T_City Where CityCD = ?)"

        da.SelectCommand = New OleDbCommand(strSQL, dbCon)
        da.SelectCommand.Parameters.Add("@CityCD", OleDbType.Integer).Value = prmCityCD
        ds.Clear()
        da.Fill(ds)
        dt = ds.Tables(0)
        dv = dt.DefaultView

        If dv.Count = 0 Then
            Return String.Empty
        End If

        Return Nz(dv(0).Item("PrefNM"))
    End Function


End Class
