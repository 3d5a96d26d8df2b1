' Builds three Excel reports by filling named cells in a template through the XlsReport1 component
' and hands the finished Document back through the ByRef objDocument parameter. Every method
' follows the same order: clear the shared proxy-apply flag, choose the template (a user layout
' overrides it), start the report and first page, apply margins, write cells, close page and
' report, then return True only when ErrorNo is NoError. PrintXlsZ01 fills one page from a
' bug-report row and the registered user data. PrintXlsZ02 places table rows into numbered slots,
' fifteen per page. PrintXlsZ03 writes one page per office row. Any exception goes to gErrMsg and
' yields False.
Imports Microsoft
Imports AdvanceSoftware.VBReport8
Imports System.IO
Imports System.Windows.Forms

Partial Public Class clsPrintDocment

    'Common process object


    ''' <summary>
    ''' 不具合報告書
    ''' </summary>
    Public Function PrintXlsZ01(ByRef objDocument As Document, strFileName As String, lngID As Long) As Boolean
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dsPerson As New DataSet

        Dim neibudsPerson As New DataSet             '追加(2021/06/09)
        Dim otodsPerson As New DataSet               '追加(2021/06/09)

        Dim dtCom As DataTable
        Dim dvCom As DataView
        Dim dvPerson As DataView

        Dim dvneibuPerson As DataView        '追加(2021/06/09)
        Dim dvotoPerson As DataView          '追加(2021/06/09)

        Dim arrWriteDate As New ArrayList
        Dim arrPageSuu As New ArrayList

        Dim i As Integer
        Dim int印刷枚数 As Integer
        Dim dtm作成日 As Date

        Try

            int印刷枚数 = gPrtOption.intPrintCopies 'ADD 14/08/09
            dtm作成日 = gPrtOption.dateAddDate 'ADD 14/08/09
            Dim str事務所 As String = gPrtOption.strWorkCD 'ADD 14/08/09
            Dim bln申請者 As Boolean = gPrtOption.blnApplicant 'ADD 14/08/09
            Dim bln申請フラグ As Boolean = gPrtOption.blnPrefForm 'ADD 14/08/09
            Dim lng申請書 As Long = gPrtOption.lngPrefCD 'ADD 14/08/09
            Dim bln代理人 As Boolean = gPrtOption.blnFormalityAgent 'ADD 14/08/09
            Dim lng代理人 As Long = gPrtOption.lngUserInfoID 'ADD 14/08/09
            ' The flag lives in the shared gPrtOption, so after any of these reports runs, later
            ' readers of gPrtOption see it as False.
            If (gPrtOption.blnProxyApply = True) Then
                gPrtOption.blnProxyApply = False
            End If

            '不具合報告のデータ取得
            cn.ConnectionString = gstrCon
            ' The ID is concatenated into the SQL as a number. Only the first row is read below,
            ' so an ID with no matching row makes dvCom.Item(0) throw, and the Catch returns
            ' False.
            strSQL = "SELECT * " _
                & "FROM TB_BUG_REPORT " _
                & "WHERE BUG_ID = " & lngID
            da.SelectCommand = New OleDb.OleDbCommand(strSQL, cn)
            ds.Clear()
            da.Fill(ds)
            dtCom = ds.Tables(0)
            dvCom = dtCom.DefaultView

            ' Cancellation is checked after the query but before the report is started, so a
            ' cancelled print leaves objDocument as the caller passed it.
            If gPrintCancel Then
                Return False
            End If

            ' The default template is gstrFromFilePath plus the name plus ".xls". A non-empty user
            ' layout name replaces the whole path and is used as given, with no extension
            ' appended.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'ユーザー設定レイアウト
            If (gPrtOption.strUserLayoutName <> String.Empty) Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' Start, File and Page.Start must come before any Cell write. Margins are then applied
            ' from the document settings looked up by strFileName.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            Using clsApplication As New clsApplication
                setMargin(clsApplication.GetTBDocData(strFileName))
            End Using

            ' The date part comes from the record's Date column, or from Now when it is null. The
            ' time part always comes from the current clock without zero padding, so at 9:05 it
            ' ends in "9時5分".
            XlsReport1.Cell("**提出日").Value = mclsCP.DatetoJpDateStr(Nz(dvCom.Item(0)("Date"), Now)) & Space(2) & Now.Hour.ToString & "時" & Now.Minute.ToString & "分"

            Dim strHoshouSymptom As String = ""
            ' Each set flag adds its label, and "、" separates labels after the first; Operation
            ' and Printer set gives "操作上、印刷上". A null flag becomes 0 through Nz and counts as
            ' unset.
            If Nz(dvCom.Item(0)("Operation"), 0) Then strHoshouSymptom = "操作上"
            If Nz(dvCom.Item(0)("Display"), 0) Then If strHoshouSymptom = "" Then strHoshouSymptom = "表示上" Else strHoshouSymptom = strHoshouSymptom & "、表示上"
            If Nz(dvCom.Item(0)("Printer"), 0) Then If strHoshouSymptom = "" Then strHoshouSymptom = "印刷上" Else strHoshouSymptom = strHoshouSymptom & "、印刷上"
            If Nz(dvCom.Item(0)("Other"), 0) Then If strHoshouSymptom = "" Then strHoshouSymptom = "その他" Else strHoshouSymptom = strHoshouSymptom & "、その他"
            XlsReport1.Cell("**要望内容").Value = strHoshouSymptom

            XlsReport1.Cell("**内容").Value = Nz(dvCom.Item(0)("Symptom"), "")
            Using cls As New clsApplication
                ' Only the first row of the user data is used. Null fields become "", the postal
                ' code always gets a "〒" prefix, and Address1 and Address2 are joined with no
                ' separator.
                Dim dvAuth As DataView = cls.GetUserData

                XlsReport1.Cell("**名称").Value = Nz(dvAuth.Item(0)("UserNM"), "")
                XlsReport1.Cell("**郵便番号").Value = "〒" & Nz(dvAuth.Item(0)("ZipCD"), "")
                XlsReport1.Cell("**住所").Value = Nz(dvAuth.Item(0)("Address1"), "") & Nz(dvAuth.Item(0)("Address2"), "")
                XlsReport1.Cell("**Tel").Value = Nz(dvAuth.Item(0)("Tel"), "")
                XlsReport1.Cell("**Fax").Value = Nz(dvAuth.Item(0)("Fax"), "")
                XlsReport1.Cell("**代表者氏名").Value = Nz(dvAuth.Item(0)("DaihyouNM"), "")

            End Using

            ' objDocument is assigned only when ErrorNo reports no error, so a failed build leaves
            ' the caller's reference unchanged.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' エラー処理
            gErrMsg("clsPrintDocment - PrintXlsZ01", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function

    ''' <summary>
    ''' The template name comes from dr("Form"), but margins are looked up by strFileName. dt
    ''' supplies one slot per row.
    ''' </summary>
    Public Function PrintXlsZ02(ByRef objDocument As Document, dr As DataRow, dt As DataTable, strFileName As String) As Boolean
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dsPerson As New DataSet

        Dim neibudsPerson As New DataSet             '追加(2021/06/09)
        Dim otodsPerson As New DataSet               '追加(2021/06/09)

        Dim dtCom As DataTable
        Dim dvCom As DataView
        Dim dvPerson As DataView

        Dim arrWriteDate As New ArrayList
        Dim arrPageSuu As New ArrayList

        Dim i As Integer
        Dim int印刷枚数 As Integer
        Dim dtm作成日 As Date
        ' page is the slot number, from 1 to 15, on the current sheet and forms cell names such as
        ' "**対象3_所在地1".
        Dim page As Integer = 1

        Try
            int印刷枚数 = gPrtOption.intPrintCopies 'ADD 14/08/09
            dtm作成日 = gPrtOption.dateAddDate 'ADD 14/08/09
            Dim str事務所 As String = gPrtOption.strWorkCD 'ADD 14/08/09
            Dim bln申請者 As Boolean = gPrtOption.blnApplicant 'ADD 14/08/09
            Dim bln申請フラグ As Boolean = gPrtOption.blnPrefForm 'ADD 14/08/09
            Dim lng申請書 As Long = gPrtOption.lngPrefCD 'ADD 14/08/09
            Dim bln代理人 As Boolean = gPrtOption.blnFormalityAgent 'ADD 14/08/09
            Dim lng代理人 As Long = gPrtOption.lngUserInfoID 'ADD 14/08/09

            If (gPrtOption.blnProxyApply = True) Then
                gPrtOption.blnProxyApply = False
            End If

            XlsReport1.FileName = gstrFromFilePath & dr("Form") & ".xls"

            'ユーザー設定レイアウト
            If (gPrtOption.strUserLayoutName <> String.Empty) Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            Using clsApplication As New clsApplication
                setMargin(clsApplication.GetTBDocData(strFileName))
            End Using

            ' Unlike the other two methods, this cancel check runs after the report and first page
            ' have already been started.
            If gPrintCancel Then
                Return False
            End If

            For i = 0 To dt.Rows.Count - 1
                ' When the counter reaches 16, the sheet is full. The page is closed, a fresh page
                ' is started with its margins re-applied, and the counter is reset. For example,
                ' 32 rows give pages holding 15, 15 and 2 rows, and an empty dt gives one page
                ' with no slots filled.
                If (page >= 16) Then
                    XlsReport1.Page.End()
                    XlsReport1.Page.Start("Sheet1", "1")
                    Using clsApplication As New clsApplication
                        setMargin(clsApplication.GetTBDocData(strFileName))
                    End Using
                    page = 1
                End If
                ' The end date is written only when the value parses as a date. Otherwise the
                ' template cell keeps its contents.
                If IsDate(Nz(dt(i)("ExpDate"), "")) Then
                    XlsReport1.Cell("**対象" & page & "_終了日").Value = dt(i)("ExpDate")
                End If

                Dim str企業名 As String = String.Empty
                str企業名 = Nz(dt(i)("TRN"), "")

                If (str企業名.Length <= 20) Then
                    XlsReport1.Cell("**対象" & page & "_商号又は名称1").Value = str企業名
                Else
                    XlsReport1.Cell("**対象" & page & "_商号又は名称1").Value = str企業名.Substring(0, 20)
                    XlsReport1.Cell("**対象" & page & "_商号又は名称2").Value = str企業名.Substring(20)
                End If

                XlsReport1.Cell("**対象" & page & "_代表者").Value = Nz(dt(i)("DaihyouNM"), "")
                ' The licence cell joins the prefecture name, LicenseNumber2 in full-width
                ' parentheses, and then LicenseNumber3.
                XlsReport1.Cell("**対象" & page & "_免許証番号").Value = Nz(dt(i)("PrefNM"), "") & "（" & Nz(dt(i)("LicenseNumber2"), "") & "）" & Nz(dt(i)("LicenseNumber3"), "")

                Dim str住所 As String = String.Empty
                str住所 = Nz(dt(i)("Address"), "")

                ' The address uses the same 20-character split as the company name.
                If (str住所.Length <= 20) Then
                    XlsReport1.Cell("**対象" & page & "_所在地1").Value = str住所
                Else
                    XlsReport1.Cell("**対象" & page & "_所在地1").Value = str住所.Substring(0, 20)
                    XlsReport1.Cell("**対象" & page & "_所在地2").Value = str住所.Substring(20)
                End If

                XlsReport1.Cell("**対象" & page & "_TEL").Value = Nz(dt(i)("Tel"), "")
                XlsReport1.Cell("**対象" & page & "_FAX").Value = Nz(dt(i)("FAX"), "")

                page += 1
            Next

            XlsReport1.Page.End()
            XlsReport1.Report.End()

            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' エラー処理
            gErrMsg("clsPrintDocment - PrintXlsZ02", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Each row of dtOfficeTitle produces one page of transport details for that office.
    ''' </summary>
    Public Function PrintXlsZ03(ByRef objDocument As Document, lngCompanyCD As Long, _
                                strFileName As String, dtOfficeTitle As DataTable) As Boolean
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet
        Dim dsPerson As New DataSet

        Dim neibudsPerson As New DataSet             '追加(2021/06/09)
        Dim otodsPerson As New DataSet               '追加(2021/06/09)

        Dim dtCom As DataTable
        Dim dvCom As DataView
        Dim dvPerson As DataView

        Dim arrWriteDate As New ArrayList
        Dim arrPageSuu As New ArrayList

        Dim i As Integer
        Dim int印刷枚数 As Integer
        Dim dtm作成日 As Date

        ' p counts offices already written. From the second office onward it forces a new page.
        Dim p As Integer = 1

        Try
            int印刷枚数 = gPrtOption.intPrintCopies 'ADD 14/08/09
            dtm作成日 = gPrtOption.dateAddDate 'ADD 14/08/09
            Dim str事務所 As String = gPrtOption.strWorkCD 'ADD 14/08/09
            Dim bln申請者 As Boolean = gPrtOption.blnApplicant 'ADD 14/08/09
            Dim bln申請フラグ As Boolean = gPrtOption.blnPrefForm 'ADD 14/08/09
            Dim lng申請書 As Long = gPrtOption.lngPrefCD 'ADD 14/08/09
            Dim bln代理人 As Boolean = gPrtOption.blnFormalityAgent 'ADD 14/08/09
            Dim lng代理人 As Long = gPrtOption.lngUserInfoID 'ADD 14/08/09
            If (gPrtOption.blnProxyApply = True) Then
                gPrtOption.blnProxyApply = False
            End If

            '事務所のデータ取得
            cn.ConnectionString = gstrCon
            ' The company code is concatenated into the SQL as a number, and cancellation is
            ' checked after this query.
            strSQL = "SELECT * FROM TB_CompanyInfo WHERE CompanyCD = " & lngCompanyCD
            da.SelectCommand = New OleDb.OleDbCommand(strSQL, cn)
            ds.Clear()
            da.Fill(ds)
            dtCom = ds.Tables(0)
            dvCom = dtCom.DefaultView

            If gPrintCancel Then
                Return False
            End If

            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'ユーザー設定レイアウト
            If (gPrtOption.strUserLayoutName <> String.Empty) Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            Using clsApplication As New clsApplication
                setMargin(clsApplication.GetTBDocData(strFileName))
            End Using

            ' With three offices, the first is written on the initial page, and the second and
            ' third each close the current page and open a new one, giving three pages. An empty
            ' table still outputs the first page blank.
            For i = 0 To dtOfficeTitle.Rows.Count - 1

                Using clsOffice As New clsApplication

                    If p >= 2 Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")
                        setMargin(clsOffice.GetTBDocData(strFileName))
                    End If
                    ' The office is looked up by the row's ID, and only the first returned row is
                    ' used. An ID with no data throws, which makes the whole method return False.
                    Dim dvOffice As DataView = clsOffice.GetOfficeData(dtOfficeTitle.Rows(i)("ID"))

                    ' Null route, station or walking-time values are written as empty strings.
                    XlsReport1.Cell("**線路名").Value = Nz(dvOffice.Item(0)("Transport"), "")
                    XlsReport1.Cell("**最寄駅").Value = Nz(dvOffice.Item(0)("Station"), "")
                    XlsReport1.Cell("**徒歩").Value = Nz(dvOffice.Item(0)("TimeRequired"), "")

                    p += 1
                End Using

            Next

            ' This closes the last page written in the loop, or the blank first page when there
            ' were no offices.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' エラー処理
            gErrMsg("clsPrintDocment - PrintXlsZ03", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try

    End Function

End Class
