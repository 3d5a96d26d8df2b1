Imports AdvanceSoftware.VBReport8
Imports AdvanceSoftware.VBReport8.Document
Imports AdvanceSoftware.VBReport8.Utility
Imports Aldevo.mdlPublicConstants
Imports Aldevo.mdlPublicDefinition
Imports Aldevo.mdlPublicFunctions
Imports Aldevo.mclsCP
Imports Aldevo.mdlEraFunctions
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.IO

Partial Public Class clsPrintDocment

    ' Parts .26, .28 and .38 call mclsCP's gvarNullToEmpty without the field name.
    Private Function gvarNullToEmpty(ByVal objValue As Object) As Object
        ' The call is qualified with mclsCP so it binds to that helper; left unqualified inside
        ' this class, the name would resolve to this same method and call itself. The result comes
        ' back as Object, and the callers below assign it straight to Date variables through
        ' late-bound conversion.
        Return mclsCP.gvarNullToEmpty(objValue)
    End Function

    ''' <summary>
    ''' [B様式第1-12:鉄筋工事業、塗装工事業、防水工事業、内装仕上工事業、機械器具設置工事業、熱絶縁工事業、さく井工事業、建具工事業、水道施設工事業、清掃施設工事業の場合]を印刷します
    ''' </summary>
    ''' <param name="objDocument">返却用帳票オブジェクト</param>
    ''' <param name="lngCompanyCD">会社ID</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Function PrintXlsB01_12(ByRef objDocument As AdvanceSoftware.VBReport8.Document,
                                 ByVal lngCompanyCD As Long,
                                 ByVal strFileName As String, lngID As Long) As Boolean
        ' Fills the change-notice form and hands it back through objDocument. It returns True only
        ' when VB-Report reports no error after the report is closed. A user cancel, an exception
        ' or a report error returns False and leaves objDocument untouched.
        Dim TRN As String = String.Empty
        ' Both name strings are declared before the Try and start empty, so they hold a defined
        ' value on every path, including when the company classification below is null and fills
        ' neither.
        Dim TRNKana As String = String.Empty
        ' Everything from loading the template to closing the report runs inside this Try, so a
        ' failure at any step ends in the single Catch at the bottom and the method returns False.
        Try
            '宣言
            '会社を格納
            Dim Company As New ArrayList
            Dim StaffData As New ArrayList
            '印刷部数
            Dim intCnt As Integer = gPrtOption.intPrintCopies
            ' dateAddDate is compared with Date.MinValue below. That value leaves all four
            ' submission-date cells blank.
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            ' When blnApplicant is True, the central office and applicant data are read and the
            ' applicant block is filled. When it is False, the whole block stays blank, including
            ' the applicant company name.
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnProxyApply As Long = gPrtOption.blnProxyApply
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            ' The default template is the form file name plus ".xls" under the form folder. A user
            ' layout replaces it and is used exactly as named, so that name must carry its own
            ' extension.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' VB's string <> treats Nothing as equal to String.Empty, so a layout name of Nothing
            ' also keeps the default template.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' The user layout folder is joined the same way, with no separator added, and this
                ' overwrites the default path set just above.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            '再使用モードを解除
            XlsReport1.Report.Start()
            ' Report.File reads the template named by XlsReport1.FileName, so both file name
            ' assignments above have to happen before this call.
            XlsReport1.Report.File()
            ' The page is opened on the template sheet named Sheet1. Every Cell reference below,
            ' plain addresses and "**" named cells alike, is resolved on that sheet.
            XlsReport1.Page.Start("Sheet1", "1")
            ' The margins come from the document settings stored for this form name and are
            ' applied through setMargin before any content is written. The Using block disposes
            ' this clsApplication as soon as the settings have been read.
            Using objApplication As New clsApplication
                Me.setMargin(objApplication.GetTBDocData(strFileName))
            End Using
            ' Settings on Cell("") are the defaults for every shape added after them. The two
            ' ellipses below are drawn filled black with weight 3. Reordering these lines changes
            ' how the ellipses, strike lines and arrows look.
            XlsReport1.Cell("").Drawing.FillColor = Color.Black
            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3
            ' Both ellipses get the same four numbers, 1.5, 1, 2.5 and 2, relative to L30 and L41,
            ' so the two marks come out the same shape and size.
            XlsReport1.Cell("L30").Drawing.AddShape(ShapeType.Ellipse, 1.5, 1, 2.5, 2)
            XlsReport1.Cell("L41").Drawing.AddShape(ShapeType.Ellipse, 1.5, 1, 2.5, 2)
            ' Everything drawn after this point, the strike lines and U-turn arrows, is unfilled
            ' with weight 1.5.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            ' Only the fill and the weight change here, so the black line colour set above still
            ' applies to every later line and arrow.
            XlsReport1.Cell("").Drawing.LineWeight = 1.5
            ' dtmAppDate keeps the default Date value unless the submission date passes the checks
            ' below.
            Dim dtmAppDate, dtmDeliveryDate As Date
            '提出日を格納する
            If Not IsDBNull(dateAddDate) Then
                ' Date.MinValue is the value of a Date that was never set. Such a value skips this
                ' block, and the era, year, month and day cells stay blank.
                If dateAddDate <> Date.MinValue Then
                    ' The Object returned by gvarNullToEmpty is converted back to Date by late
                    ' binding.
                    dtmAppDate = gvarNullToEmpty(dateAddDate)
                    Dim strHen As String = String.Empty
                    ' Without the JapaneseCalendar, ja-JP formats with the Gregorian calendar, so
                    ' "gg" would not give the era name and "yy" would not give the era year.
                    Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                    cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                    ' With the Japanese calendar set, "gg" gives the era name in kanji. It goes
                    ' into the era cell as text, unlike the single-letter era boxes in the change
                    ' sections.
                    XlsReport1.Cell("**提出日_元号").Value = dtmAppDate.ToString("gg", cultureJap)
                    ' CInt drops the leading zero of the two-digit era year, so "05" is written as
                    ' 5. Month and day are also written as plain numbers.
                    XlsReport1.Cell("**提出日_年").Value = CInt(dtmAppDate.ToString("yy", cultureJap))
                    ' For example, month "04" and day "09" become the numbers 4 and 9, the same
                    ' way as the era year above.
                    XlsReport1.Cell("**提出日_月").Value = CInt(dtmAppDate.ToString("MM", cultureJap))
                    XlsReport1.Cell("**提出日_日").Value = CInt(dtmAppDate.ToString("dd", cultureJap))
                End If
            End If
            ' pdApp serves every data lookup below and is disposed at End Using, before the report
            ' is closed. A Return inside the block still disposes it.
            Using pdApp As New clsApplication
                '代理だった場合
                PrintFormalityAgent(strFileName, 1, True)
                '免許証交付者を取得する
                Dim dmLicenseHolder As DataView = pdApp.GetLicenseHolderData(lngCompanyCD)
                'ユーザー情報を取得する
                Dim dmUser As DataView = pdApp.GetUserData(gPrtOption.lngUserInfoID)
                ' A cancel raised while the data was being fetched returns False before any
                ' authority or change data is written.
                If gPrintCancel Then
                    ' Returning here leaves objDocument exactly as the caller passed it in.
                    Return False
                Else
                    ' blnChangeKn_Pr records whether the bureau branch filled the bureau cell. It
                    ' decides below whether the governor wording and the H8 strike are used
                    ' instead.
                    Dim blnChangeKn_Pr As Boolean = False
                    ' dmLicenseHolder must have at least one row. On an empty view, the index
                    ' throws, the Catch below runs and the method returns False. A null code, 0 or
                    ' 1 all skip this block and take the governor wording further down.
                    If Not IsDBNull(dmLicenseHolder(0).Item("RegionalBureauCD")) Then
                        ' Each comparison of the field with a number is late bound. A stored value
                        ' that cannot be read as a number throws, the Catch runs and the method
                        ' returns False.
                        If Not dmLicenseHolder(0).Item("RegionalBureauCD") = 0 Then
                            If Not dmLicenseHolder(0).Item("RegionalBureauCD") = 1 Then
                                ' Codes 0 and 1 have already been excluded by the two tests above,
                                ' so only the remaining codes reach this split between 10 and
                                ' everything else.
                                If Not dmLicenseHolder(0).Item("RegionalBureauCD") = 10 Then
                                    ' Every code other than 0, 1 and 10 gets "長" appended to the
                                    ' stored bureau name. Code 10 is printed exactly as stored.
                                    XlsReport1.Cell("**地方整備局長").Value = _
                                        gvarNullToEmpty(dmLicenseHolder(0).Item("RegionalBureauNM")) & "長"
                                ElseIf dmLicenseHolder(0).Item("RegionalBureauCD") = 10 Then
                                    XlsReport1.Cell("**地方整備局長").Value = _
                                        gvarNullToEmpty(dmLicenseHolder(0).Item("RegionalBureauNM"))
                                End If
                                ' Two parallel lines one unit apart in H9 make a double strike.
                                ' The governor branch strikes H8 instead, so each form has exactly
                                ' one of the two struck.
                                XlsReport1.Cell("H9").Drawing.AddLine(ShapeType.Line, 20.0, 2.5, 30.0, 2.5)
                                XlsReport1.Cell("H9").Drawing.AddLine(ShapeType.Line, 20.0, 3.5, 30.0, 3.5)
                                ' Once True, the flag keeps the block below from running. That
                                ' block would otherwise overwrite the bureau name just written
                                ' with the fixed wording.
                                blnChangeKn_Pr = True
                            End If
                        End If
                    End If
                    ' This is reached when the bureau code is null, 0 or 1. The fixed bureau
                    ' wording is written and struck in H8, and the licence holder name fills the
                    ' governor cell.
                    If blnChangeKn_Pr = False Then
                        ' The governor cell gets the licence holder name from row 0, the same row
                        ' that supplied the bureau code.
                        XlsReport1.Cell("**知事").Value = _
                            gvarNullToEmpty(dmLicenseHolder(0).Item("LicenseHoldersNM"))
                        ' The fixed title is written so that the strike drawn next crosses printed
                        ' text, even though no bureau name was looked up on this path.
                        XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                        ' For example, these two lines run from offset 2.0 to 27.0 in H8, wider
                        ' than the 20.0 to 30.0 pair used in H9.
                        XlsReport1.Cell("H8").Drawing.AddLine(ShapeType.Line, 2.0, 2.5, 27.0, 2.5)
                        XlsReport1.Cell("H8").Drawing.AddLine(ShapeType.Line, 2.0, 3.5, 27.0, 3.5)
                    End If
                    '会社データを取得する
                    Dim dmData As DataView
                    ' dmData must have a row; an empty view throws and the method returns False.
                    ' If CorporatePrivate is null, TRN and TRNKana stay empty. The applicant name
                    ' printed below is then blank.
                    dmData = pdApp.GetCompanyData(CInt(lngCompanyCD))
                    ' Row 0 is used without a Count check, unlike the office and applicant views
                    ' further down.
                    If Not IsDBNull(dmData.Item(0).Item("CorporatePrivate")) Then
                        ' The classification is compared with 1 by late binding, so a numeric 1
                        ' and the text "1" both choose the edited form of the name.
                        If Nz(dmData.Item(0).Item("CorporatePrivate"), "") = 1 Then
                            ' When CorporatePrivate is 1, the name and kana go through
                            ' TrnEditAldevo with the corporate type and its position. Mode 1 is
                            ' used for the name and mode 2 for the kana. A missing type defaults
                            ' to 0 and a missing position to 1.
                            TRN = TrnEditAldevo(Nz(dmData.Item(0).Item("TRN"), Nothing), Nz(dmData.Item(0).Item("CorporateType"), 0), Nz(dmData.Item(0).Item("CorporateTypePos"), 1), 1)
                            ' Kana is always narrowed with StrConv, so full-width katakana prints
                            ' half-width in the form's kana boxes.
                            TRNKana = StrConv(TrnEditAldevo(Nz(dmData.Item(0).Item("TRNKana"), Nothing), Nz(dmData.Item(0).Item("CorporateType"), 0), Nz(dmData.Item(0).Item("CorporateTypePos"), 1), 2), VbStrConv.Narrow)

                        Else
                            ' Every non-null classification other than 1 takes the stored name
                            ' unchanged. Only the kana is narrowed.
                            TRN = Nz(dmData.Item(0).Item("TRN"), "")
                            ' Narrowing can make the kana longer than the stored text, since a
                            ' full-width voiced kana becomes a base character plus a separate
                            ' voiced-sound mark.
                            TRNKana = StrConv(Nz(dmData.Item(0).Item("TRNKana"), ""), VbStrConv.Narrow)
                        End If
                    End If
                    '申請者を格納する
                    If blnApplicant Then
                        ' Applicant office and applicant data are read for
                        ' gCompanyInfo.lngCompanyCD, the global current company, not for the
                        ' lngCompanyCD argument.
                        Dim dmCentralOffice As DataView = pdApp.GetCentralOfficeData(CInt(gCompanyInfo.lngCompanyCD))
                        Dim dmApplicant As DataView = pdApp.GetApplicantData(CInt(gCompanyInfo.lngCompanyCD), True)
                        ' TRN is written here, before the change loop. A company-name change
                        ' further down overwrites TRN, but this cell keeps the name read from the
                        ' company data.
                        XlsReport1.Cell("**申請者_商号又は名称").Value = TRN
                        If dmCentralOffice.Count > 0 Then
                            ' Every field of this block is read through Nz with "", so a null
                            ' postal code, address part, phone or fax prints as an empty cell
                            ' instead of failing.
                            XlsReport1.Cell("**申請者_郵便番号").Value = Nz(dmCentralOffice(0).Item("ApplicantZipCD"), "")
                            ' The address is the three prefecture-name parts followed by the
                            ' street address. It is split into form lines of 20 characters. For
                            ' example, 47 characters print as 20, 20 and 7.
                            Dim strAddress As String = Nz(dmCentralOffice(0).Item("PrefName1"), "") & Nz(dmCentralOffice(0).Item("PrefName2"), "") & Nz(dmCentralOffice(0).Item("PrefName3"), "") & Nz(dmCentralOffice(0).Item("ApplicantAddress"), "")
                            ' An empty address takes this branch and writes an empty first line.
                            If strAddress.Length <= 20 Then
                                ' Substring(0, Length) returns the whole string, so an address of
                                ' up to 20 characters lands unchanged in the first address cell.
                                ' The other three address cells keep whatever the template holds.
                                XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, strAddress.Length)
                            ElseIf strAddress.Length > 20 And strAddress.Length <= 40 Then
                                ' For example, a 33-character address prints 20 characters in the
                                ' first cell and the remaining 13 in the second.
                                XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                                XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, strAddress.Length - 20)
                            ElseIf strAddress.Length > 40 And strAddress.Length <= 60 Then
                                ' For example, a 55-character address prints as 20, 20 and 15
                                ' characters.
                                XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                                XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                                XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, strAddress.Length - 40)
                            ElseIf strAddress.Length > 60 Then
                                ' For example, a 70-character address prints as 20, 20, 20 and 10
                                ' characters.
                                XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                                XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                                XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, 20)
                                ' The fourth line takes all remaining characters without a limit,
                                ' so an address over 80 characters overflows that cell.
                                XlsReport1.Cell("**申請者_所在地4").Value = strAddress.Substring(60, strAddress.Length - 60)
                            End If
                            ' The phone and fax come from the same row 0 as the postal code and
                            ' address.
                            XlsReport1.Cell("**申請者_電話番号").Value = Nz(dmCentralOffice(0).Item("TEL"), "")
                            XlsReport1.Cell("**申請者_FAX").Value = Nz(dmCentralOffice(0).Item("FAX"), "")
                        End If
                        ' With no applicant row, the title and name cells stay blank, while the
                        ' company name cell already holds TRN.
                        If dmApplicant.Count > 0 Then
                            ' The applicant's title and name come from row 0 of the applicant
                            ' view, each with an empty-string default.
                            XlsReport1.Cell("**申請者_役職").Value = Nz(dmApplicant(0).Item("ExecutiveNM"), "")
                            XlsReport1.Cell("**申請者_氏名").Value = Nz(dmApplicant(0).Item("NM"), "")
                        End If
                    End If
                    '免許証番号の数を数える
                    Dim intLic1 As Integer = Nz(dmData.Item(0).Item("LicenseNumber1"), "").Length
                    Dim intLic2 As Integer = Nz(dmData.Item(0).Item("LicenseNumber2"), "").Length
                    Dim intLic3 As Integer = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Length
                    '免許証番号の値を格納する
                    If intLic1 = 1 Then
                        XlsReport1.Cell("**届出時の免許証番号1").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(dmData.Item(0).Item("LicenseNumber1"), "").Substring(0, 1)
                    ElseIf intLic1 = 2 Then
                        XlsReport1.Cell("**届出時の免許証番号1").Value = Nz(dmData.Item(0).Item("LicenseNumber1"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(dmData.Item(0).Item("LicenseNumber1"), "").Substring(1, 1)
                    End If
                    ' Part 2 follows the same two-box rule in boxes 3 and 4. For example, "3"
                    ' prints as 0 and "3".
                    If intLic2 = 1 Then
                        XlsReport1.Cell("**届出時の免許証番号3").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(dmData.Item(0).Item("LicenseNumber2"), "").Substring(0, 1)
                    ElseIf intLic2 = 2 Then
                        XlsReport1.Cell("**届出時の免許証番号3").Value = Nz(dmData.Item(0).Item("LicenseNumber2"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(dmData.Item(0).Item("LicenseNumber2"), "").Substring(1, 1)
                    End If
                    ' Part 3 is padded on the left to six boxes. For example, "123" prints as 0,
                    ' 0, 0, 1, 2, 3. A length of 0 or more than 6 matches no case and leaves all
                    ' six boxes blank.
                    Select Case intLic3
                        ' For example, "123456" fills boxes 5 to 10 with "1" through "6", with no
                        ' padding.
                        Case 6
                            XlsReport1.Cell("**届出時の免許証番号5").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(1, 1)
                            XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(2, 1)
                            XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(3, 1)
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(4, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(5, 1)
                        Case 5
                            ' The padding zeros are written as numbers, while the digits are
                            ' single-character strings taken from the stored text.
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(1, 1)
                            XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(2, 1)
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(3, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(4, 1)
                        ' For example, "1234" prints as 0, 0, "1", "2", "3", "4".
                        Case 4
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(1, 1)
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(2, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(3, 1)
                        Case 3
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(1, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(2, 1)
                        ' For example, "12" prints as 0, 0, 0, 0, "1", "2".
                        Case 2
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(0, 1)
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(1, 1)
                        ' For example, "7" prints as five zeros followed by "7" in box 10.
                        Case 1
                            XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号9").Value = 0
                            XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dmData.Item(0).Item("LicenseNumber3"), "").Substring(0, 1)
                    End Select

                    ' Each change-detail row for this document id fills its own section of the
                    ' form. Modtype 1 fills the company-name section. Modtype 3 fills the
                    ' representative section. Modtype 4 fills the representative section only when
                    ' Yobi5 is 2. Any other Modtype prints nothing.
                    Dim dtCnt As DataView = pdApp.GetDocData(lngID)
                    ' The row count is read once, before the loop, and sets the loop's upper
                    ' bound.
                    Dim intCntChangeDetail As Integer = dtCnt.Count
                    ' dmStaff and dmStaffBef are declared outside the loop. Each Modtype 3 or
                    ' Modtype 4 row that needs them assigns them again.
                    Dim dmStaff As DataView
                    Dim dmStaffBef As DataView
                    ' Rows are processed in the order returned. If two rows fill the same section,
                    ' the later row overwrites the cells written by the earlier one.
                    For q As Integer = 0 To intCntChangeDetail - 1
                        ' Nz turns a null Modtype into "" before the Select compares it with the
                        ' numeric cases.
                        Select Case Nz(dtCnt(q).Item("Modtype"), "")
                            Case 1
                                ' This arrow marks the company-name section. Its offsets and size
                                ' are relative to cell BL5.
                                XlsReport1.Cell("BL5").Drawing.AddShape(ShapeType.UTurnArrow, 1.0, -1.0, 6.0, 5.0)

                                '商号・名称変更
                                '決定日を格納する
                                If Not IsDBNull(dtCnt(q).Item("ModDate")) Then
                                    ' The DBNull test just above keeps null out of this
                                    ' conversion. The value reaches a Date through
                                    ' gvarNullToEmpty's Object result.
                                    Dim ModDate As Date = gvarNullToEmpty(dtCnt(q).Item("ModDate"))
                                    Dim strHen As String = String.Empty
                                    Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                    cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                    ' tmpHen holds the era name in kanji, and the Select below
                                    ' maps it to the form's era letter.
                                    Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                    ' The era name becomes a single letter for the era box. An era
                                    ' not listed here prints a blank box, while the year digits
                                    ' are still written.
                                    Select Case tmpHen
                                        ' For example, a date in the Showa era gives "昭和", so box
                                        ' 1 receives "S".
                                        Case "明治"
                                            strHen = "M"
                                        Case "大正"
                                            strHen = "T"
                                        Case "昭和"
                                            strHen = "S"
                                        Case "平成"
                                            strHen = "H"
                                        Case "令和"
                                            strHen = "R"
                                        Case Else
                                            strHen = ""
                                    End Select
                                    ' The era letter goes into box 1 of the after-change date as
                                    ' text. A Case Else leaves it as an empty string.
                                    XlsReport1.Cell("**商号_後_変更年月日1").Value = strHen
                                    ' The two-digit era year is split into two boxes. Year digits
                                    ' are written as numbers, but month and day digits are written
                                    ' as text, so a leading "0" stays visible. For example, era
                                    ' year 5, month 4 and day 9 print as 0, 5 | "0", "4" | "0",
                                    ' "9".
                                    XlsReport1.Cell("**商号_後_変更年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                    XlsReport1.Cell("**商号_後_変更年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                    ' "MM" and "dd" always give two digits, so Substring(1, 1) is
                                    ' always in range, and a leading zero is written as the text
                                    ' "0".
                                    XlsReport1.Cell("**商号_後_変更年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**商号_後_変更年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                    XlsReport1.Cell("**商号_後_変更年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**商号_後_変更年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                End If

                                'フリガナ_AFT
                                TRNKana = StrConv(Nz(dtCnt(q).Item("Yobi5"), ""), VbStrConv.Narrow)
                                ' Each character goes in its own box, three columns apart:
                                ' character i is written i*3 columns right of the anchor cell. The
                                ' first 20 characters use the first row. Characters 21 onward
                                ' start again from the second row's anchor, with no upper limit.
                                ' For example, 25 characters fill 20 boxes on row 1 and 5 boxes on
                                ' row 2, at offsets 0 to 12.
                                If TRNKana.Length <= 20 Then
                                    ' For example, a three-character kana goes to column offsets
                                    ' 0, 3 and 6 from the anchor, on the anchor's own row.
                                    For AftModKanaCnt As Integer = 0 To TRNKana.Length - 1
                                        ' Indexing a String yields a Char, so each box gets
                                        ' exactly one character. A half-width voiced-sound mark
                                        ' counts as its own character and takes its own box.
                                        XlsReport1.Cell("**商号_後_フリガナ1", AftModKanaCnt * 3, 0).Value = TRNKana(AftModKanaCnt)
                                    Next
                                ElseIf TRNKana.Length > 20 Then
                                    ' For example, with 25 characters, indexes 0 to 19 go to
                                    ' offsets 0 to 57 on the first row.
                                    For AftModKanaCnt As Integer = 0 To 19
                                        XlsReport1.Cell("**商号_後_フリガナ1", AftModKanaCnt * 3, 0).Value = TRNKana(AftModKanaCnt)
                                    Next
                                    ' Index 20 lands at offset 0 of the second row's anchor. For
                                    ' example, index 24 lands at offset 12.
                                    For AftModKanaCnt As Integer = 20 To TRNKana.Length - 1
                                        XlsReport1.Cell("**商号_後_フリガナ21", (AftModKanaCnt - 20) * 3, 0).Value = TRNKana(AftModKanaCnt)
                                    Next
                                End If
                                '商号又は名称(AFT)
                                TRN = Nz(dtCnt(q).Item("AftMod"), "")
                                ' The name uses the same 20-box rows and three-column spacing as
                                ' the kana, each with its own pair of anchor cells.
                                If TRN.Length <= 20 Then
                                    For aftModCnt As Integer = 0 To TRN.Length - 1
                                        XlsReport1.Cell("**商号_後_商号又は名称1", aftModCnt * 3, 0).Value = TRN(aftModCnt)
                                    Next
                                ElseIf TRN.Length > 20 Then
                                    For aftModCnt As Integer = 0 To 19
                                        XlsReport1.Cell("**商号_後_商号又は名称1", aftModCnt * 3, 0).Value = TRN(aftModCnt)
                                    Next
                                    ' For example, a 22-character name puts its 21st and 22nd
                                    ' characters at offsets 0 and 3 from the second row's anchor.
                                    For aftModCnt As Integer = 20 To TRN.Length - 1
                                        XlsReport1.Cell("**商号_後_商号又は名称21", (aftModCnt - 20) * 3, 0).Value = TRN(aftModCnt)
                                    Next
                                End If

                                'フリガナ　
                                XlsReport1.Cell("**商号_前_フリガナ").Value = StrConv(Nz(dtCnt(q).Item("Yobi6"), ""), VbStrConv.Narrow)

                                '商号又は名称(BEF)
                                XlsReport1.Cell("**商号_前_商号又は名称").Value = Nz(dtCnt(q).Item("BefMod"), "")

                            Case 3
                                ' This arrow marks the representative section. It is anchored at
                                ' CD5 for Modtype 3 and at CF5 for Modtype 4.
                                XlsReport1.Cell("CD5").Drawing.AddShape(ShapeType.UTurnArrow, 1.5, 0.0, 6.5, 5.0)
                                ' The change-type cell is "1" for Modtype 3 and "2" for Modtype 4.
                                XlsReport1.Cell("**代表_変更区分").Value = "1"
                                '決定日を格納する
                                If Not IsDBNull(dtCnt(q).Item("ModDate")) Then
                                    Dim ModDate As Date = gvarNullToEmpty(dtCnt(q).Item("ModDate"))
                                    Dim strHen As String = String.Empty
                                    Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                    cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                    Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                    Select Case tmpHen
                                        Case "明治"
                                            strHen = "M"
                                        Case "大正"
                                            strHen = "T"
                                        Case "昭和"
                                            strHen = "S"
                                        Case "平成"
                                            strHen = "H"
                                        Case "令和"
                                            strHen = "R"
                                        Case Else
                                            strHen = ""
                                    End Select
                                    XlsReport1.Cell("**代表_後_変更年月日1").Value = strHen
                                    ' For example, era year 5 gives "05", so box 2 receives 0 and
                                    ' box 3 receives 5, both as numbers.
                                    XlsReport1.Cell("**代表_後_変更年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                    XlsReport1.Cell("**代表_後_変更年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                    XlsReport1.Cell("**代表_後_変更年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                End If
                                '決定日を格納する
                                If Not IsDBNull(dtCnt(q).Item("EntryDate")) Then
                                    ' The local is named ModDate again. Each If block has its own
                                    ' scope, so the names do not clash.
                                    Dim ModDate As Date = gvarNullToEmpty(dtCnt(q).Item("EntryDate"))
                                    Dim strHen As String = String.Empty
                                    Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                    cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                    Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                    Select Case tmpHen
                                        Case "明治"
                                            strHen = "M"
                                        Case "大正"
                                            strHen = "T"
                                        Case "昭和"
                                            strHen = "S"
                                        Case "平成"
                                            strHen = "H"
                                        Case "令和"
                                            strHen = "R"
                                        Case Else
                                            strHen = ""
                                    End Select
                                    XlsReport1.Cell("**代表_前_変更年月日1").Value = strHen
                                    XlsReport1.Cell("**代表_前_変更年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                    XlsReport1.Cell("**代表_前_変更年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                    XlsReport1.Cell("**代表_前_変更年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                End If

                                ' For Modtype 3, Yobi4 is the staff id of the new representative
                                ' and Yobi3 that of the former one. A null or non-numeric id makes
                                ' CInt throw, and a staff id with no row makes dmStaff(0) throw.
                                ' Either way the method returns False.
                                dmStaff = pdApp.GetStaffData(CInt(Nz(dtCnt(q).Item("Yobi4"), "")))
                                '代表者_後
                                If Nz(dtCnt(q).Item("Yobi2"), "").Length = 1 Then
                                    XlsReport1.Cell("**代表_後_役名コード1").Value = "0"
                                    XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(dtCnt(q).Item("Yobi2"), "")
                                ElseIf Nz(dtCnt(q).Item("Yobi2"), "").Length = 2 Then
                                    XlsReport1.Cell("**代表_後_役名コード1").Value = Nz(dtCnt(q).Item("Yobi2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(dtCnt(q).Item("Yobi2"), "").Substring(1, 1)
                                End If
                                ' Registration number part 1 fills 2 boxes and part 2 fills 6
                                ' boxes, right-aligned and zero-padded like the licence number.
                                ' Part 3 is written whole into one cell.
                                Dim intLen As Integer = Nz(dmStaff(0).Item("RegistNumber1"), "").Length
                                Dim intLen2 As Integer = Nz(dmStaff(0).Item("RegistNumber2"), "").Length
                                '登録番号_後
                                If intLen = 1 Then
                                    XlsReport1.Cell("**代表_後_登録番号1").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(0, 1)
                                ElseIf intLen = 2 Then
                                    XlsReport1.Cell("**代表_後_登録番号1").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(1, 1)
                                End If

                                ' For example, part 2 "123" prints as 0, 0, 0, "1", "2", "3" in
                                ' boxes 3 to 8. A length of 0 or more than 6 leaves boxes 3 to 8
                                ' blank.
                                Select Case intLen2
                                    Case 6
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(5, 1)
                                    ' For example, "12345" prints as 0 followed by "1" to "5".
                                    Case 5
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                    ' For example, "45" prints as four zeros, then "4" and "5" in
                                    ' boxes 7 and 8.
                                    Case 2
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                ' Part 3 goes into its cell as the whole stored text, with no
                                ' length check or padding.
                                XlsReport1.Cell("**代表_後_登録番号9").Value = Nz(dmStaff(0).Item("RegistNumber3"), "")
                                ' For Modtype 3, kana and name come from the staff record itself,
                                ' narrowed and boxed like the company name.
                                Dim StaffKana1 As String = StrConv(Nz(dmStaff(0).Item("StaffKana"), ""), VbStrConv.Narrow)
                                ' For example, 25 narrowed characters fill all 20 boxes of the
                                ' first row and 5 boxes of the second.
                                If StaffKana1.Length <= 20 Then
                                    For StaffKanaCnt As Integer = 0 To StaffKana1.Length - 1
                                        XlsReport1.Cell("**代表_後_フリガナ1", StaffKanaCnt * 3, 0).Value = StaffKana1(StaffKanaCnt)
                                    Next
                                ElseIf StaffKana1.Length > 20 Then
                                    For StaffKanaCnt As Integer = 0 To 19
                                        XlsReport1.Cell("**代表_後_フリガナ1", StaffKanaCnt * 3, 0).Value = StaffKana1(StaffKanaCnt)
                                    Next
                                    For StaffKanaCnt As Integer = 20 To StaffKana1.Length - 1
                                        XlsReport1.Cell("**代表_後_フリガナ21", (StaffKanaCnt - 20) * 3, 0).Value = StaffKana1(StaffKanaCnt)
                                    Next
                                End If

                                ' The name is not narrowed, so each full-width character of NM
                                ' takes one box.
                                Dim tmpNM As String = Nz(dmStaff(0).Item("NM"), "")
                                If tmpNM.Length <= 20 Then
                                    For StaffNMCnt As Integer = 0 To tmpNM.Length - 1
                                        XlsReport1.Cell("**代表_後_氏名1", StaffNMCnt * 3, 0).Value = tmpNM(StaffNMCnt)
                                    Next
                                ElseIf tmpNM.Length > 20 Then
                                    For StaffNMCnt As Integer = 0 To 19
                                        XlsReport1.Cell("**代表_後_氏名1", StaffNMCnt * 3, 0).Value = tmpNM(StaffNMCnt)
                                    Next
                                    For StaffNMCnt As Integer = 20 To tmpNM.Length - 1
                                        XlsReport1.Cell("**代表_後_氏名21", (StaffNMCnt - 20) * 3, 0).Value = tmpNM(StaffNMCnt)
                                    Next
                                End If

                                '生年月日を格納する
                                If Not IsDBNull(dmStaff(0).Item("Birthday")) Then
                                    Dim ModDate As Date = gvarNullToEmpty(dmStaff(0).Item("Birthday"))
                                    Dim strHen As String = String.Empty
                                    Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                    cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                    Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                    Select Case tmpHen
                                        Case "明治"
                                            strHen = "M"
                                        Case "大正"
                                            strHen = "T"
                                        Case "昭和"
                                            strHen = "S"
                                        Case "平成"
                                            strHen = "H"
                                        Case "令和"
                                            strHen = "R"
                                        Case Else
                                            strHen = ""
                                    End Select
                                    XlsReport1.Cell("**代表_後_生年月日1").Value = strHen
                                    ' For example, era year 48 gives "48", so box 2 receives 4 and
                                    ' box 3 receives 8.
                                    XlsReport1.Cell("**代表_後_生年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                    XlsReport1.Cell("**代表_後_生年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                    XlsReport1.Cell("**代表_後_生年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_生年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_生年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_生年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                End If

                                ' The former representative is looked up separately from Yobi3. It
                                ' needs the same numeric id and existing row as the new
                                ' representative.
                                dmStaffBef = pdApp.GetStaffData(CInt(Nz(dtCnt(q).Item("Yobi3"), "")))
                                '代表者_前
                                If Nz(dtCnt(q).Item("Yobi1"), "").Length = 1 Then
                                    XlsReport1.Cell("**代表_前_役名コード1").Value = "0"
                                    XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(dtCnt(q).Item("Yobi1"), "")
                                ElseIf Nz(dtCnt(q).Item("Yobi1"), "").Length = 2 Then
                                    XlsReport1.Cell("**代表_前_役名コード1").Value = Nz(dtCnt(q).Item("Yobi1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(dtCnt(q).Item("Yobi1"), "").Substring(1, 1)
                                End If
                                ' The former representative's registration number lengths are
                                ' measured the same way, with null counted as length 0.
                                Dim intLen3 As Integer = Nz(dmStaffBef(0).Item("RegistNumber1"), "").Length
                                Dim intLen4 As Integer = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Length
                                '登録番号_前
                                If intLen3 = 1 Then
                                    XlsReport1.Cell("**代表_前_登録番号1").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(dmStaffBef(0).Item("RegistNumber1"), "").Substring(0, 1)
                                ElseIf intLen3 = 2 Then
                                    XlsReport1.Cell("**代表_前_登録番号1").Value = Nz(dmStaffBef(0).Item("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(dmStaffBef(0).Item("RegistNumber1"), "").Substring(1, 1)
                                End If
                                ' The former part 2 is right-aligned into boxes 3 to 8 with
                                ' numeric zero padding, as on the after side.
                                Select Case intLen4
                                    Case 6
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(5, 1)
                                    Case 5
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaffBef(0).Item("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                ' The former part 3 goes whole into its cell with no length check.
                                XlsReport1.Cell("**代表_前_登録番号9").Value = Nz(dmStaffBef(0).Item("RegistNumber3"), "")

                                ' The former representative's kana comes from that staff record's
                                ' own StaffKana, narrowed before boxing.
                                Dim StaffKana2 As String = StrConv(Nz(dmStaffBef(0).Item("StaffKana"), ""), VbStrConv.Narrow)
                                If StaffKana2.Length <= 20 Then
                                    For StaffKanaCnt As Integer = 0 To StaffKana2.Length - 1
                                        XlsReport1.Cell("**代表_前_フリガナ1", StaffKanaCnt * 3, 0).Value = StaffKana2(StaffKanaCnt)
                                    Next
                                ElseIf StaffKana2.Length > 20 Then
                                    For StaffKanaCnt As Integer = 0 To 19
                                        XlsReport1.Cell("**代表_前_フリガナ1", StaffKanaCnt * 3, 0).Value = StaffKana2(StaffKanaCnt)
                                    Next
                                    For StaffKanaCnt As Integer = 20 To StaffKana2.Length - 1
                                        XlsReport1.Cell("**代表_前_フリガナ21", (StaffKanaCnt - 20) * 3, 0).Value = StaffKana2(StaffKanaCnt)
                                    Next
                                End If
                                ' The former name is boxed without narrowing, one character per
                                ' box, 20 to a row.
                                Dim tmpNM2 As String = Nz(dmStaffBef(0).Item("NM"), "")
                                If tmpNM2.Length <= 20 Then
                                    For StaffKanaCnt As Integer = 0 To tmpNM2.Length - 1
                                        XlsReport1.Cell("**代表_前_氏名1", StaffKanaCnt * 3, 0).Value = tmpNM2(StaffKanaCnt)
                                    Next
                                ElseIf tmpNM2.Length > 20 Then
                                    For StaffKanaCnt As Integer = 0 To 19
                                        XlsReport1.Cell("**代表_前_氏名1", StaffKanaCnt * 3, 0).Value = tmpNM2(StaffKanaCnt)
                                    Next
                                    For StaffKanaCnt As Integer = 20 To tmpNM2.Length - 1
                                        XlsReport1.Cell("**代表_前_氏名21", (StaffKanaCnt - 20) * 3, 0).Value = tmpNM2(StaffKanaCnt)
                                    Next
                                End If


                                '生年月日を格納する
                                If Not IsDBNull(dmStaffBef(0).Item("Birthday")) Then
                                    Dim ModDate As Date = gvarNullToEmpty(dmStaffBef(0).Item("Birthday"))
                                    Dim strHen As String = String.Empty
                                    Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                    cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                    Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                    Select Case tmpHen
                                        Case "明治"
                                            strHen = "M"
                                        Case "大正"
                                            strHen = "T"
                                        Case "昭和"
                                            strHen = "S"
                                        Case "平成"
                                            strHen = "H"
                                        Case "令和"
                                            strHen = "R"
                                        Case Else
                                            strHen = ""
                                    End Select
                                    XlsReport1.Cell("**代表_前_生年月日1").Value = strHen
                                    XlsReport1.Cell("**代表_前_生年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                    XlsReport1.Cell("**代表_前_生年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                    XlsReport1.Cell("**代表_前_生年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_生年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_生年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_生年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                End If

                            ' Modtype 4 uses the same representative cells as Modtype 3. If both
                            ' kinds of row exist, the row that comes later in the view decides
                            ' what prints.
                            Case 4
                                ' The arrow is drawn before Yobi5 is checked, so every Modtype 4
                                ' row draws it.
                                XlsReport1.Cell("CF5").Drawing.AddShape(ShapeType.UTurnArrow, 1.5, 0.0, 6.5, 5.0)
                                ' Yobi5 is compared with 2 only inside Modtype 4. In Modtype 1 the
                                ' same column holds kana. A Modtype 4 row with any other Yobi5
                                ' value draws the arrow and nothing else.
                                If Nz(dtCnt(q).Item("Yobi5"), 0) = 2 Then

                                    ' The change type is written as the text "2".
                                    XlsReport1.Cell("**代表_変更区分").Value = "2"
                                    '決定日を格納する
                                    If Not IsDBNull(dtCnt(q).Item("ModDate")) Then
                                        Dim ModDate As Date = gvarNullToEmpty(dtCnt(q).Item("ModDate"))
                                        Dim strHen As String = String.Empty
                                        Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                        cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                        Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                        Select Case tmpHen
                                            Case "明治"
                                                strHen = "M"
                                            Case "大正"
                                                strHen = "T"
                                            Case "昭和"
                                                strHen = "S"
                                            Case "平成"
                                                strHen = "H"
                                            Case "令和"
                                                strHen = "R"
                                            Case Else
                                                strHen = ""
                                        End Select
                                        XlsReport1.Cell("**代表_後_変更年月日1").Value = strHen
                                        XlsReport1.Cell("**代表_後_変更年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                        XlsReport1.Cell("**代表_後_変更年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                        XlsReport1.Cell("**代表_後_変更年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_変更年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_変更年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_変更年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                    End If
                                    '決定日を格納する
                                    If Not IsDBNull(dtCnt(q).Item("EntryDate")) Then
                                        Dim ModDate As Date = gvarNullToEmpty(dtCnt(q).Item("EntryDate"))
                                        Dim strHen As String = String.Empty
                                        Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                        cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                        Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                        Select Case tmpHen
                                            Case "明治"
                                                strHen = "M"
                                            Case "大正"
                                                strHen = "T"
                                            Case "昭和"
                                                strHen = "S"
                                            Case "平成"
                                                strHen = "H"
                                            Case "令和"
                                                strHen = "R"
                                            Case Else
                                                strHen = ""
                                        End Select
                                        XlsReport1.Cell("**代表_前_変更年月日1").Value = strHen
                                        XlsReport1.Cell("**代表_前_変更年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                        XlsReport1.Cell("**代表_前_変更年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                        XlsReport1.Cell("**代表_前_変更年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_変更年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_変更年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_変更年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                    End If

                                    ' For Modtype 4, a single staff record from Yobi2 supplies the
                                    ' registration number and birthday for both the after and
                                    ' before sides. Title code Yobi7 also fills both sides.
                                    dmStaff = pdApp.GetStaffData(CInt(Nz(dtCnt(q).Item("Yobi2"), "")))
                                    '代表者_後
                                    If Nz(dtCnt(q).Item("Yobi7"), "").Length = 1 Then
                                        XlsReport1.Cell("**代表_後_役名コード1").Value = "0"
                                        XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(dtCnt(q).Item("Yobi7"), "")
                                    ElseIf Nz(dtCnt(q).Item("Yobi7"), "").Length = 2 Then
                                        XlsReport1.Cell("**代表_後_役名コード1").Value = Nz(dtCnt(q).Item("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(dtCnt(q).Item("Yobi7"), "").Substring(1, 1)
                                    End If
                                    ' intLen and intLen2 are computed once here and reused for the
                                    ' before side, because both sides print the same staff record.
                                    Dim intLen As Integer = Nz(dmStaff(0).Item("RegistNumber1"), "").Length
                                    Dim intLen2 As Integer = Nz(dmStaff(0).Item("RegistNumber2"), "").Length
                                    '登録番号_後
                                    If intLen = 1 Then
                                        XlsReport1.Cell("**代表_後_登録番号1").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf intLen = 2 Then
                                        XlsReport1.Cell("**代表_後_登録番号1").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(1, 1)
                                    End If

                                    ' For example, a part 2 of "1234" prints as 0, 0, "1", "2",
                                    ' "3", "4" in boxes 3 to 8.
                                    Select Case intLen2
                                        Case 6
                                            XlsReport1.Cell("**代表_後_登録番号3").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号7").Value = 0
                                            XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                    End Select
                                    ' Part 3 is written whole, and the before side below receives
                                    ' the same text.
                                    XlsReport1.Cell("**代表_後_登録番号9").Value = Nz(dmStaff(0).Item("RegistNumber3"), "")
                                    ' For Modtype 4, the kana and name come from the change row,
                                    ' not the staff record. Yobi4 and AftMod fill the after side,
                                    ' and Yobi3 and BefMod fill the before side.
                                    Dim StaffKana1 As String = StrConv(Nz(dtCnt(q).Item("Yobi4"), ""), VbStrConv.Narrow)
                                    If StaffKana1.Length <= 20 Then
                                        For StaffKanaCnt As Integer = 0 To StaffKana1.Length - 1
                                            XlsReport1.Cell("**代表_後_フリガナ1", StaffKanaCnt * 3, 0).Value = StaffKana1(StaffKanaCnt)
                                        Next
                                    ElseIf StaffKana1.Length > 20 Then
                                        For StaffKanaCnt As Integer = 0 To 19
                                            XlsReport1.Cell("**代表_後_フリガナ1", StaffKanaCnt * 3, 0).Value = StaffKana1(StaffKanaCnt)
                                        Next
                                        For StaffKanaCnt As Integer = 20 To StaffKana1.Length - 1
                                            XlsReport1.Cell("**代表_後_フリガナ21", (StaffKanaCnt - 20) * 3, 0).Value = StaffKana1(StaffKanaCnt)
                                        Next
                                    End If

                                    ' AftMod gives the after-side name directly from the change
                                    ' row. It is boxed 20 to a row without narrowing.
                                    Dim tmpNM As String = Nz(dtCnt(q).Item("AftMod"), "")
                                    If tmpNM.Length <= 20 Then
                                        For StaffNMCnt As Integer = 0 To tmpNM.Length - 1
                                            XlsReport1.Cell("**代表_後_氏名1", StaffNMCnt * 3, 0).Value = tmpNM(StaffNMCnt)
                                        Next
                                    ElseIf tmpNM.Length > 20 Then
                                        For StaffNMCnt As Integer = 0 To 19
                                            XlsReport1.Cell("**代表_後_氏名1", StaffNMCnt * 3, 0).Value = tmpNM(StaffNMCnt)
                                        Next
                                        For StaffNMCnt As Integer = 20 To tmpNM.Length - 1
                                            XlsReport1.Cell("**代表_後_氏名21", (StaffNMCnt - 20) * 3, 0).Value = tmpNM(StaffNMCnt)
                                        Next
                                    End If

                                    '生年月日を格納する
                                    If Not IsDBNull(dmStaff(0).Item("Birthday")) Then
                                        Dim ModDate As Date = gvarNullToEmpty(dmStaff(0).Item("Birthday"))
                                        Dim strHen As String = String.Empty
                                        Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                        cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                        Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                        Select Case tmpHen
                                            Case "明治"
                                                strHen = "M"
                                            Case "大正"
                                                strHen = "T"
                                            Case "昭和"
                                                strHen = "S"
                                            Case "平成"
                                                strHen = "H"
                                            Case "令和"
                                                strHen = "R"
                                            Case Else
                                                strHen = ""
                                        End Select
                                        XlsReport1.Cell("**代表_後_生年月日1").Value = strHen
                                        XlsReport1.Cell("**代表_後_生年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                        XlsReport1.Cell("**代表_後_生年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                        XlsReport1.Cell("**代表_後_生年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_生年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_生年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_生年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                    End If

                                    ' Yobi7 is used again, so the before-side title code boxes
                                    ' always match the after side.
                                    If Nz(dtCnt(q).Item("Yobi7"), "").Length = 1 Then
                                        XlsReport1.Cell("**代表_前_役名コード1").Value = "0"
                                        XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(dtCnt(q).Item("Yobi7"), "")
                                    ElseIf Nz(dtCnt(q).Item("Yobi7"), "").Length = 2 Then
                                        XlsReport1.Cell("**代表_前_役名コード1").Value = Nz(dtCnt(q).Item("Yobi7"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(dtCnt(q).Item("Yobi7"), "").Substring(1, 1)
                                    End If

                                    '登録番号_前
                                    If intLen = 1 Then
                                        XlsReport1.Cell("**代表_前_登録番号1").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(0, 1)
                                    ElseIf intLen = 2 Then
                                        XlsReport1.Cell("**代表_前_登録番号1").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(dmStaff(0).Item("RegistNumber1"), "").Substring(1, 1)
                                    End If
                                    ' intLen2 is reused in the same way for part 2, with the same
                                    ' zero padding.
                                    Select Case intLen2
                                        Case 6
                                            XlsReport1.Cell("**代表_前_登録番号3").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(4, 1)
                                            XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(5, 1)
                                        Case 5
                                            XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                            XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(4, 1)
                                        Case 4
                                            XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                            XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(3, 1)
                                        Case 3
                                            XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                            XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(2, 1)
                                        Case 2
                                            XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                            XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(1, 1)
                                        Case 1
                                            XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号7").Value = 0
                                            XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dmStaff(0).Item("RegistNumber2"), "").Substring(0, 1)
                                    End Select
                                    ' The before-side part 3 receives the same stored text as the
                                    ' after side.
                                    XlsReport1.Cell("**代表_前_登録番号9").Value = Nz(dmStaff(0).Item("RegistNumber3"), "")
                                    ' Yobi3 holds kana text here, not a staff id as in Modtype 3.
                                    ' It is narrowed and boxed like the after-side kana.
                                    Dim StaffKana2 As String = StrConv(Nz(dtCnt(q).Item("Yobi3"), ""), VbStrConv.Narrow)
                                    If StaffKana2.Length <= 20 Then
                                        For StaffKanaCnt As Integer = 0 To StaffKana2.Length - 1
                                            XlsReport1.Cell("**代表_前_フリガナ1", StaffKanaCnt * 3, 0).Value = StaffKana2(StaffKanaCnt)
                                        Next
                                    ElseIf StaffKana2.Length > 20 Then
                                        For StaffKanaCnt As Integer = 0 To 19
                                            XlsReport1.Cell("**代表_前_フリガナ1", StaffKanaCnt * 3, 0).Value = StaffKana2(StaffKanaCnt)
                                        Next
                                        For StaffKanaCnt As Integer = 20 To StaffKana2.Length - 1
                                            XlsReport1.Cell("**代表_前_フリガナ21", (StaffKanaCnt - 20) * 3, 0).Value = StaffKana2(StaffKanaCnt)
                                        Next
                                    End If

                                    ' BefMod gives the before-side name, boxed one character per
                                    ' box.
                                    Dim tmpNM2 As String = Nz(dtCnt(q).Item("BefMod"), "")
                                    If tmpNM2.Length <= 20 Then
                                        For StaffNMCnt As Integer = 0 To tmpNM2.Length - 1
                                            XlsReport1.Cell("**代表_前_氏名1", StaffNMCnt * 3, 0).Value = tmpNM2(StaffNMCnt)
                                        Next
                                    ElseIf tmpNM2.Length > 20 Then
                                        For StaffNMCnt As Integer = 0 To 19
                                            XlsReport1.Cell("**代表_前_氏名1", StaffNMCnt * 3, 0).Value = tmpNM2(StaffNMCnt)
                                        Next
                                        For StaffNMCnt As Integer = 20 To tmpNM2.Length - 1
                                            XlsReport1.Cell("**代表_前_氏名21", (StaffNMCnt - 20) * 3, 0).Value = tmpNM2(StaffNMCnt)
                                        Next
                                    End If


                                    '生年月日を格納する
                                    If Not IsDBNull(dmStaff(0).Item("Birthday")) Then
                                        Dim ModDate As Date = gvarNullToEmpty(dmStaff(0).Item("Birthday"))
                                        Dim strHen As String = String.Empty
                                        Dim cultureJap As New System.Globalization.CultureInfo("ja-JP", True)
                                        cultureJap.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                                        Dim tmpHen As String = ModDate.ToString("gg", cultureJap)
                                        Select Case tmpHen
                                            Case "明治"
                                                strHen = "M"
                                            Case "大正"
                                                strHen = "T"
                                            Case "昭和"
                                                strHen = "S"
                                            Case "平成"
                                                strHen = "H"
                                            Case "令和"
                                                strHen = "R"
                                            Case Else
                                                strHen = ""
                                        End Select
                                        XlsReport1.Cell("**代表_前_生年月日1").Value = strHen
                                        XlsReport1.Cell("**代表_前_生年月日2").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(0, 1))
                                        XlsReport1.Cell("**代表_前_生年月日3").Value = CInt(ModDate.ToString("yy", cultureJap).Substring(1, 1))
                                        XlsReport1.Cell("**代表_前_生年月日4").Value = ModDate.ToString("MM", cultureJap).Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_生年月日5").Value = ModDate.ToString("MM", cultureJap).Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_生年月日6").Value = ModDate.ToString("dd", cultureJap).Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_生年月日7").Value = ModDate.ToString("dd", cultureJap).Substring(1, 1)
                                    End If

                                End If

                            ' Modtype 2, a null Modtype or any value other than 1, 3 and 4 draws
                            ' no arrow and writes no cell.
                            Case Else

                        End Select

                    Next

                End If

            End Using

            ' Page.End and Report.End must run before ErrorNo is checked and Document is read.
            ' Errors raised by the report library while it works are reported through ErrorNo
            ' rather than as exceptions.
            XlsReport1.Page.End()
            ' Report.End finishes the report that Report.Start opened at the top, after Page.End
            ' has closed the only page.
            XlsReport1.Report.End()
            ' Only ErrorNo.None counts as success. Any other code returns False, and the finished
            ' document is discarded.
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.None Then
                ' objDocument is ByRef, so the caller gets the finished document through its own
                ' variable. This is the only path that assigns it.
                objDocument = XlsReport1.Document
                Return True
            Else
                ' This branch is reached only when no exception was thrown but the report library
                ' recorded an error.
                Return False
            End If

        Catch ex As Exception
            ' Any exception, including an empty data view, a failed CInt or an out-of-range
            ' Substring, is logged with its stack trace through gErrMsg and reported as False. The
            ' partly filled report is not returned.
            Call gErrMsg("clsPrintDocment - PrintXlsB01_12", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' The False return follows the logging, so the caller sees the same result here as for
            ' a report error or a cancel.
            Return False
        Finally
        End Try

    End Function


End Class
