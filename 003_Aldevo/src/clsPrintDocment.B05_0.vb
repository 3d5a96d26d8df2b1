' Fills an Excel report template for the 021 change notification and hands the finished document
' back through objDocument for printing or preview. The single function PrintXlsB05_0 first picks
' the template file, with a per-user layout replacing the default, then starts the report and its
' page and applies margins. It then writes the fields in a fixed order: submission date, addressee
' block, trade name, applicant block, license number digits, proxy block, and finally one section
' per saved change row keyed by lngID. Data comes from clsApplication getters, and options come
' from the shared gPrtOption. Cells can only be written between Page.Start and Page.End, and the
' result is True only when ErrorNo is 0 after both End calls.
Imports System.Runtime.InteropServices

Imports MultiColumnCC
Imports System.Globalization

Imports System.Drawing.Printing
Imports GrapeCity.Win.MultiRow

Imports AdvanceSoftware.VBReport8

Imports System.IO

Partial Public Class clsPrintDocment

#Region "帳票出力  021変更請出力)"
    ''' <summary>
    ''' 帳票出力(021変更請出力)
    ''' </summary>
    ''' <param name="objDocument">プレビューへ渡す</param>
    ''' <param name="lngCompanyCD">企業CD</param>
    ''' <param name="strFileName">FORMのファイル名</param>
    ''' <param name="lngID">一時保存用のID</param>
    ''' <returns>Boolean
    ''' <para>TRUE : 印刷完了(プレビューの場合は表示完了)</para>
    ''' <para>FALSE : 印刷しなかった</para>
    ''' </returns>
    ''' <remarks></remarks>
    Public Function PrintXlsB05_0(ByRef objDocument As Document _
                              , ByVal lngCompanyCD As Long _
                              , ByVal strFileName As String _
                              , ByVal lngID As Long) As Boolean

        ' Each view is read only at row 0, except drDoc, which is walked row by row. If a view
        ' read at row 0 is empty, the indexing throws and the Catch returns False.
        Dim dvResult As DataView = Nothing              '会社情報
        Dim drDoc As DataView = Nothing
        Dim drLicenseHolder As DataView = Nothing       '国大免許者情報
        Dim drCentralOffice As DataView = Nothing       '国大届出事務所
        Dim drUser As DataView = Nothing                '利用者情報
        Dim drCity As DataView = Nothing

        ' The applicant name cell starts with the trade name composed here. A type 41 change row
        ' later overwrites that cell when applicant mode is on.
        Dim strTRN As String = String.Empty
        Dim strTRNKana As String = String.Empty

        Try

            Dim arrPrintNo As New ArrayList
            Dim arrPrintNo2 As New ArrayList

            ' These options are copied once from the shared gPrtOption, so the rest of the
            ' function reads the local copies instead.
            Dim intPrintCopy As Integer = gPrtOption.intPrintCopies '印刷部数
            '地図上の任意設定時に必要な情報
            Dim ApplicantDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim ApplicantPrintMode As Boolean = gPrtOption.blnApplicant
            ' A Long is filled from a flag and later tested with <> False, so any nonzero value
            ' turns on the proxy block.
            Dim ApplicantProxyFlag As Long = gPrtOption.blnProxyApply
            Dim PrefPrintMode As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim PrefFormalityPrintMode As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            '出力excelファイル
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            ' ユーザー毎レイアウトが存在する場合はユーザー毎レイアウトのFilePathを指定する
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' The user layout replaces the whole default path, and its name is appended as
                ' stored, with no ".xls" added.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' Start and File must run before Page.Start, because every Cell write below goes into
            ' the page opened from template sheet Sheet1.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            XlsReport1.Page.Start("Sheet1", "1")

            ' 余白を設定
            Using objApp As New clsApplication
                ' Margins are read from the document row keyed by strFileName. A user layout
                ' therefore still gets the margins of the default form.
                setMargin(objApp.GetTBDocData(strFileName))
            End Using

            ' Date is a value type, so the outer DBNull test does not skip anything. The inner
            ' comparison with Nothing skips the block when the option holds the default Date,
            ' which leaves the date cells blank.
            If Not IsDBNull(ApplicantDate) Then
                If ApplicantDate <> Nothing Then

                    Dim _Date As Date = gvarNullToEmpty(ApplicantDate)
                    Dim _GengoStr As String = String.Empty

                    '****************************************
                    '和暦変換 JapaneseCalendar Class
                    '****************************************
                    Dim ConvConst As String = "ja-JP"
                    ' The culture's calendar is set to JapaneseCalendar, so "gg" yields the era
                    ' name and "yy" the year within that era.
                    Dim myCI As CultureInfo = New CultureInfo(ConvConst, True)
                    Dim myCal As JapaneseCalendar = New JapaneseCalendar()
                    myCI.DateTimeFormat.Calendar = myCal

                    ' The era, year, month and day go into four separate cells. CInt strips
                    ' leading zeros, so a date in era year 5, on March 7, writes 5, 3 and 7.
                    XlsReport1.Cell("**提出日_元号").Value = _Date.ToString("gg", myCI)
                    XlsReport1.Cell("**提出日_年").Value = CInt(_Date.ToString("yy", myCI))
                    XlsReport1.Cell("**提出日_月").Value = CInt(_Date.ToString("MM", myCI))
                    XlsReport1.Cell("**提出日_日").Value = CInt(_Date.ToString("dd", myCI))

                End If
            End If

            ' This clsApplication instance serves every data read below and is disposed before
            ' Page.End.
            Using clsApp As New clsApplication

                '国大免許者データの取得
                drLicenseHolder = clsApp.GetLicenseHolderData(lngCompanyCD)
                '中止中の場合
                If gPrintCancel = True Then

                    ' Returning here leaves objDocument as it was passed in.
                    Return False
                End If

                ' cnt stays False when RegionalBureauCD is null or 0, and that selects the
                ' governor block below.
                Dim cnt As Boolean = False
                ' The bureau code chooses the addressee text. Code 1 writes the bureau name as
                ' stored, with double lines on C10 and C12. Code 10 writes the name as stored,
                ' with lines on C11 and C12. Any other nonzero code, for example 3, writes the
                ' name followed by "長", with lines on C11 and C12.
                If Not IsDBNull(drLicenseHolder(0)("RegionalBureauCD")) Then
                    If Not drLicenseHolder(0)("RegionalBureauCD") = 0 Then
                        If Not drLicenseHolder(0)("RegionalBureauCD") = 1 Then
                            If Not drLicenseHolder(0)("RegionalBureauCD") = 10 Then

                                XlsReport1.Cell("**地方整備局長").Value = gvarNullToEmpty(drLicenseHolder(0)("RegionalBureauNM")) & "長"
                            ElseIf drLicenseHolder(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = gvarNullToEmpty(drLicenseHolder(0)("RegionalBureauNM"))
                            End If
                            ' Each pair of AddLine calls draws two horizontal lines, at heights
                            ' 2.5 and 3.5, giving a double line. On C11 it spans x 0 to 30, and on
                            ' C12 only x 20 to 30.
                            XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                            XlsReport1.Cell("C12").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("C12").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                            cnt = True
                        Else
                            XlsReport1.Cell("**地方整備局長").Value = gvarNullToEmpty(drLicenseHolder(0)("RegionalBureauNM"))
                            XlsReport1.Cell("C10").Drawing.AddLine(ShapeType.Line, 5, 2.5, 30, 2.5)
                            XlsReport1.Cell("C10").Drawing.AddLine(ShapeType.Line, 5, 3.5, 30, 3.5)
                            XlsReport1.Cell("C12").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("C12").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                            cnt = True
                        End If
                    End If
                End If

                If cnt = False Then
                    ' In the governor case, the license holder name goes to the 知事 cell and fixed
                    ' text goes to the bureau cell. The double lines are drawn on C10, from x 2 to
                    ' 27, and on C11.
                    XlsReport1.Cell("**知事").Value = gvarNullToEmpty(drLicenseHolder(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("C10").Drawing.AddLine(ShapeType.Line, 2, 2.5, 27, 2.5)
                    XlsReport1.Cell("C10").Drawing.AddLine(ShapeType.Line, 2, 3.5, 27, 3.5)
                    XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                    XlsReport1.Cell("C11").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                End If

                '会社情報データの取得
                dvResult = clsApp.GetCompanyData(lngCompanyCD)

                '法人個人区分
                If Not IsDBNull(dvResult(0)("CorporatePrivate")) Then
                    ' For a value of 1, the trade name and its reading are built by TrnEditAldevo
                    ' from the corporate type and its position, using mode 1 for the name and 2
                    ' for the reading. When CorporatePrivate is null, both strTRN and strTRNKana
                    ' stay empty.
                    If Nz(dvResult(0)("CorporatePrivate"), "") = 1 Then
                        strTRN = TrnEditAldevo(Nz(dvResult(0)("TRN"), Nothing), Nz(dvResult(0)("CorporateType"), 0), Nz(dvResult(0)("CorporateTypePos"), 1), 1)
                        ' StrConv with Narrow turns full-width characters into half-width ones, so
                        ' the reading prints in half-width form.
                        strTRNKana = StrConv(TrnEditAldevo(Nz(dvResult(0)("TRNKana"), Nothing), Nz(dvResult(0)("CorporateType"), 0), Nz(dvResult(0)("CorporateTypePos"), 1), 2), VbStrConv.Narrow)
                    Else
                        ' Any non-null value other than 1 takes TRN and TRNKana as stored, with no
                        ' composition.
                        strTRN = Nz(dvResult(0)("TRN"), "")
                        strTRNKana = StrConv(Nz(dvResult(0)("TRNKana"), ""), VbStrConv.Narrow)
                    End If
                End If

                '主たる営業所データの取得
                If ApplicantPrintMode = True Then

                    '主たる営業所データの取得
                    drCentralOffice = clsApp.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)
                    ' Both reads use gCompanyInfo.lngCompanyCD rather than the lngCompanyCD
                    ' parameter, so the applicant block can come from a different company code
                    ' than the rest of the form.
                    drUser = clsApp.GetApplicantData(gCompanyInfo.lngCompanyCD, True)

                    XlsReport1.Cell("**申請者_商号又は名称").Value = strTRN
                    If drCentralOffice.Count > 0 Then
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(drCentralOffice(0)("ApplicantZipCD"), "")

                        ' The address is the three prefecture name parts followed by the street
                        ' address, and this string is split below.
                        Dim strAddress As String = Nz(drCentralOffice(0)("PrefName1"), "") & Nz(drCentralOffice(0)("PrefName2"), "") & Nz(drCentralOffice(0)("PrefName3"), "") &
                                               Nz(drCentralOffice(0)("ApplicantAddress"), "")

                        ' The address is cut into 20-character slices over up to four cells. For
                        ' example, 45 characters gives cell 1 characters 0 to 19, cell 2
                        ' characters 20 to 39, and cell 3 the last 5. Beyond 60 characters, cell 4
                        ' takes the whole remainder. An empty address writes "" to cell 1 only.
                        If strAddress.Length <= 20 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, strAddress.Length)
                        ElseIf strAddress.Length > 20 And strAddress.Length <= 40 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, strAddress.Length - 20)
                        ElseIf strAddress.Length > 40 And strAddress.Length <= 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, strAddress.Length - 40)
                        ElseIf strAddress.Length > 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, 20)
                            XlsReport1.Cell("**申請者_所在地4").Value = strAddress.Substring(60, strAddress.Length - 60)
                        End If

                        XlsReport1.Cell("**申請者_TEL").Value = Nz(drCentralOffice(0)("TEL"), "")
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(drCentralOffice(0)("FAX"), "")
                    End If
                    ' At this point drUser holds applicant data. It is replaced at the user-data
                    ' read further down.
                    If drUser.Count > 0 Then
                        XlsReport1.Cell("**申請者_役職").Value = Nz(drUser(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(drUser(0)("NM"), "")
                    End If

                End If

                '免許証番号１
                Dim intNumber1 As Integer = Nz(dvResult(0)("LicenseNumber1"), "").Length
                '免許証番号２
                Dim intNumber2 As Integer = Nz(dvResult(0)("LicenseNumber2"), "").Length
                '免許証番号３
                Dim intNumber3 As Integer = Nz(dvResult(0)("LicenseNumber3"), "").Length
                '1　01　大臣
                If intNumber1 = 1 Then
                    XlsReport1.Cell("**届出時の免許証番号1").Value = 0
                    XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(dvResult(0)("LicenseNumber1"), "").Substring(0, 1)
                ElseIf intNumber1 = 2 Then
                    XlsReport1.Cell("**届出時の免許証番号1").Value = Nz(dvResult(0)("LicenseNumber1"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(dvResult(0)("LicenseNumber1"), "").Substring(1, 1)
                End If
                '03　知事
                If intNumber2 = 1 Then
                    XlsReport1.Cell("**届出時の免許証番号3").Value = 0
                    XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(dvResult(0)("LicenseNumber2"), "").Substring(0, 1)
                ElseIf intNumber2 = 2 Then
                    XlsReport1.Cell("**届出時の免許証番号3").Value = Nz(dvResult(0)("LicenseNumber2"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(dvResult(0)("LicenseNumber2"), "").Substring(1, 1)
                End If
                '05　地方整備局
                Select Case intNumber3
                    Case 6
                        XlsReport1.Cell("**届出時の免許証番号5").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(4, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(5, 1)
                    Case 5
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(4, 1)
                    Case 4
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(3, 1)
                    Case 3
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(2, 1)
                    Case 2
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(1, 1)
                    Case 1
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号9").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvResult(0)("LicenseNumber3"), "").Substring(0, 1)
                End Select

                '利用者情報データの取得
                drUser = clsApp.GetUserData(gPrtOption.lngUserInfoID)

                '代理人
                If ApplicantProxyFlag <> False Then
                    XlsReport1.Cell("**代理人_郵便番号").Value = drUser(0)("ZipCD")
                    XlsReport1.Cell("**代理人_所在地1").Value = drUser(0)("Address1")
                    XlsReport1.Cell("**代理人_所在地2").Value = drUser(0)("Address2")
                    XlsReport1.Cell("**代理人_氏名").Value = drUser(0)("DaihyouNM")
                    XlsReport1.Cell("**代理人_TEL").Value = drUser(0)("TEL")
                    XlsReport1.Cell("**代理人_FAX").Value = drUser(0)("FAX")
                End If

                '変更届データの取得
                drDoc = clsApp.GetDocData(lngID)

                'データがあるので帳票を出力する
                Dim intDataCount As Integer = drDoc.Count
                For i As Integer = 0 To intDataCount - 1


                    ' Modtype is held as a string and compared against numeric cases, so "41"
                    ' matches Case 41. When several rows share a Modtype, the later row overwrites
                    ' the cells of the earlier one.
                    Dim s As String = Nz(drDoc(i)("Modtype"), "")
                    Select Case s
                        Case 41
                            '商号又は名称
                            XlsReport1.Cell("**商号_後_フリガナ").Value = Nz(drDoc(i)("Yobi5"), "")
                            XlsReport1.Cell("**商号_後").Value = Nz(drDoc(i)("AftMod"), "")
                            XlsReport1.Cell("**商号_前_フリガナ").Value = Nz(drDoc(i)("Yobi6"), "")
                            XlsReport1.Cell("**商号_前").Value = Nz(drDoc(i)("BefMod"), "")
                            If Not IsDBNull(drDoc(i)("EntryDate")) Then

                                Dim _Date As Date = gvarNullToEmpty(drDoc(i)("EntryDate"))
                                Dim _GengoStr As String = String.Empty

                                '****************************************
                                '和暦変換 JapaneseCalendar Class
                                '****************************************
                                Dim ConvConst As String = "ja-JP"
                                Dim myCI As CultureInfo = New CultureInfo(ConvConst, True)
                                Dim myCal As JapaneseCalendar = New JapaneseCalendar()
                                myCI.DateTimeFormat.Calendar = myCal

                                ' Unlike the submission date, this date is one string: the era,
                                ' two spaces, the era year without a leading zero, then month and
                                ' day with two digits. Era year 5, March 7 gives the era name
                                ' followed by "  5年03月07日".
                                XlsReport1.Cell("**商号_変更年月日").Value = _Date.ToString("gg", myCI) & "  " & CInt(_Date.ToString("yy", myCI)) & "年" &
                                                   _Date.ToString("MM", myCI) & "月" & _Date.ToString("dd", myCI) & "日"
                            End If
                            If ApplicantPrintMode = True Then
                                ' This replaces the applicant name written earlier from company
                                ' data with the name after the change.
                                XlsReport1.Cell("**申請者_商号又は名称").Value = Nz(drDoc(i)("AftMod"), "")
                            End If

                        Case 42
                            '氏名
                            XlsReport1.Cell("**氏名_後_フリガナ").Value = Nz(drDoc(i)("Yobi4"), "")
                            XlsReport1.Cell("**氏名_後").Value = Nz(drDoc(i)("AftMod"), "")
                            XlsReport1.Cell("**氏名_前_フリガナ").Value = Nz(drDoc(i)("Yobi3"), "")
                            XlsReport1.Cell("**氏名_前").Value = Nz(drDoc(i)("BefMod"), "")
                            If Not IsDBNull(drDoc(i)("EntryDate")) Then

                                Dim _Date As Date = gvarNullToEmpty(drDoc(i)("EntryDate"))
                                Dim _GengoStr As String = String.Empty

                                '****************************************
                                '和暦変換 JapaneseCalendar Class
                                '****************************************
                                Dim ConvConst As String = "ja-JP"
                                Dim myCI As CultureInfo = New CultureInfo(ConvConst, True)
                                Dim myCal As JapaneseCalendar = New JapaneseCalendar()
                                myCI.DateTimeFormat.Calendar = myCal

                                XlsReport1.Cell("**氏名_変更年月日").Value = _Date.ToString("gg", myCI) & "  " & CInt(_Date.ToString("yy", myCI)) & "年" &
                                                   _Date.ToString("MM", myCI) & "月" & _Date.ToString("dd", myCI) & "日"
                            End If
                            If ApplicantPrintMode = True Then
                                ' This replaces the name written earlier from applicant data with
                                ' the name after the change.
                                XlsReport1.Cell("**申請者_氏名").Value = Nz(drDoc(i)("AftMod"), "")
                            End If

                        Case 43
                            '主たる営業所
                            drCity = clsApp.GetCityCDData(Nz(drDoc(i)("Yobi2"), 0))
                            XlsReport1.Cell("**所在地_後").Value = Nz(drCity(0)("PrefName1"), "") & Nz(drCity(0)("CityName"), "") & Nz(drDoc(i)("AftMod"), "") & Nz(drDoc(i)("Yobi7"), "")
                            XlsReport1.Cell("**所在地_前").Value = Nz(drDoc(i)("Yobi6"), "")

                            If Not IsDBNull(drDoc(i)("EntryDate")) Then

                                Dim _Date As Date = gvarNullToEmpty(drDoc(i)("EntryDate"))
                                Dim _GengoStr As String = String.Empty

                                '****************************************
                                '和暦変換 JapaneseCalendar Class
                                '****************************************
                                Dim ConvConst As String = "ja-JP"
                                Dim myCI As CultureInfo = New CultureInfo(ConvConst, True)
                                Dim myCal As JapaneseCalendar = New JapaneseCalendar()
                                myCI.DateTimeFormat.Calendar = myCal

                                XlsReport1.Cell("**所在地_変更年月日").Value = _Date.ToString("gg", myCI) & "  " & CInt(_Date.ToString("yy", myCI)) & "年" &
                                                   _Date.ToString("MM", myCI) & "月" & _Date.ToString("dd", myCI) & "日"
                            End If

                            '申請者
                            If ApplicantPrintMode = True Then
                                ' The applicant block is rebuilt from this change row, with the
                                ' zip in Yobi1, the street in Yobi3, and TEL and FAX in Yobi4 and
                                ' Yobi5. The split is the same 20-character one as above.
                                XlsReport1.Cell("**申請者_郵便番号").Value = Nz(drDoc(i)("Yobi1"), "")
                                drCity = clsApp.GetCityCDData(Nz(drDoc(i)("Yobi2"), 0))
                                Dim strAddress As String = Nz(drCity(0)("PrefName1"), "") & Nz(drCity(0)("CityName"), "") & Nz(drDoc(i)("Yobi3"), "")

                                ' Only the cells reached by this address's length are written. Any
                                ' later address cell already filled from office data keeps its
                                ' earlier text.
                                If strAddress.Length <= 20 Then
                                    XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, strAddress.Length)
                                ElseIf strAddress.Length > 20 And strAddress.Length <= 40 Then
                                    XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                                    XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, strAddress.Length - 20)
                                ElseIf strAddress.Length > 40 And strAddress.Length <= 60 Then
                                    XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                                    XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                                    XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, strAddress.Length - 40)
                                ElseIf strAddress.Length > 60 Then
                                    XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                                    XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                                    XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, 20)
                                    XlsReport1.Cell("**申請者_所在地4").Value = strAddress.Substring(60, strAddress.Length - 60)
                                End If

                                XlsReport1.Cell("**申請者_TEL").Value = Nz(drDoc(i)("Yobi4"), "")
                                XlsReport1.Cell("**申請者_FAX").Value = Nz(drDoc(i)("Yobi5"), "")
                            End If

                        ' Rows with any other Modtype write nothing to the sheet.
                        Case Else
                            '100 03 021変更届出用紙
                            '101 03 022変更届出用紙
                            '102 03 023変更届出用紙
                    End Select
                Next

            End Using

            ' The page is closed before the report, and ErrorNo is read only after both calls.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' On success, the ByRef objDocument receives the report document. On a nonzero ErrorNo
            ' it is left as it was passed in.
            If XlsReport1.ErrorNo = (0) Then
                '戻り値の設定
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception in the steps above is reported with its stack trace through gErrMsg in
            ' resume-next mode, and then the function returns False.
            Call gErrMsg("clsPrintDocment - PrintXlsB05", ex.StackTrace, enmErrMsg.errResumeNext, "")

            Return False
        Finally

        End Try

    End Function

#End Region

End Class
