' Builds a printable notice with one page per flagged company, by filling named cells of a
' spreadsheet template with values read over OLE DB. PrintXls_0000_0702 loads three tables once.
' For each company row it fills the address, a name composed through CreateCustomerName2 and
' CreateCustomerName, the single user row and the first notice-text row, then hands the finished
' document back through its ByRef argument. The connection string, template folder, user ID and
' helper object mclsCP come from shared state outside these methods. The remaining private helpers
' compute license renewal dates from date columns and strip a leading prefecture reading from
' address kana.
Imports AdvanceSoftware.VBReport8
Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Partial Public Class clsPrintDocment

#Region "チラシ"

    ''' <summary>
    ''' Returns True and sets objDocument only when the report engine ends with ErrorNo 0. Any
    ''' exception, including indexing row 0 of an empty user or notice table, is logged, shown in a
    ''' message box and yields False with objDocument left as it was.
    ''' </summary>
    Public Function PrintXls_0000_0702(ByRef objDocument As Document, drFromFileList As DataRow, intBtnID As Integer) As Boolean
        Dim oleCnn As New OleDb.OleDbConnection
        Dim oleAdp As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dtm0702 As New DataTable
        Dim dtm0701 As New DataTable
        Dim dtm0711 As New DataTable

        Try

            ' Button 1 selects the A4 template, and every other ID falls to the B5 one. The same
            ' cell names are written either way, so both templates must define them.
            Select Case intBtnID
                Case 1
                    XlsReport1.FileName = gstrFromFilePath & "A4REPORT2" & ".xls"
                Case Else
                    XlsReport1.FileName = gstrFromFilePath & "B5REPORT2" & ".xls"
            End Select

            oleCnn.ConnectionString = gstrCon
            oleCnn.Open()

            ' CONVERT style 12 renders the date as yymmdd, so the right four characters are mmdd.
            ' Companies therefore sort by settlement month and day regardless of year, then by
            ' TRN; for example, 2021-03-31 sorts under "0331".
            strSQL = "SELECT * FROM T_CompanyInfo WHERE MoniterPrintFlg = 1 ORDER BY right(CONVERT(nvarchar(10),KessanDate,12),4),TRN;"
            oleAdp.SelectCommand = New OleDb.OleDbCommand(strSQL, oleCnn)
            oleAdp.Fill(dtm0702)

            ' Only row 0 of this result is read, and it is repeated on every page as the sender
            ' block.
            strSQL = "SELECT * FROM T_UserInfo WHERE ID = " & gPrtOption.lngUserInfoID
            oleAdp.SelectCommand = New OleDb.OleDbCommand(strSQL, oleCnn)
            oleAdp.Fill(dtm0701)


            ' The whole table is loaded, but only its first row supplies the title, body,
            ' attention and document texts, so every page carries the same wording.
            strSQL = "SELECT * FROM T_NoticeMstKessanConst;"
            oleAdp.SelectCommand = New OleDb.OleDbCommand(strSQL, oleCnn)
            oleAdp.Fill(dtm0711)


            ' The report is opened once before the loop and ended once after it. Each company gets
            ' its own Page.Start/Page.End pair on Sheet1, and ErrorNo is checked only after
            ' Report.End.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            ' With no flagged companies no page is started, yet the function still returns True if
            ' ErrorNo is 0.
            For i As Integer = 0 To dtm0702.Rows.Count - 1

                XlsReport1.Page.Start("Sheet1", "1")

                XlsReport1.Cell("**年月日").Value = mclsCP.DatetoJpDateStr(Now.ToString)
                Dim strZipcode As String = mclsCP.gvarNullToEmpty(dtm0702(i).Item("ZipCD"))
                ' Inserts a hyphen after the third character when none is present, so "1234567"
                ' becomes "123-4567". The value needs at least seven characters, or Substring
                ' throws into the Catch.
                If strZipcode <> String.Empty And strZipcode.IndexOf("-") < 0 Then strZipcode = strZipcode.Substring(0, 3) & "-" & strZipcode.Substring(3, 4)
                XlsReport1.Cell("**郵便番号").Value = strZipcode
                XlsReport1.Cell("**住所1").Value = mclsCP.gvarNullToEmpty(dtm0702(i).Item("Address1"))
                XlsReport1.Cell("**住所2").Value = mclsCP.gvarNullToEmpty(dtm0702(i).Item("Address2"))
                ' Incorporated companies get their corporate-type text added to the name; others
                ' show TRN alone.
                XlsReport1.Cell("**顧客名").Value = CreateCustomerName2(dtm0702(i))
                XlsReport1.Cell("**役職名").Value = mclsCP.gvarNullToEmpty(dtm0702(i).Item("DaihyouExecutive"))
                XlsReport1.Cell("**氏名").Value = mclsCP.gvarNullToEmpty(dtm0702(i).Item("DaihyouNM"))
                XlsReport1.Cell("**ユーザ名").Value = mclsCP.gvarNullToEmpty(dtm0701(0).Item("UserNM"))
                XlsReport1.Cell("**ユーザ住所").Value = mclsCP.gvarNullToEmpty(dtm0701(0).Item("Address1"))
                XlsReport1.Cell("**TEL").Value = mclsCP.gvarNullToEmpty(dtm0701(0).Item("Tel"))
                XlsReport1.Cell("**FAX").Value = mclsCP.gvarNullToEmpty(dtm0701(0).Item("Fax"))
                XlsReport1.Cell("**タイトル").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Titile"))
                XlsReport1.Cell("**文章1").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text1"))
                XlsReport1.Cell("**文章2").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text2"))
                XlsReport1.Cell("**文章3").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text3"))
                XlsReport1.Cell("**文章4").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text4"))

                ' Drops everything through the first slash, turns the remaining slash into 月 and
                ' appends 日. Text "2021/03/31" becomes "03/31", then "03月31日". An empty value
                ' leaves a blank date inside the sentence.
                Dim strKessanDate As String = mclsCP.gvarNullToEmpty(dtm0702(i).Item("KessanDate"))
                If strKessanDate <> String.Empty Then
                    strKessanDate = strKessanDate.Substring(strKessanDate.IndexOf("/") + 1, strKessanDate.Length - (strKessanDate.IndexOf("/") + 1)) & "日"
                    strKessanDate = strKessanDate.Replace("/", "月")
                End If
                XlsReport1.Cell("**文章5").Value = "　貴社は 　" & strKessanDate & "　" & mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text5"))
                XlsReport1.Cell("**文章6").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text6"))
                XlsReport1.Cell("**文章7").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text7"))
                XlsReport1.Cell("**文章8").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text8"))
                XlsReport1.Cell("**文章9").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text9"))
                XlsReport1.Cell("**文章10").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("Text10"))

                XlsReport1.Cell("**注意文1").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("AttentionText1"))
                XlsReport1.Cell("**注意文2").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("AttentionText2"))
                XlsReport1.Cell("**注意文3").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("AttentionText3"))
                XlsReport1.Cell("**注意文4").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("AttentionText4"))

                XlsReport1.Cell("**提出書類1").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("SubmitDoc1"))
                XlsReport1.Cell("**提出書類2").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("SubmitDoc2"))
                XlsReport1.Cell("**提出書類3").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("SubmitDoc3"))
                XlsReport1.Cell("**提出書類4").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("SubmitDoc4"))
                XlsReport1.Cell("**提出書類5").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("SubmitDoc5"))
                XlsReport1.Cell("**提出書類6").Value = mclsCP.gvarNullToEmpty(dtm0711(0).Item("SubmitDoc6"))

                XlsReport1.Page.End()

            Next

            XlsReport1.Report.End()

            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            gErrMsg("clsPrintDocment - PrintXls_0000_0702", ex.StackTrace, enmErrMsg.errResumeNext, "")
            MsgBox(ex.StackTrace)
            Return False
        Finally
            ' Disposing in Finally releases the connection and adapter on success and failure
            ' alike.
            oleCnn.Dispose()
            oleAdp.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Looks up the display text for a corporate-type code on its own connection, opened and
    ''' disposed per call, so each incorporated company costs one extra query. A locate of 1 puts
    ''' the type before the name, 2 puts it after, and anything else returns the name alone. With
    ''' type "株式会社" and name "ABC", 1 gives "株式会社 ABC". A code with no matching row makes row 0
    ''' throw to the caller.
    ''' </summary>
    Private Function CreateCustomerName(kind As Integer, name As String, locate As Integer) As String

        Dim oleCnn As New OleDb.OleDbConnection
        Dim oleAdp As New OleDb.OleDbDataAdapter
        Dim dtm0709 As New DataTable

        oleCnn.ConnectionString = gstrCon
        oleCnn.Open()

        Dim strSQL As String = "SELECT * FROM T_CorporateType WHERE CorporateCD = " & kind.ToString & ";"
        oleAdp.SelectCommand = New OleDb.OleDbCommand(strSQL, oleCnn)
        oleAdp.Fill(dtm0709)
        oleCnn.Dispose()
        oleAdp.Dispose()

        Dim CorporateTypeStr As String = mclsCP.gvarNullToEmpty(dtm0709(0).Item("CorporateType"))
        Select Case locate
            Case 1
                Return CorporateTypeStr & " " & name
            Case 2
                Return name & " " & CorporateTypeStr
            Case Else
                Return name
        End Select

    End Function

    ''' <summary>
    ''' The corporate branch runs only when CorporatePrivate is non-null and equals 1. Any position
    ''' other than 1 or 2 still yields the bare TRN, though the type lookup still runs.
    ''' </summary>
    Private Function CreateCustomerName2(drCompany As DataRow) As String

        If Not IsDBNull(drCompany.Item("CorporatePrivate")) AndAlso drCompany("CorporatePrivate") = 1 Then

            Dim strTrn As String = mclsCP.gvarNullToEmpty(drCompany.Item("TRN"))
            Dim lngCorporateType As Integer = mclsCP.gvarNullToZero(drCompany("CorporateType"))
            Dim lngCorporateTypePos As Integer = mclsCP.gvarNullToZero(drCompany("CorporateTypePos"))

            Return CreateCustomerName(lngCorporateType, strTrn, lngCorporateTypePos)

        Else
            Return mclsCP.gvarNullToEmpty(drCompany.Item("TRN"))
        End If

    End Function

    ''' <summary>
    ''' Returns the day before an anniversary of the given date: three years on for dates strictly
    ''' before 28 Dec 1994, five years on from that day onward. So 2000-04-01 gives 2005-03-31 and
    ''' 1990-06-15 gives 1993-06-14. On any error it logs and returns Nothing.
    ''' </summary>
    Private Function mvarChangeUpdateDate(ByVal varSelectApplyDate As Object) As Object

        Try

            Dim lngAddYear As Integer
            Dim varLisenceLimit As New DateTime(1994, 12, 28)

            ' The comparison is late-bound on Object, so the argument must be a date or
            ' convertible to one.
            If varSelectApplyDate < varLisenceLimit Then
                lngAddYear = 3
            Else
                lngAddYear = 5
            End If

            mvarChangeUpdateDate = CDate(varSelectApplyDate).AddYears(lngAddYear)
            mvarChangeUpdateDate = CDate(mvarChangeUpdateDate).AddDays(-1)

        Catch ex As Exception
            gErrMsg("frmCompanyInfoMonitor - mvarChangeUpdateDate", 1, enmErrMsg.errResumeNext, "")
            mvarChangeUpdateDate = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Scans the 29 DateWorkType columns, pairing each non-null date with character i of
    ''' LicenseWorkType, and stores each distinct date/license pair once in slots 1 onward; slot 0
    ''' stays unused. A null LicenseWorkType gives license 0 for every column. The final loop
    ''' overwrites the result on each pass, so the returned string is the renewal date of the last
    ''' collected pair, or empty when every date column is null.
    ''' </summary>
    Private Function setApplyDate(drCompany As DataRow) As String

        Dim varWorkDate As Object
        Dim varKindLicense As Object
        Dim lngCount As Long = 0
        Dim varWorkCollect(29) As Object
        Dim varLicenseCollect(29) As Integer
        setApplyDate = String.Empty

        For i = 1 To 29

            varWorkDate = drCompany.Item("DateWorkType" & i.ToString)
            If IsDBNull(drCompany.Item("LicenseWorkType")) Then
                varKindLicense = 0
            Else
                ' LicenseWorkType needs at least 29 characters here, and each character must be a
                ' digit for CInt below.
                varKindLicense = drCompany.Item("LicenseWorkType").ToString.Substring(i - 1, 1)
            End If

            If Not IsDBNull(varWorkDate) Then

                Dim bytExist As Boolean = False
                For j = 1 To lngCount
                    ' Duplicates are judged on both date and license, so one date under two
                    ' license digits is stored twice.
                    If varWorkCollect(j) = varWorkDate And varLicenseCollect(j) = varKindLicense Then bytExist = True
                Next
                If Not bytExist Then
                    lngCount += 1
                    varWorkCollect(lngCount) = varWorkDate
                    varLicenseCollect(lngCount) = CInt(varKindLicense)
                End If

            End If

        Next

        For i = 1 To lngCount
            setApplyDate = mvarChangeUpdateDate(varWorkCollect(i))
        Next

        Return setApplyDate

    End Function

    ''' <summary>
    ''' 住所フリガナから都道府県名を除きます
    ''' </summary>
    ''' <param name="strPrefKana">住所フリガナ</param>
    ''' <returns>都道府県名を除いた住所フリガナ</returns>
    Private Function mstrPrefKanaDel(strPrefKana As String) As String

        ' Preloading the return value means a "No" answer, an unmatched address or a caught
        ' exception all hand back the input unchanged.
        mstrPrefKanaDel = strPrefKana
        Dim lngKanaDelIndex As Long = 0

        Dim strDelete As String = String.Empty

        Try

            ' The confirmation dialog appears on every call, before any matching is tried.
            If MsgBox("住所フリガナから都道府県名を除きます。よろしいですか？", MsgBoxStyle.YesNo, "確認") = vbYes Then

                ' The 47 cases are half-width katakana prefecture readings, tried in this fixed
                ' order.
                For i As Integer = 1 To 47

                    Select Case i
                        Case 1
                            strDelete = "ﾎｯｶｲﾄﾞｳ"
                        Case 2
                            strDelete = "ｱｵﾓﾘｹﾝ"
                        Case 3
                            strDelete = "ｲﾜﾃｹﾝ"
                        Case 4
                            strDelete = "ﾐﾔｷﾞｹﾝ"
                        Case 5
                            strDelete = "ｱｷﾀｹﾝ"
                        Case 6
                            strDelete = "ﾔﾏｶﾞﾀｹﾝ"
                        Case 7
                            strDelete = "ﾌｸｼﾏｹﾝ"
                        Case 8
                            strDelete = "ｲﾊﾞﾗｷｹﾝ"
                        Case 9
                            strDelete = "ﾄﾁｷﾞｹﾝ"
                        Case 10
                            strDelete = "ｸﾞﾝﾏｹﾝ"
                        Case 11
                            strDelete = "ｻｲﾀﾏｹﾝ"
                        Case 12
                            strDelete = "ﾁﾊﾞｹﾝ"
                        Case 13
                            strDelete = "ﾄｳｷｮｳﾄ"
                        Case 14
                            strDelete = "ｶﾅｶﾞﾜｹﾝ"
                        Case 15
                            strDelete = "ﾆｲｶﾞﾀｹﾝ"
                        Case 16
                            strDelete = "ﾄﾔﾏｹﾝ"
                        Case 17
                            strDelete = "ｲｼｶﾜｹﾝ"
                        Case 18
                            strDelete = "ﾌｸｲｹﾝ"
                        Case 19
                            strDelete = "ﾔﾏﾅｼｹﾝ"
                        Case 20
                            strDelete = "ﾅｶﾞﾉｹﾝ"
                        Case 21
                            strDelete = "ｷﾞﾌｹﾝ"
                        Case 22
                            strDelete = "ｼｽﾞｵｶｹﾝ"
                        Case 23
                            strDelete = "ｱｲﾁｹﾝ"
                        Case 24
                            strDelete = "ﾐｴｹﾝ"
                        Case 25
                            strDelete = "ｼｶﾞｹﾝ"
                        Case 26
                            strDelete = "ｷｮｳﾄﾌ"
                        Case 27
                            strDelete = "ｵｵｻｶﾌ"
                        Case 28
                            strDelete = "ﾋｮｳｺﾞｹﾝ"
                        Case 29
                            strDelete = "ﾅﾗｹﾝ"
                        Case 30
                            strDelete = "ﾜｶﾔﾏｹﾝ"
                        Case 31
                            strDelete = "ﾄｯﾄﾘｹﾝ"
                        Case 32
                            strDelete = "ｼﾏﾈｹﾝ"
                        Case 33
                            strDelete = "ｵｶﾔﾏｹﾝ"
                        Case 34
                            strDelete = "ﾋﾛｼﾏｹﾝ"
                        Case 35
                            strDelete = "ﾔﾏｸﾞﾁｹﾝ"
                        Case 36
                            strDelete = "ﾄｸｼﾏｹﾝ"
                        Case 37
                            strDelete = "ｶｶﾞﾜｹﾝ"
                        Case 38
                            strDelete = "ｴﾋﾒｹﾝ"
                        Case 39
                            strDelete = "ｺｳﾁｹﾝ"
                        Case 40
                            strDelete = "ﾌｸｵｶｹﾝ"
                        Case 41
                            strDelete = "ｻｶﾞｹﾝ"
                        Case 42
                            strDelete = "ﾅｶﾞｻｷｹﾝ"
                        Case 43
                            strDelete = "ｸﾏﾓﾄｹﾝ"
                        Case 44
                            strDelete = "ｵｵｲﾀｹﾝ"
                        Case 45
                            strDelete = "ﾐﾔｻﾞｷｹﾝ"
                        Case 46
                            strDelete = "ｶｺﾞｼﾏｹﾝ"
                        Case 47
                            strDelete = "ｵｷﾅﾜｹﾝ"
                    End Select

                    ' StrConv with vbNarrow turns full-width kana into half-width, so full-width
                    ' input can match the half-width table. Only a match at index 0, a leading
                    ' prefecture name, counts.
                    lngKanaDelIndex = StrConv(strPrefKana, vbNarrow).IndexOf(strDelete)
                    ' Replace removes every occurrence of the prefecture text, not just the
                    ' leading one.
                    If lngKanaDelIndex = 0 Then
                        ' The first matching prefecture ends the search. Replace runs on the
                        ' narrowed copy.
                        Return StrConv(strPrefKana, vbNarrow).Replace(strDelete, "")
                    End If

                Next

            End If

        Catch ex As Exception

            ' Logs the stack trace, then the function ends normally with its preloaded value.
            gErrMsg("clsPrintDocment - mstrPrefKanaDel", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Function
#End Region

End Class
