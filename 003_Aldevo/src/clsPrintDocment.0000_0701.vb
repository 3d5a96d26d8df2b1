' Builds one renewal-notice page for each company flagged for monitor printing, using an Excel
' layout template, and hands back the finished report document. Company rows are first copied into
' an in-memory UpdMonitorLst table, combined with the single signed-in user row and the single
' notice-text row. That table is sorted by each company's licence date and then written page by
' page into template cells marked with "**" names. The document is passed back only when the
' report engine reports no error; any exception is logged and shown, and the function returns
' False.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports AdvanceSoftware.VBReport8.Collections

Imports Aldevo.clsCommonProc
Imports Aldevo.mdlMassage
Imports Aldevo.GLOVAL
Imports AdvanceSoftware.VBReport8.DB

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' モニター見込み情報
    ''' </summary>
    ''' <param name="objDocument">VbReport.Document - - [INPUT/OUTPUT] 出力オブジェクト(IN/OUT)</param>
    ''' <param name="drFromFileList"></param>
    ''' <param name="intBtnID">btnA4=1  btnB5=2</param>
    ''' <returns>True: 正常終了  False: 異常終了</returns>
    ''' <remarks>2020/09/01 作成</remarks>
    Function PrintXls_0000_0701(ByRef objDocument As AdvanceSoftware.VBReport8.Document, _
                            ByVal drFromFileList As DataRow, _
                            ByVal intBtnID As Integer) As Boolean
        Dim objCon As New OleDb.OleDbConnection
        Dim adp As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dtb11 As New DataTable
        Dim dtb12 As New DataTable
        Dim dtb13 As New DataTable

        Try
            'Excelファイル指定
            Select Case intBtnID
                ' Button 1 selects the A4 template; any other ID falls back to the B5 template.
                Case 1
                    XlsReport1.FileName = gstrFromFilePath & "A4REPORT1.xls"
                Case Else
                    XlsReport1.FileName = gstrFromFilePath & "B5REPORT1.xls"
            End Select

            '帳票ユーザ設定 2016/01/11
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' A user-chosen layout replaces whichever template the button selected, so it wins
                ' over the A4/B5 choice.
                XlsReport1.FileName = gstrFromFilePath & gPrtOption.strUserLayoutName
            End If

            '接続  Open
            objCon.ConnectionString = gstrCon
            ' The one connection serves all three queries below and is disposed in Finally on
            ' every exit path.
            objCon.Open()

            '帳票情報の取得
            strSQL = "SELECT * FROM T_CompanyInfo WHERE MoniterPrintFlg = 1;"
            ' The same adapter is reused, and only its SelectCommand is swapped before each Fill,
            ' so every query lands in its own table.
            adp.SelectCommand = New OleDb.OleDbCommand(strSQL, objCon)
            adp.Fill(dtb11)

            ' gPrtOption.lngUserInfoID is a numeric ID appended straight into the SQL text; row 0
            ' of the result supplies the sender details on every page.
            strSQL = "SELECT * FROM T_UserInfo WHERE ID = " & gPrtOption.lngUserInfoID
            adp.SelectCommand = New OleDb.OleDbCommand(strSQL, objCon)
            adp.Fill(dtb12)

            ' Only row 0 of this table is read, so its title, text blocks and submit-document
            ' lines are the same on every page.
            strSQL = "SELECT * FROM T_NoticeMstLicenseModConst;"
            adp.SelectCommand = New OleDb.OleDbCommand(strSQL, objCon)
            adp.Fill(dtb13)

            'UpdMonitorLstテーブル用データセットの作成
            Dim ds As New DataSet("CompanyInfoMoniter")
            ' Every column is String except UpdateDate, which is DateTime so the sort before
            ' printing orders by date and not by text.
            Dim dtb1 As DataTable = ds.Tables.Add("UpdMonitorLst")
            dtb1.Columns.Add(New DataColumn("YMD", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("ZipCD", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Address1", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Address2", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("TRN", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("DaihyouExecutive", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("DaihyouNM", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("UserNM", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("UserAddress", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Tel", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Fax", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Hantoku", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Titile", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Text1", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Text2", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Text3", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Text4", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Text5", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Text6", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Text7", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc1", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc2", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc3", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc4", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc5", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc6", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc7", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc8", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc9", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("SubmitDoc10", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Month", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("Day", System.Type.GetType("System.String")))
            dtb1.Columns.Add(New DataColumn("UpdateDate", System.Type.GetType("System.DateTime")))

            With dtb11

                Dim drAdd As DataRow 'レコード追加用
                Dim dt1 As String

                ' One output row is built per flagged company. With no flagged companies the loop
                ' does nothing, the user and notice tables are never indexed, and the report still
                ' starts and ends with no pages.
                For cnt As Integer = 0 To dtb11.Rows.Count - 1

                    '新規レコード作成
                    drAdd = dtb1.NewRow()

                    Dim ci As New System.Globalization.CultureInfo("ja-JP")
                    ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                    ' The current date goes through mclsCP.DatetoJpDateStr, is parsed back, and is
                    ' printed with the Japanese-era calendar ("gg" era name, "y" year within the
                    ' era). Every row therefore carries the same print date.
                    drAdd("YMD") = DateTime.Parse(mclsCP.DatetoJpDateStr(Now.ToString)).ToString("ggy年M月d日", ci)

                    dt1 = mclsCP.gvarNullToEmpty(dtb11(cnt)("ZipCD"))
                    ' A postcode without a hyphen gets one after its third character, e.g.
                    ' "1234567" becomes "123-4567". Substring(3, 4) needs at least seven
                    ' characters; a shorter code throws, and the Catch returns False.
                    If dt1 <> String.Empty And dt1.IndexOf("-") < 0 Then
                        '郵便番号にハイフンを入れる処理を追加
                        dt1 = dt1.Substring(0, 3) & "-" & dt1.Substring(3, 4)
                    End If
                    drAdd("ZipCD") = dt1

                    drAdd("Address1") = mclsCP.gvarNullToEmpty(dtb11(cnt)("Address1"))
                    drAdd("Address2") = mclsCP.gvarNullToEmpty(dtb11(cnt)("Address2"))
                    ' The customer name is built by CreateCustomerName2 from the whole company
                    ' row, not copied from one column.
                    drAdd("TRN") = CreateCustomerName2(dtb11(cnt)) '2019/11/27
                    drAdd("DaihyouExecutive") = mclsCP.gvarNullToEmpty(dtb11(cnt)("DaihyouExecutive"))
                    drAdd("DaihyouNM") = mclsCP.gvarNullToEmpty(dtb11(cnt)("DaihyouNM"))
                    ' These four fields come from row 0 of the user query. If that query returns
                    ' no row while companies exist, indexing throws and the Catch returns False.
                    drAdd("UserNM") = mclsCP.gvarNullToEmpty(dtb12(0)("UserNM"))
                    drAdd("UserAddress") = mclsCP.gvarNullToEmpty(dtb12(0)("Address1"))
                    drAdd("Tel") = mclsCP.gvarNullToEmpty(dtb12(0)("Tel"))
                    drAdd("Fax") = mclsCP.gvarNullToEmpty(dtb12(0)("Fax"))

                    '般特区分による「許可」名称の設定
                    Dim strHt As String = String.Empty
                    ' The kind code is read as a string and turned into a number with Val, which
                    ' gives 0 for an empty or non-numeric code. 1, 2 and 3 map to 般, 特 and 般特; any other value leaves the
                    ' label empty.
                    Select Case Val(mclsCP.gvarNullToEmpty(dtb11(cnt)("Hantoku")))
                        Case 1 : strHt = " 般 "
                        Case 2 : strHt = " 特 "
                        Case 3 : strHt = "般特"
                    End Select

                    drAdd("Titile") = mclsCP.gvarNullToEmpty(dtb13(0)("Titile"))
                    drAdd("Text1") = "　" & mclsCP.gvarNullToEmpty(dtb13(0)("Text1"))
                    dt1 = mclsCP.gvarNullToEmpty(dtb11(cnt)("JpEra"))
                    ' The era and licence number are turned into full-width characters with
                    ' StrConv, so the sentence in the sheet stays full-width throughout.
                    drAdd("Text2") = "　さて、貴社の建設業許可（ " & strHt & StrConv(dt1, VbStrConv.Wide) & " ）第 " & StrConv(mclsCP.gvarNullToEmpty(dtb11(cnt)("LicenseNo")), VbStrConv.Wide) & " 号の有効期限は"
                    ' The licence date from setApplyDate feeds the UpdateDate sort key, the
                    ' year/month/day text of Text3, and the Month/Day fields.
                    Dim dtmLicenseDated As Date = setApplyDate(dtb11(cnt))
                    drAdd("UpdateDate") = dtmLicenseDated

                    ' With Option Strict Off, the Date is converted to text in the current
                    ' culture's short date format. The year is the part before the first "/", with
                    ' spaces removed, e.g. "2021/04/05" gives "2021".
                    dt1 = dtmLicenseDated.Date
                    Dim y As String = dt1.Substring(0, dt1.IndexOf("/")).Replace(" ", "")
                    Dim m As String = dtmLicenseDated.Month
                    Dim d As String = dtmLicenseDated.Day
                    ' Months and days below 10 get a leading space so the text keeps a fixed
                    ' width, e.g. 2021/04/05 becomes "2021年 4月 5日 ".
                    If dtmLicenseDated.Month < 10 Then m = " " & m
                    If dtmLicenseDated.Day < 10 Then d = " " & d
                    dt1 = y & "年" & m & "月" & d & "日 "

                    ' Text3 puts the formatted expiry date in front of the notice's Text2, so the
                    ' notice columns end up one position behind the report fields (Text2 feeds
                    ' Text3, and so on up to Text6 feeding Text7).
                    drAdd("Text3") = "来る " & dt1 & mclsCP.gvarNullToEmpty(dtb13(0)("Text2"))
                    drAdd("Text4") = mclsCP.gvarNullToEmpty(dtb13(0)("Text3"))
                    drAdd("Text5") = mclsCP.gvarNullToEmpty(dtb13(0)("Text4"))
                    drAdd("Text6") = mclsCP.gvarNullToEmpty(dtb13(0)("Text5"))
                    drAdd("Text7") = mclsCP.gvarNullToEmpty(dtb13(0)("Text6"))
                    drAdd("SubmitDoc1") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc1"))
                    drAdd("SubmitDoc2") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc2"))
                    drAdd("SubmitDoc3") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc3"))
                    drAdd("SubmitDoc4") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc4"))
                    drAdd("SubmitDoc5") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc5"))
                    drAdd("SubmitDoc6") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc6"))
                    drAdd("SubmitDoc7") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc7"))
                    drAdd("SubmitDoc8") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc8"))
                    drAdd("SubmitDoc9") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc9"))
                    drAdd("SubmitDoc10") = mclsCP.gvarNullToEmpty(dtb13(0)("SubmitDoc10"))

                    '月、日の設定
                    Dim dtmSysYMD As Date = dtmLicenseDated.Date
                    ' The Month/Day fields show the date one month and one day before expiry, e.g.
                    ' 2021/04/05 becomes 2021/03/05 and then 2021/03/04, printed as "３" and "４".
                    ' AddMonths clamps month ends, so 2021/03/31 becomes 2021/02/28 and then
                    ' 2021/02/27.
                    Dim dtmChankndYMD As Date = dtmSysYMD.AddMonths(-1)
                    dtmSysYMD = dtmChankndYMD.AddDays(-1)
                    ' "%M" and "%d" force the custom single-letter specifiers; a bare "M" or "d"
                    ' would be read as a standard format pattern.
                    drAdd("Month") = StrConv(dtmSysYMD.ToString("%M"), VbStrConv.Wide)
                    drAdd("Day") = StrConv(dtmSysYMD.ToString("%d"), VbStrConv.Wide)

                    'UpdMonitorLstに追加
                    dtb1.Rows.Add(drAdd) 'レコードの追加
                Next

            End With

            '時間順にソートする
            Dim dv As New DataView(dtb1)
            ' Ascending UpdateDate puts the earliest expiry first. ToTable gives a new table in
            ' that order, so the page loop below follows the sorted order.
            dv.Sort = "UpdateDate ASC"
            dtb1 = dv.ToTable

            '帳票出力開始
            XlsReport1.Report.Start()

            ' Report.File is called once after Report.Start, before any page is opened.
            XlsReport1.Report.File()

            For i As Integer = 0 To dtb1.Rows.Count - 1

                ' Each output row gets its own page from "Sheet1" of the template. Every
                ' Page.Start is matched by a Page.End before the next row.
                XlsReport1.Page.Start("Sheet1", "1")

                ' Each cell is found by its "**" marker name in the template, so the markers in
                ' the .xls file must match these strings exactly.
                XlsReport1.Cell("**年月日").Value = dtb1(i)("YMD")
                XlsReport1.Cell("**郵便番号").Value = dtb1(i)("ZipCD")
                XlsReport1.Cell("**住所1").Value = dtb1(i)("Address1")
                XlsReport1.Cell("**住所2").Value = dtb1(i)("Address2")
                XlsReport1.Cell("**顧客名").Value = dtb1(i)("TRN")
                XlsReport1.Cell("**役職名").Value = dtb1(i)("DaihyouExecutive")
                XlsReport1.Cell("**氏名").Value = dtb1(i)("DaihyouNM")
                XlsReport1.Cell("**ユーザ名").Value = dtb1(i)("UserNM")
                XlsReport1.Cell("**ユーザ住所").Value = dtb1(i)("UserAddress")
                XlsReport1.Cell("**TEL").Value = dtb1(i)("Tel")
                XlsReport1.Cell("**FAX").Value = dtb1(i)("Fax")
                XlsReport1.Cell("**タイトル").Value = dtb1(i)("Titile")
                XlsReport1.Cell("**文章1").Value = dtb1(i)("Text1")
                XlsReport1.Cell("**文章2").Value = dtb1(i)("Text2")
                XlsReport1.Cell("**文章3").Value = dtb1(i)("Text3")
                XlsReport1.Cell("**文章4").Value = dtb1(i)("Text4")
                XlsReport1.Cell("**文章5").Value = dtb1(i)("Text5")
                XlsReport1.Cell("**文章6").Value = dtb1(i)("Text6")
                XlsReport1.Cell("**文章7").Value = dtb1(i)("Text7")
                XlsReport1.Cell("**提出書類1").Value = dtb1(i)("SubmitDoc1")
                XlsReport1.Cell("**提出書類2").Value = dtb1(i)("SubmitDoc2")
                XlsReport1.Cell("**提出書類3").Value = dtb1(i)("SubmitDoc3")
                XlsReport1.Cell("**提出書類4").Value = dtb1(i)("SubmitDoc4")
                XlsReport1.Cell("**提出書類5").Value = dtb1(i)("SubmitDoc5")
                XlsReport1.Cell("**提出書類6").Value = dtb1(i)("SubmitDoc6")
                XlsReport1.Cell("**提出書類7").Value = dtb1(i)("SubmitDoc7")
                XlsReport1.Cell("**提出書類8").Value = dtb1(i)("SubmitDoc8")
                XlsReport1.Cell("**提出書類9").Value = dtb1(i)("SubmitDoc9")
                XlsReport1.Cell("**提出書類10").Value = dtb1(i)("SubmitDoc10")
                XlsReport1.Cell("**月").Value = dtb1(i)("Month")
                XlsReport1.Cell("**日").Value = dtb1(i)("Day")

                XlsReport1.Page.End()

            Next

            ' Report.End closes the report after the last page. ErrorNo is checked only after
            ' that, so errors raised by the engine during the run show up here rather than as
            ' exceptions.
            XlsReport1.Report.End()

            'vbDocumentオブジェクトの取得
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NoError Then
                '出力オブジェクトの設定
                objDocument = XlsReport1.Document
                ' Only on success is the caller's objDocument replaced. On False it keeps whatever
                ' value it had before the call.
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The stack trace is logged with the errResumeNext mode, then also shown to the user,
            ' and the function reports failure with False.
            gErrMsg("clsPrintDocment - " & "PrintXls_0000_0701", ex.StackTrace, enmErrMsg.errResumeNext, "")
            MsgBox(ex.StackTrace)
            Return False

        Finally
            ' Finally runs after the Return statements too, so the connection and adapter are
            ' disposed whether the function succeeds, fails or throws.
            objCon.Dispose()
            adp.Dispose()
        End Try

    End Function

End Class
