Option Explicit On

Imports AdvanceSoftware.VBReport8
Imports System.Math
Imports Aldevo.PrintConstant
Imports Viewer = AdvanceSoftware.VBReport8.Viewer
Imports System.IO
Imports MultiColumnCC
Imports GrapeCity.Win.MultiRow
Imports Microsoft.SqlServer.Management.Smo
Imports System.Data.SqlClient


Partial Public Class clsPrintDocment

    ''' <summary>
    ''' B01
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <returns></returns>
    Public Function PrintXlsB01(ByRef objDocument As Document,
                                ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean

        ' Both names are declared before the Try and start empty. They are filled from the company
        ' row below, and the kind "1" change branch later reuses the same two variables for its
        ' per-character box writes.
        Dim strName As String = String.Empty
        Dim strNameKana As String = String.Empty

        ' Every step runs inside this one Try. An exception from any lookup, conversion or
        ' Substring below skips the rest of the form and lands in the Catch at the bottom, which
        ' returns False.
        Try
            Dim arrColor As New ArrayList
            Dim arrColor1 As New ArrayList

            '1.初期処理
            Dim intCopyCnt As Integer = gPrtOption.intPrintCopies           '部数
            ' The print options are copied into locals once at the start. dateAddDate feeds the
            ' submission-date cells and blnApplicant decides whether the applicant block further
            ' down is filled.
            Dim dateAddDate As Date = gPrtOption.dateAddDate      '郵便適用日
            Dim strWorkCD As String = gPrtOption.strWorkCD        '作業区分
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant      '申請者
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm       '府県様式
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD           '府県CD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent '形式
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            '帳票ファイルのOPEN
            ' XlsReportに帳票ファイル名を設定します。
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'ユーザーレイアウト判定
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' A user layout replaces the default template path. No ".xls" is appended here, so
                ' strUserLayoutName must carry its own extension.
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' 帳票の操作を開始します。

            XlsReport1.Report.Start()
            ' VB-Report is driven in a fixed order. Report.Start comes first, then Report.File
            ' opens the template named in FileName, then Page.Start runs before any Cell access.
            ' The closing Page.End and Report.End come only after every cell has been written.
            XlsReport1.Report.File()

            ' The template must contain a sheet named "Sheet1". Every cell name below is looked up
            ' on that one page.
            XlsReport1.Page.Start("Sheet1", "1")

            'JV対応START
            XlsReport1.Cell("").Drawing.FillColor = Color.Black 'フィル
            XlsReport1.Cell("").Drawing.LineColor = Color.Black '罫線
            XlsReport1.Cell("").Drawing.LineWeight = 3 '罫線の太さ
            ' Both rectangles, at L32 and L43, are added with the same offsets and size. They are
            ' added while the black fill, black line and weight 3 set just above are in force.
            XlsReport1.Cell("L32").Drawing.AddShape(ShapeType.Rectangle, 1.5, 1, 2.5, 2) '角丸四角形
            XlsReport1.Cell("L43").Drawing.AddShape(ShapeType.Rectangle, 1.5, 1, 2.5, 2) '角丸四角形
            ' From here on the fill is transparent and the line weight is 1.5. Every Borderbox
            ' marker and AddLine stroke added later in the method comes after this point, so only
            ' the two rectangles above are drawn with the black fill and weight 3.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent '透過
            XlsReport1.Cell("").Drawing.LineWeight = 1.5
            'JV対応END

            'B01はないけど仮
            ''マージン設定保存メソッド
            Using clsApp As New clsApplication
                ' Margins are read from the document settings for this file name. This happens
                ' inside its own Using, so that clsApplication is disposed before the data lookups
                ' start.
                setMargin(clsApp.GetTBDocData(strFileName))
            End Using


            '提出日
            If Not IsDBNull(dateAddDate) Then

                ' Nothing for a Date is its default value, 0001-01-01. An unset submission date
                ' therefore leaves all four date cells blank instead of printing an era date.
                If dateAddDate <> Nothing Then

                    '日付型にキャストし,年/月/日に分解する
                    Dim datePrint As Date = mclsCP.gvarNullToEmpty(dateAddDate)

                    Dim strMonth As String = String.Empty

                    ''和暦変換
                    Dim provider As New Globalization.CultureInfo("ja-JP", True)
                    ' The ja-JP culture's default calendar is Gregorian, so without this
                    ' JapaneseCalendar "yy" would give the Western year. The provider is built
                    ' anew at each date block, and none is shared across the method.
                    provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                    'セルに設定
                    XlsReport1.Cell("**提出日_元号").Value = datePrint.ToString("gg", provider)
                    ' Here the whole two-digit era year is passed through CInt, so the leading
                    ' zero is dropped. For example, Reiwa 5 formats as "05" and prints as 5, and
                    ' month "03" prints as 3.
                    XlsReport1.Cell("**提出日_年").Value = CInt(datePrint.ToString("yy", provider))
                    ' Month and day also go through CInt, so a date on the 9th prints its day as 9
                    ' rather than 09, in the same way as the month.
                    XlsReport1.Cell("**提出日_月").Value = CInt(datePrint.ToString("MM", provider))
                    XlsReport1.Cell("**提出日_日").Value = CInt(datePrint.ToString("dd", provider))

                End If

            End If

            '----------------------------------------------------------------------
            '「申請者」出力処理
            '----------------------------------------------------------------------
            Using clsApp As New clsApplication

                ''形式代理人
                PrintFormalityAgent(strFileName, 1, True)


                ' 免許証番号
                Dim dvCompany As DataView = clsApp.GetLicenseHolderData(lngCompanyCD)

                ' A cancel is checked only once, after the license holder lookup. Returning here
                ' skips Page.End and Report.End, so no document is handed back.
                If gPrintCancel = True Then
                    ' Returning from inside the Using still disposes clsApp before the method
                    ' exits.
                    Return False
                End If


                '2.地方整備局の場合
                Dim blnPage As Boolean = False
                ' Only a non-null, non-zero code takes the bureau branch. A null code or 0 falls
                ' through to the governor block below with blnPage still False.
                If Not IsDBNull(dvCompany(0)("RegionalBureauCD")) Then
                    ' The nested tests split the non-zero codes three ways. Code 1 goes to the
                    ' Else branch further down. Code 10 and every other code stay in this branch,
                    ' where they differ only in the "長" suffix.
                    If Not dvCompany(0)("RegionalBureauCD") = 0 Then
                        If Not dvCompany(0)("RegionalBureauCD") = 1 Then
                            ' Code 10 prints the bureau name as stored. Every other bureau code
                            ' except 1 gets "長" appended.
                            If Not dvCompany(0)("RegionalBureauCD") = 10 Then
                                ' For example, with code 3 and a stored bureau name X the cell
                                ' reads X長, while code 10 with the same name reads just X.
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvCompany(0)("RegionalBureauNM")) & "長"
                            ElseIf (dvCompany(0)("RegionalBureauCD") = 10) Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvCompany(0)("RegionalBureauNM"))
                            End If
                            ' This branch adds two parallel horizontal lines, at heights 2.5 and
                            ' 3.5, across H11 from 0 to 30 and across H12 from 20 to 30. Code 1
                            ' and the governor case below use other cells or spans, so each case
                            ' leaves its own pattern of lines on the form.
                            XlsReport1.Cell("H11").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("H11").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                            XlsReport1.Cell("H12").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("H12").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                            ' Setting blnPage here keeps the governor block below from running as
                            ' well. Without it, the bureau cell just written would be overwritten
                            ' with the fixed text and extra lines would be drawn.
                            blnPage = True
                        Else
                            ' Code 1 prints the stored bureau name without a suffix. It puts its
                            ' line pairs on H10 from 5 to 30 and on H12 from 20 to 30, leaving H11
                            ' without lines.
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvCompany(0)("RegionalBureauNM"))
                            XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.Line, 5, 2.5, 30, 2.5)
                            XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.Line, 5, 3.5, 30, 3.5)
                            XlsReport1.Cell("H12").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                            XlsReport1.Cell("H12").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                            blnPage = True
                        End If
                    End If
                End If

                'その他の場合
                If blnPage = False Then
                    ' The governor name comes from LicenseHoldersNM and the bureau cell gets the
                    ' fixed text. Line pairs go on H10 from 2 to 27 and across the full width of
                    ' H11, and H12 gets no lines in this case.
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvCompany(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.Line, 2, 2.5, 27, 2.5)
                    XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.Line, 2, 3.5, 27, 3.5)
                    XlsReport1.Cell("H11").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                    XlsReport1.Cell("H11").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                End If

                '国土交通大臣の場合　クエリー内で判定
                '10.その他の場合　 　クエリー内で判定

                '商号又は名称,フリガナ
                Dim dvCompany_Base As DataView = clsApp.GetCompanyData(lngCompanyCD)


                ' A null CorporatePrivate leaves strName and strNameKana empty. In that case the
                ' applicant trade-name cell prints blank.
                If Not IsDBNull(dvCompany_Base(0)("CorporatePrivate")) Then
                    ' Only CorporatePrivate = 1 builds the name through TrnEditAldevo with the
                    ' corporate type and position. Null CorporateType and CorporateTypePos default
                    ' to 0 and 1. Any other value prints TRN and TRNKana as stored.
                    If Nz(dvCompany_Base(0)("CorporatePrivate"), "") = 1 Then
                        ' For a corporate company the printed name is built by TrnEditAldevo from
                        ' TRN, the corporate type and its position, with 1 as the last argument.
                        strName = TrnEditAldevo(Nz(dvCompany_Base(0)("TRN"), Nothing), CInt(Nz(dvCompany_Base(0)("CorporateType"), 0)), CInt(Nz(dvCompany_Base(0)("CorporateTypePos"), 1)), 1)
                        ' The kana goes through the same call with 2 as its last argument instead
                        ' of 1. The result is then converted to narrow (half-width) characters by
                        ' StrConv with VbStrConv.Narrow.
                        strNameKana = StrConv(TrnEditAldevo(Nz(dvCompany_Base(0)("TRNKana"), Nothing), CInt(Nz(dvCompany_Base(0)("CorporateType"), 0)), CInt(Nz(dvCompany_Base(0)("CorporateTypePos"), 1)), 2), VbStrConv.Narrow)
                    Else
                        strName = Nz(dvCompany_Base(0)("TRN"), "")
                        ' In the non-corporate case the stored TRN is used as it is, and only the
                        ' kana is narrowed.
                        strNameKana = StrConv(Nz(dvCompany_Base(0)("TRNKana"), ""), VbStrConv.Narrow)
                    End If
                End If

                '申請者
                If blnApplicant Then
                    ' These lookups use gCompanyInfo.lngCompanyCD rather than the lngCompanyCD
                    ' argument. The applicant block therefore follows the globally selected
                    ' company.
                    Dim dvCentralOffice As DataView = clsApp.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)
                    ' Both views are fetched before any applicant cell is written, and they are
                    ' read only inside this blnApplicant block.
                    Dim dvApplicant As DataView = clsApp.GetApplicantData(gCompanyInfo.lngCompanyCD, True)

                    ' The applicant name is written here, before the change loop. Case "1" later
                    ' reassigns strName and strNameKana, but that does not reach this cell.
                    XlsReport1.Cell("**申請者_商号又は名称").Value = strName

                    ' Only row 0 of each view is read. An empty central-office view leaves zip
                    ' code, address, phone and fax blank, and an empty applicant view leaves role
                    ' and name blank, without error.
                    If dvCentralOffice.Count > 0 Then
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(dvCentralOffice(0)("ApplicantZipCD"), "")

                        '所在地
                        Dim strAddress As String = Nz(dvCentralOffice(0)("PrefName1"), "") & Nz(dvCentralOffice(0)("PrefName2"), "") & Nz(dvCentralOffice(0)("PrefName3"), "") & Nz(dvCentralOffice(0)("ApplicantAddress"), "")
                        ' The address is split into rows of 20 characters across up to four cells,
                        ' and everything past 60 characters goes into the fourth. For example, 45
                        ' characters become 20, 20 and 5, and exactly 20 stays on one row.
                        If strAddress.Length <= 20 Then
                            ' Substring(0, Length) is the whole string. An address of 20
                            ' characters or fewer, including an empty one, goes into the first
                            ' cell, and the other three cells stay untouched.
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, strAddress.Length)
                        ElseIf strAddress.Length > 20 And strAddress.Length <= 40 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, strAddress.Length - 20)
                        ElseIf strAddress.Length > 40 And strAddress.Length <= 60 Then
                            ' At exactly 60 characters this branch gives three full rows of 20 and
                            ' leaves the fourth cell untouched.
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, strAddress.Length - 40)
                        ElseIf strAddress.Length > 60 Then
                            ' The fourth cell gets the whole remainder with no further split. A
                            ' 75-character address puts 15 characters there, and a 100-character
                            ' one puts 40.
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, 20)
                            XlsReport1.Cell("**申請者_所在地4").Value = strAddress.Substring(60, strAddress.Length - 60)
                        End If

                        ' Phone and fax are written as stored, with no splitting or narrowing.
                        XlsReport1.Cell("**申請者_電話番号").Value = Nz(dvCentralOffice(0)("TEL"), "")
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(dvCentralOffice(0)("FAX"), "")
                    End If

                    If dvApplicant.Count > 0 Then
                        ' The first row of the applicant view supplies the role and the name. Any
                        ' further rows are ignored.
                        XlsReport1.Cell("**申請者_役職").Value = Nz(dvApplicant(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(dvApplicant(0)("NM"), "")
                    End If
                End If

                '3-1．従前の免許証番号
                Dim intLen1 As Integer = Nz(dvCompany_Base(0)("LicenseNumber1"), "").Length
                Dim intLen2 As Integer = Nz(dvCompany_Base(0)("LicenseNumber2"), "").Length
                Dim intLen3 As Integer = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Length


                ' License number parts 1 and 2 each have two boxes. A single digit is padded with
                ' a leading 0, so "5" prints as 0,5. A length of 0 or more than 2 leaves both
                ' boxes untouched.
                If intLen1 = 1 Then
                    XlsReport1.Cell("**届出時の免許証番号1").Value = 0
                    XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(dvCompany_Base(0)("LicenseNumber1"), "").Substring(0, 1)
                ElseIf intLen1 = 2 Then
                    XlsReport1.Cell("**届出時の免許証番号1").Value = Nz(dvCompany_Base(0)("LicenseNumber1"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の免許証番号2").Value = Nz(dvCompany_Base(0)("LicenseNumber1"), "").Substring(1, 1)
                End If
                ' Part 2 fills boxes 3 and 4 under the same rule as part 1. For example, "12"
                ' prints as 1,2.
                If intLen2 = 1 Then
                    XlsReport1.Cell("**届出時の免許証番号3").Value = 0
                    XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(dvCompany_Base(0)("LicenseNumber2"), "").Substring(0, 1)

                ElseIf intLen2 = 2 Then
                    XlsReport1.Cell("**届出時の免許証番号3").Value = Nz(dvCompany_Base(0)("LicenseNumber2"), "").Substring(0, 1)
                    XlsReport1.Cell("**届出時の免許証番号4").Value = Nz(dvCompany_Base(0)("LicenseNumber2"), "").Substring(1, 1)
                End If
                'JV対応End

                Select Case intLen3
                    ' Part 3 fills six boxes, 5 to 10, right-aligned. A length of 6 copies each
                    ' character into its own box, and each shorter length writes 0 into the
                    ' leading boxes first. A length of 0 or more than 6 matches no Case and leaves
                    ' all six boxes untouched.
                    Case 6
                        XlsReport1.Cell("**届出時の免許証番号5").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(4, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(5, 1)

                    ' For example, "12345" prints as 0,1,2,3,4,5.
                    Case 5
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(3, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(4, 1)

                    ' For example, "1234" prints as 0,0,1,2,3,4.
                    Case 4
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(2, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(3, 1)
                    Case 3
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(1, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(2, 1)
                    Case 2
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号9").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(0, 1)
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(1, 1)
                    ' The padding is written as the number 0, while each digit is a one-character
                    ' string taken with Substring. A single "9" prints as 0,0,0,0,0,9.
                    Case 1
                        XlsReport1.Cell("**届出時の免許証番号5").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号6").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号7").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号8").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号9").Value = 0
                        XlsReport1.Cell("**届出時の免許証番号10").Value = Nz(dvCompany_Base(0)("LicenseNumber3"), "").Substring(0, 1)
                End Select


                '----------------------------------------------------------------------
                '「名称の変更」出力処理
                '----------------------------------------------------------------------

                '資格審査申請書データ
                Dim dvDoc As DataView = clsApp.GetDocData(lngID)

                '----------------------------------------------------------------------
                ' 処理開始：商号／名称の変更情報
                '----------------------------------------------------------------------

                Dim intCount As Integer = dvDoc.Count
                ' Each change row writes fixed named cells. Rows of the same kind, and the 3 and 4
                ' kinds that share the 代表 cells, overwrite each other, so the last row processed
                ' wins. An empty dvDoc leaves only the header part filled.
                For i As Integer = 0 To intCount - 1

                    ' 変更区分ごとに出力内容を決定
                    Dim strModType As String = Nz(dvDoc(i)("Modtype"), "")

                    ' The match is on the exact strings "1" to "10". Any other or empty value
                    ' draws no marker and writes no cells.
                    Select Case strModType
                        ' Kind "1" marks D6 and fills the new-name area in order. It writes the
                        ' change date from ModDate, the new kana from Yobi5 and the new name from
                        ' AftMod, then the old kana and old name from Yobi6 and BefMod.
                        Case "1"                          '1.変更　
                            '名称の変更、フリガナの変更、変更がある場合に紐がつく

                            XlsReport1.Cell("D6").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)


                            ' 名称の変更
                            If Not IsDBNull(dvDoc(i)("ModDate")) Then
                                ' The date is converted only after the DBNull test. A row without
                                ' ModDate leaves all seven change-date boxes blank, while the name
                                ' fields below are still written.
                                Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvDoc(i)("ModDate"))
                                Dim strMonth As String = String.Empty

                                '和暦変換
                                Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                'セルに設定
                                Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                ' "gg" returns the full era name, which is mapped to its
                                ' one-letter form for the era box. Any era not listed leaves the
                                ' box empty, while the year, month and day digits are still
                                ' written.
                                Select Case strWareki
                                    Case "明治"
                                        strMonth = "M"
                                    Case "大正"
                                        strMonth = "T"
                                    Case "昭和"
                                        strMonth = "S"
                                    Case "平成"
                                        strMonth = "H"
                                    Case "令和"
                                        strMonth = "R"
                                    Case Else
                                        strMonth = ""
                                End Select
                                ' As a worked case, a change on 2023-03-07 falls in Reiwa 5 and
                                ' fills the seven boxes as R, 0, 5, 0, 3, 0, 7.
                                XlsReport1.Cell("**商号_後_変更年月日1").Value = strMonth
                                ' "yy" with JapaneseCalendar gives the era year as two digits, and
                                ' each digit goes into its own box. For example, Heisei 31 gives
                                ' "31", which becomes 3 and 1, and Reiwa 5 gives "05", which
                                ' becomes 0 and 5. CInt turns each single character into a number,
                                ' so a leading zero prints as 0.
                                XlsReport1.Cell("**商号_後_変更年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                ' Substring(1, 1) relies on "yy" always giving two characters,
                                ' which it does for every era year because the format pads to two
                                ' digits.
                                XlsReport1.Cell("**商号_後_変更年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                ' Month and day stay text characters rather than numbers, so a
                                ' leading zero is kept in its box. For example, 7 March becomes
                                ' "0","3" for the month and "0","7" for the day.
                                XlsReport1.Cell("**商号_後_変更年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                XlsReport1.Cell("**商号_後_変更年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                XlsReport1.Cell("**商号_後_変更年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                XlsReport1.Cell("**商号_後_変更年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                            End If

                            'フリガナの変更
                            strNameKana = StrConv(Nz(dvDoc(i)("Yobi5"), ""), VbStrConv.Narrow)
                            ' strNameKana now holds the new kana from Yobi5, replacing the value
                            ' built from the company row. An empty Yobi5 takes this branch with a
                            ' loop that runs zero times, so no box is written.
                            If strNameKana.Length <= 20 Then
                                ' Each character goes into its own box. The box is found by
                                ' offsetting j*3 columns from the named anchor cell, so boxes are
                                ' three columns apart. For example, the 5th character (j=4) lands
                                ' 12 columns right of the anchor.
                                For j As Integer = 0 To strNameKana.Length - 1
                                    ' strNameKana(j) is a single Char, so each box receives
                                    ' exactly one character.
                                    XlsReport1.Cell("**商号_後_フリガナ1", j * 3, 0).Value = strNameKana(j)
                                Next

                            ElseIf strNameKana.Length > 20 Then
                                ' Characters 1 to 20 fill the first row of boxes, and the rest
                                ' start again at the "21" anchor with offset (j-20)*3. For
                                ' example, a 23-character name puts characters 21, 22 and 23 at
                                ' offsets 0, 3 and 6. There is no upper cap, so characters past 40
                                ' keep moving right from that anchor.
                                For j As Integer = 0 To 19
                                    ' A name of exactly 20 characters stays in the first branch,
                                    ' and the second anchor is used only from the 21st character
                                    ' on.
                                    XlsReport1.Cell("**商号_後_フリガナ1", j * 3, 0).Value = strNameKana(j)
                                Next

                                For j As Integer = 20 To strNameKana.Length - 1
                                    XlsReport1.Cell("**商号_後_フリガナ21", (j - 20) * 3, 0).Value = strNameKana(j)
                                Next
                            End If

                            '変更後
                            strName = Nz(dvDoc(i)("AftMod"), "")
                            ' The new name from AftMod is not narrowed, and it uses the same
                            ' 20-per-row box layout as the kana. For example, a 25-character name
                            ' puts characters 21 to 25 at offsets 0, 3, 6, 9 and 12 from the
                            ' 商号又は名称21 anchor.
                            If strName.Length <= 20 Then
                                For j As Integer = 0 To strName.Length - 1
                                    XlsReport1.Cell("**商号_後_商号又は名称1", j * 3, 0).Value = strName(j)
                                Next

                            ElseIf strName.Length > 20 Then
                                For j As Integer = 0 To 19
                                    XlsReport1.Cell("**商号_後_商号又は名称1", j * 3, 0).Value = strName(j)
                                Next

                                For j As Integer = 20 To strName.Length - 1
                                    XlsReport1.Cell("**商号_後_商号又は名称21", (j - 20) * 3, 0).Value = strName(j)
                                Next
                            End If

                            '変更前
                            XlsReport1.Cell("**商号_前_フリガナ").Value = StrConv(Nz(dvDoc(i)("Yobi6"), ""), VbStrConv.Narrow)
                            ' Unlike the after side, the old kana and the old name each go whole
                            ' into one cell rather than one character per box.
                            XlsReport1.Cell("**商号_前_商号又は名称").Value = Nz(dvDoc(i)("BefMod"), "") '① するとBefModに変更前の名称が入っているので商号又は名称欄に表示

                            'ADD 20130527 名称変更がある場合用 ↓↓↓
                        Case "2"                        '2.商号等の変更　
                            '商号の変更のみの場合は変更区分のチェックと変更後変更年月日のみ
                            XlsReport1.Cell("AP6").Drawing.AddShape(ShapeType.Borderbox, 2, -1, 7, 5)
                            'ADD 20130527 END↑↑↑

                        Case "3"                        '3.代表者の変更　
                            '役職及び変更、変更年月日、登録番号、フリガナ、氏名、生年月日、役職

                            XlsReport1.Cell("V6").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)


                            ' Kind 3 reads two staff records from this row. Yobi4 keys the record
                            ' printed on the 後 side and Yobi3 the one on the 前 side. Yobi2 and
                            ' Yobi1 hold the 後 and 前 role codes, and ModDate and EntryDate hold
                            ' the 後 and 前 dates.
                            XlsReport1.Cell("**代表_変更区分").Value = "1"

                            ' 名称の変更
                            If Not IsDBNull(dvDoc(i)("ModDate")) Then
                                ' Only ModDate fills the 後 change-date boxes here. A DBNull leaves
                                ' them blank, and a later kind 4 row with Yobi5 = 2 can overwrite
                                ' them.
                                Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvDoc(i)("ModDate"))
                                Dim strMonth As String = String.Empty
                                '和暦変換
                                Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                'セルに設定
                                Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                Select Case strWareki
                                    Case "明治"
                                        strMonth = "M"
                                    Case "大正"
                                        strMonth = "T"
                                    Case "昭和"
                                        strMonth = "S"
                                    Case "平成"
                                        strMonth = "H"
                                    Case "令和"
                                        strMonth = "R"
                                    Case Else
                                        strMonth = ""
                                End Select
                                XlsReport1.Cell("**代表_後_変更年月日1").Value = strMonth
                                ' The 後 change date uses the same seven-box layout as kind 1. The
                                ' era letter comes first, then the two year digits as numbers,
                                ' then the month and day digits as text.
                                XlsReport1.Cell("**代表_後_変更年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                XlsReport1.Cell("**代表_後_変更年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                XlsReport1.Cell("**代表_後_変更年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                XlsReport1.Cell("**代表_後_変更年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                XlsReport1.Cell("**代表_後_変更年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                XlsReport1.Cell("**代表_後_変更年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                            End If

                            ' 変更後生年月日、フリガナ、氏名、役職名、登録番号
                            Dim dvBefDirector As DataView = clsApp.GetStaffData(CInt(Nz(dvDoc(i)("Yobi4"), "")))

                            ' A one-character role code is written as "0" plus that character, so
                            ' "5" prints as 0,5. Two characters are split into the two boxes. Any
                            ' other length leaves both boxes blank.
                            If Nz(dvDoc(i)("Yobi2"), "").Length = 1 Then
                                ' The padding here is the string "0", whereas the registration
                                ' boxes below pad with the number 0.
                                XlsReport1.Cell("**代表_後_役名コード1").Value = "0"
                                XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(dvDoc(i)("Yobi2"), "")
                            ElseIf Nz(dvDoc(i)("Yobi2"), "").Length = 2 Then
                                XlsReport1.Cell("**代表_後_役名コード1").Value = Nz(dvDoc(i)("Yobi2"), "").Substring(0, 1)
                                XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(dvDoc(i)("Yobi2"), "").Substring(1, 1)
                            End If

                            ' Only the first row of the staff view is read. Registration part 1
                            ' goes into boxes 1 and 2, part 2 into boxes 3 to 8, and part 3 whole
                            ' into box 9.
                            Dim intLen1_Aft1 As Integer = Nz(dvBefDirector(0)("RegistNumber1"), "").Length
                            Dim intLen2_Aft1 As Integer = Nz(dvBefDirector(0)("RegistNumber2"), "").Length

                            ' Registration number part 1 follows the same two-box, zero-padded
                            ' rule as the license number. For example, "7" prints as 0,7.
                            If intLen1_Aft1 = 1 Then
                                XlsReport1.Cell("**代表_後_登録番号1").Value = 0
                                XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(0, 1)

                            ElseIf intLen1_Aft1 = 2 Then
                                XlsReport1.Cell("**代表_後_登録番号1").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(0, 1)
                                XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(1, 1)
                            End If

                            'JV対応End
                            '従前の免許証番号3-2
                            Select Case intLen2_Aft1
                                ' Part 2 is right-aligned across six boxes with 0 padding, as with
                                ' the license number. For example, "4567" gives 0,0,4,5,6,7, and a
                                ' length of 0 or over 6 leaves boxes 3 to 8 untouched.
                                Case 6
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(4, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(5, 1)

                                Case 5
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(4, 1)

                                Case 4
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)

                                Case 3
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)

                                Case 2
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)

                                Case 1
                                    XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号7").Value = 0
                                    ' For example, "5" gives 0,0,0,0,0,5.
                                    XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                            End Select

                            ' Part 3 of the registration number is written whole into a single
                            ' cell, without being split into boxes.
                            XlsReport1.Cell("**代表_後_登録番号9").Value = Nz(dvBefDirector(0)("RegistNumber3"), "")

                            ' フリガナ
                            Dim strStaffKana As String = StrConv(Nz(dvBefDirector(0)("StaffKana"), ""), VbStrConv.Narrow)
                            ' The staff kana is narrowed with StrConv and laid out 20 boxes per
                            ' row, three columns apart. From the 21st character on it starts again
                            ' at the フリガナ21 anchor.
                            If strStaffKana.Length <= 20 Then
                                For j As Integer = 0 To strStaffKana.Length - 1
                                    XlsReport1.Cell("**代表_後_フリガナ1", j * 3, 0).Value = strStaffKana(j)
                                Next

                            ElseIf strStaffKana.Length > 20 Then
                                For j As Integer = 0 To 19
                                    XlsReport1.Cell("**代表_後_フリガナ1", j * 3, 0).Value = strStaffKana(j)
                                Next

                                For j As Integer = 20 To strStaffKana.Length - 1
                                    XlsReport1.Cell("**代表_後_フリガナ21", (j - 20) * 3, 0).Value = strStaffKana(j)
                                Next
                            End If

                            ' 氏名
                            Dim strStaffName As String = Nz(dvBefDirector(0)("NM"), "")
                            ' The name is not narrowed, unlike the kana above. It uses the same
                            ' two-anchor layout, so a 30-character name puts characters 21 to 30
                            ' at offsets 0 to 27 from the 氏名21 anchor.
                            If strStaffName.Length <= 20 Then
                                For j As Integer = 0 To strStaffName.Length - 1
                                    XlsReport1.Cell("**代表_後_氏名1", j * 3, 0).Value = strStaffName(j)
                                Next

                            ElseIf strStaffName.Length > 20 Then
                                For j As Integer = 0 To 19
                                    XlsReport1.Cell("**代表_後_氏名1", j * 3, 0).Value = strStaffName(j)
                                Next

                                For j As Integer = 20 To strStaffName.Length - 1
                                    XlsReport1.Cell("**代表_後_氏名21", (j - 20) * 3, 0).Value = strStaffName(j)
                                Next
                            End If

                            ' 生年月日
                            If Not IsDBNull(dvBefDirector(0)("Birthday")) Then
                                ' A birthday uses the same era boxes as the change dates. For
                                ' example, Showa 60 gives 6,0, with era letter S.
                                Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvBefDirector(0)("Birthday"))
                                Dim strMonth As String = String.Empty
                                '和暦変換
                                Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                'セルに設定
                                Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                Select Case strWareki
                                    Case "明治"
                                        strMonth = "M"
                                    Case "大正"
                                        strMonth = "T"
                                    Case "昭和"
                                        strMonth = "S"
                                    Case "平成"
                                        strMonth = "H"
                                    Case "令和"
                                        strMonth = "R"
                                    Case Else
                                        strMonth = ""
                                End Select
                                XlsReport1.Cell("**代表_後_生年月日1").Value = strMonth
                                ' The year digits are the era year, not the Western year, so a
                                ' 1985 birthday prints as S with 6 and 0.
                                XlsReport1.Cell("**代表_後_生年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                XlsReport1.Cell("**代表_後_生年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                XlsReport1.Cell("**代表_後_生年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                XlsReport1.Cell("**代表_後_生年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                XlsReport1.Cell("**代表_後_生年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                XlsReport1.Cell("**代表_後_生年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                            End If

                            ' 変更前登録番号、氏名、生年月日、フリガナ、役職名
                            Dim dvAftDirector As DataView = clsApp.GetStaffData(CInt(Nz(dvDoc(i)("Yobi3"), "")))

                            ' 変更日をセット
                            If Not IsDBNull(dvDoc(i)("EntryDate")) Then
                                ' EntryDate, not ModDate, fills the 前 change-date boxes, using the
                                ' same era letter and digit layout. A DBNull leaves them blank.
                                Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvDoc(i)("EntryDate"))
                                Dim strMonth As String = String.Empty
                                '和暦変換
                                Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                'セルに設定
                                Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                Select Case strWareki
                                    Case "明治"
                                        strMonth = "M"
                                    Case "大正"
                                        strMonth = "T"
                                    Case "昭和"
                                        strMonth = "S"
                                    Case "平成"
                                        strMonth = "H"
                                    Case "令和"
                                        strMonth = "R"
                                    Case Else
                                        strMonth = ""
                                End Select
                                XlsReport1.Cell("**代表_前_変更年月日1").Value = strMonth
                                XlsReport1.Cell("**代表_前_変更年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                XlsReport1.Cell("**代表_前_変更年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                XlsReport1.Cell("**代表_前_変更年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                XlsReport1.Cell("**代表_前_変更年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                XlsReport1.Cell("**代表_前_変更年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                XlsReport1.Cell("**代表_前_変更年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                            End If


                            'JV対応START
                            If Nz(dvDoc(i)("Yobi1"), "").Length = 1 Then
                                ' Yobi1 gives the 前 role code under the same one-or-two character
                                ' rule as Yobi2 on the 後 side. For example, "3" prints as 0,3 and
                                ' "12" as 1,2.
                                XlsReport1.Cell("**代表_前_役名コード1").Value = "0"
                                XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(dvDoc(i)("Yobi1"), "")
                            ElseIf Nz(dvDoc(i)("Yobi1"), "").Length = 2 Then
                                XlsReport1.Cell("**代表_前_役名コード1").Value = Nz(dvDoc(i)("Yobi1"), "").Substring(0, 1)
                                XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(dvDoc(i)("Yobi1"), "").Substring(1, 1)
                            End If

                            ' These lengths come from the Yobi3 staff record. The 前 registration
                            ' boxes therefore show that record, while the 後 boxes above show the
                            ' Yobi4 record.
                            Dim intLen1_Bef1 As Integer = Nz(dvAftDirector(0)("RegistNumber1"), "").Length
                            Dim intLen2_Bef1 As Integer = Nz(dvAftDirector(0)("RegistNumber2"), "").Length

                            If intLen1_Bef1 = 1 Then
                                XlsReport1.Cell("**代表_前_登録番号1").Value = 0
                                XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(dvAftDirector(0)("RegistNumber1"), "").Substring(0, 1)

                            ElseIf intLen1_Bef1 = 2 Then
                                XlsReport1.Cell("**代表_前_登録番号1").Value = Nz(dvAftDirector(0)("RegistNumber1"), "").Substring(0, 1)
                                XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(dvAftDirector(0)("RegistNumber1"), "").Substring(1, 1)
                            End If
                            'JV対応End

                            Select Case intLen2_Bef1
                                ' The 前 part 2 boxes follow the same right-aligned layout as the 後
                                ' boxes. For example, "123456" fills all six boxes as 1,2,3,4,5,6.
                                Case 6
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(4, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(5, 1)

                                Case 5
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(4, 1)
                                Case 4
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                Case 3
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                Case 2
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                Case 1
                                    XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号7").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvAftDirector(0)("RegistNumber2"), "").Substring(0, 1)

                                ' Case Else writes nothing, so, as on the 後 side, a length of 0 or
                                ' over 6 leaves boxes 3 to 8 untouched.
                                Case Else
                            End Select
                            ' Part 3 again goes whole into a single box, without being split.
                            XlsReport1.Cell("**代表_前_登録番号9").Value = Nz(dvAftDirector(0)("RegistNumber3"), "")

                            ' フリガナ
                            Dim strBefStaffKana As String = StrConv(Nz(dvAftDirector(0)("StaffKana"), ""), VbStrConv.Narrow)
                            ' Kana and name for the 前 side come from the Yobi3 staff record, in
                            ' the same layout as the 後 side. Only the kana is narrowed.
                            If strBefStaffKana.Length <= 20 Then
                                For j As Integer = 0 To strBefStaffKana.Length - 1
                                    XlsReport1.Cell("**代表_前_フリガナ1", j * 3, 0).Value = strBefStaffKana(j)
                                Next

                            ElseIf strBefStaffKana.Length > 20 Then
                                For j As Integer = 0 To 19
                                    XlsReport1.Cell("**代表_前_フリガナ1", j * 3, 0).Value = strBefStaffKana(j)
                                Next

                                For j As Integer = 20 To strBefStaffKana.Length - 1
                                    XlsReport1.Cell("**代表_前_フリガナ21", (j - 20) * 3, 0).Value = strBefStaffKana(j)
                                Next
                            End If

                            ' 氏名
                            Dim strBefStaffName As String = Nz(dvAftDirector(0)("NM"), "")
                            If strBefStaffName.Length <= 20 Then
                                For j As Integer = 0 To strBefStaffName.Length - 1
                                    XlsReport1.Cell("**代表_前_氏名1", j * 3, 0).Value = strBefStaffName(j)
                                Next

                            ElseIf strBefStaffName.Length > 20 Then
                                For j As Integer = 0 To 19
                                    XlsReport1.Cell("**代表_前_氏名1", j * 3, 0).Value = strBefStaffName(j)
                                Next

                                For j As Integer = 20 To strBefStaffName.Length - 1
                                    XlsReport1.Cell("**代表_前_氏名21", (j - 20) * 3, 0).Value = strBefStaffName(j)
                                Next
                            End If
                            ' 生年月日
                            If Not IsDBNull(dvAftDirector(0)("Birthday")) Then
                                ' The 前 birthday uses the Birthday of the Yobi3 record. A DBNull
                                ' leaves its seven boxes blank.
                                Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvAftDirector(0)("Birthday"))
                                Dim strMonth As String = String.Empty
                                '和暦変換
                                Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                'セルに設定
                                Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                Select Case strWareki
                                    Case "明治"
                                        strMonth = "M"
                                    Case "大正"
                                        strMonth = "T"
                                    Case "昭和"
                                        strMonth = "S"
                                    Case "平成"
                                        strMonth = "H"
                                    Case "令和"
                                        strMonth = "R"
                                    Case Else
                                        strMonth = ""
                                End Select
                                XlsReport1.Cell("**代表_前_生年月日1").Value = strMonth
                                XlsReport1.Cell("**代表_前_生年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                XlsReport1.Cell("**代表_前_生年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                XlsReport1.Cell("**代表_前_生年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                XlsReport1.Cell("**代表_前_生年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                XlsReport1.Cell("**代表_前_生年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                XlsReport1.Cell("**代表_前_生年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                            End If


                        ' Kind 4 adds the same V6 marker as kind 3, so rows of both kinds place
                        ' their shapes at one position. The cells below are written only when
                        ' Yobi5 is 2.
                        Case "4"                        ' 4-2.役員の変更　
                            '役職者リストの5項目目に紐がつく、差し出し人の生年月日とフリガナと氏名の後ろに紐がつく

                            XlsReport1.Cell("V6").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)


                            ' A null Yobi5 counts as 0; CDbl of an empty or non-numeric one throws, and the
                            ' method then returns False. Rows whose Yobi5 is not 2 draw only the V6 marker.
                            If CDbl(Nz(dvDoc(i)("Yobi5"), 0)) = 2 Then
                                ' The change-kind cell gets "2" here and "1" in kind 3. With both
                                ' kinds present, the later row decides the value.
                                XlsReport1.Cell("**代表_変更区分").Value = "2"

                                ' 変更年月日をセット
                                If Not IsDBNull(dvDoc(i)("ModDate")) Then
                                    ' As in kind 3, ModDate fills the 後 change-date boxes and
                                    ' EntryDate fills the 前 ones below.
                                    Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvDoc(i)("ModDate"))
                                    Dim strMonth As String = String.Empty

                                    '和暦変換
                                    Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                    provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                    'セルに設定
                                    Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                    Select Case strWareki
                                        Case "明治"
                                            strMonth = "M"
                                        Case "大正"
                                            strMonth = "T"
                                        Case "昭和"
                                            strMonth = "S"
                                        Case "平成"
                                            strMonth = "H"
                                        Case "令和"
                                            strMonth = "R"
                                        Case Else
                                            strMonth = ""
                                    End Select
                                    XlsReport1.Cell("**代表_後_変更年月日1").Value = strMonth
                                    XlsReport1.Cell("**代表_後_変更年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                    XlsReport1.Cell("**代表_後_変更年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                    XlsReport1.Cell("**代表_後_変更年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_変更年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                                End If

                                ' 変更日をセット
                                If Not IsDBNull(dvDoc(i)("EntryDate")) Then
                                    ' Because kinds 3 and 4 write the same 前 date boxes, whichever
                                    ' of those rows comes last in dvDoc decides what they show.
                                    Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvDoc(i)("EntryDate"))
                                    Dim strMonth As String = String.Empty

                                    '和暦変換
                                    Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                    provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                    'セルに設定
                                    Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                    Select Case strWareki
                                        Case "明治"
                                            strMonth = "M"
                                        Case "大正"
                                            strMonth = "T"
                                        Case "昭和"
                                            strMonth = "S"
                                        Case "平成"
                                            strMonth = "H"
                                        Case "令和"
                                            strMonth = "R"
                                        Case Else
                                            strMonth = ""
                                    End Select
                                    XlsReport1.Cell("**代表_前_変更年月日1").Value = strMonth
                                    XlsReport1.Cell("**代表_前_変更年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                    XlsReport1.Cell("**代表_前_変更年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                    XlsReport1.Cell("**代表_前_変更年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_変更年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                                End If


                                ' Yobi2 is passed to GetStaffData as the staff key. The before and
                                ' after registration numbers and birthdays below all come from
                                ' this one staff row.
                                Dim dvBefDirector As DataView = clsApp.GetStaffData(CInt(Nz(dvDoc(i)("Yobi2"), "")))

                                '後に項目"Yobi2"が全10件のリスト上で何番目に位置するかが入っているので
                                '元号、フリガナ、名前、生年月日、をそのリストの位置の紐にもっていくよう表示

                                If Nz(dvDoc(i)("Yobi7"), "").Length = 1 Then
                                    ' Kind 4 takes its role code from Yobi7 for the 後 side. It
                                    ' writes the same value to the 前 boxes further down, so both
                                    ' sides show one code.
                                    XlsReport1.Cell("**代表_後_役名コード1").Value = "0"
                                    XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(dvDoc(i)("Yobi7"), "")
                                ElseIf Nz(dvDoc(i)("Yobi7"), "").Length = 2 Then
                                    XlsReport1.Cell("**代表_後_役名コード1").Value = Nz(dvDoc(i)("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_役名コード2").Value = Nz(dvDoc(i)("Yobi7"), "").Substring(1, 1)
                                End If

                                ' Only the first row of this staff view is used, for registration
                                ' parts 1, 2 and 3.
                                Dim intLen1_Aft2 As Integer = Nz(dvBefDirector(0)("RegistNumber1"), "").Length
                                Dim intLen2_Aft2 As Integer = Nz(dvBefDirector(0)("RegistNumber2"), "").Length

                                If intLen1_Aft2 = 1 Then
                                    XlsReport1.Cell("**代表_後_登録番号1").Value = 0
                                    XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(0, 1)

                                ElseIf intLen1_Aft2 = 2 Then
                                    XlsReport1.Cell("**代表_後_登録番号1").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_登録番号2").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(1, 1)
                                End If


                                Select Case intLen2_Aft2
                                    Case 6
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(5, 1)

                                    Case 5
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**代表_後_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号7").Value = 0
                                        XlsReport1.Cell("**代表_後_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)

                                    Case Else
                                End Select
                                ' Part 3 of the registration number goes whole into box 9.
                                XlsReport1.Cell("**代表_後_登録番号9").Value = Nz(dvBefDirector(0)("RegistNumber3"), "")


                                ' フリガナ
                                Dim strStaffKana As String = StrConv(Nz(dvDoc(i)("Yobi4"), ""), VbStrConv.Narrow)
                                ' Unlike kind 3, the kana and name here come from the change row
                                ' itself. Yobi4 and AftMod fill the 後 side, and further down Yobi3
                                ' and BefMod fill the 前 side. The staff record supplies only the
                                ' registration number and the birthday.
                                If strStaffKana.Length <= 20 Then
                                    For j As Integer = 0 To strStaffKana.Length - 1
                                        XlsReport1.Cell("**代表_後_フリガナ1", j * 3, 0).Value = strStaffKana(j)
                                    Next

                                ElseIf strStaffKana.Length > 20 Then
                                    For j As Integer = 0 To 19
                                        XlsReport1.Cell("**代表_後_フリガナ1", j * 3, 0).Value = strStaffKana(j)
                                    Next

                                    For j As Integer = 20 To strStaffKana.Length - 1
                                        XlsReport1.Cell("**代表_後_フリガナ21", (j - 20) * 3, 0).Value = strStaffKana(j)
                                    Next
                                End If
                                ' 氏名
                                Dim strStaffName As String = Nz(dvDoc(i)("AftMod"), "")
                                ' AftMod is written without narrowing, in the same 20-per-row
                                ' layout. An empty AftMod writes no boxes.
                                If strStaffName.Length <= 20 Then
                                    For j As Integer = 0 To strStaffName.Length - 1
                                        XlsReport1.Cell("**代表_後_氏名1", j * 3, 0).Value = strStaffName(j)
                                    Next

                                ElseIf strStaffName.Length > 20 Then
                                    For j As Integer = 0 To 19
                                        XlsReport1.Cell("**代表_後_氏名1", j * 3, 0).Value = strStaffName(j)
                                    Next

                                    For j As Integer = 20 To strStaffName.Length - 1
                                        XlsReport1.Cell("**代表_後_氏名21", (j - 20) * 3, 0).Value = strStaffName(j)
                                    Next
                                End If

                                ' 生年月日
                                If Not IsDBNull(dvBefDirector(0)("Birthday")) Then
                                    ' The birthday comes from the Yobi2 staff record. The 前
                                    ' birthday below reads the same field, so both rows show one
                                    ' date.
                                    Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvBefDirector(0)("Birthday"))
                                    Dim strMonth As String = String.Empty
                                    '和暦変換
                                    Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                    provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                    'セルに設定
                                    Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                    Select Case strWareki
                                        Case "明治"
                                            strMonth = "M"
                                        Case "大正"
                                            strMonth = "T"
                                        Case "昭和"
                                            strMonth = "S"
                                        Case "平成"
                                            strMonth = "H"
                                        Case "令和"
                                            strMonth = "R"
                                        Case Else
                                            strMonth = ""
                                    End Select
                                    XlsReport1.Cell("**代表_後_生年月日1").Value = strMonth
                                    XlsReport1.Cell("**代表_後_生年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                    XlsReport1.Cell("**代表_後_生年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                    XlsReport1.Cell("**代表_後_生年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_生年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                    XlsReport1.Cell("**代表_後_生年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                    XlsReport1.Cell("**代表_後_生年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                                End If


                                ' This reads Yobi7 again, so the 前 role code matches the 後 one
                                ' written above.
                                If Nz(dvDoc(i)("Yobi7"), "").Length = 1 Then
                                    XlsReport1.Cell("**代表_前_役名コード1").Value = "0"
                                    XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(dvDoc(i)("Yobi7"), "")
                                ElseIf Nz(dvDoc(i)("Yobi7"), "").Length = 2 Then
                                    XlsReport1.Cell("**代表_前_役名コード1").Value = Nz(dvDoc(i)("Yobi7"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_役名コード2").Value = Nz(dvDoc(i)("Yobi7"), "").Substring(1, 1)
                                End If

                                ' These reuse the lengths measured for the same staff row above,
                                ' so the 前 registration boxes repeat the 後 ones.
                                If intLen1_Aft2 = 1 Then
                                    XlsReport1.Cell("**代表_前_登録番号1").Value = 0
                                    XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(0, 1)

                                ElseIf intLen1_Aft2 = 2 Then
                                    XlsReport1.Cell("**代表_前_登録番号1").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_登録番号2").Value = Nz(dvBefDirector(0)("RegistNumber1"), "").Substring(1, 1)
                                End If

                                Select Case intLen2_Aft2
                                    Case 6
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(4, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(5, 1)

                                    Case 5
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(4, 1)
                                    Case 4
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(3, 1)
                                    Case 3
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(2, 1)
                                    Case 2
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(1, 1)
                                    Case 1
                                        XlsReport1.Cell("**代表_前_登録番号3").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号4").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号5").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号6").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号7").Value = 0
                                        XlsReport1.Cell("**代表_前_登録番号8").Value = Nz(dvBefDirector(0)("RegistNumber2"), "").Substring(0, 1)
                                End Select
                                ' Box 9 receives the same whole value as the 後 box 9.
                                XlsReport1.Cell("**代表_前_登録番号9").Value = Nz(dvBefDirector(0)("RegistNumber3"), "")


                                ' フリガナ
                                Dim strBefStaffKana As String = StrConv(Nz(dvDoc(i)("Yobi3"), ""), VbStrConv.Narrow)

                                ' Yobi3 supplies the 前 kana, which is narrowed and laid out like
                                ' the 後 kana.
                                If strBefStaffKana.Length <= 20 Then
                                    For j As Integer = 0 To strBefStaffKana.Length - 1
                                        XlsReport1.Cell("**代表_前_フリガナ1", j * 3, 0).Value = strBefStaffKana(j)
                                    Next

                                ElseIf strBefStaffKana.Length > 20 Then
                                    For j As Integer = 0 To 19
                                        XlsReport1.Cell("**代表_前_フリガナ1", j * 3, 0).Value = strBefStaffKana(j)
                                    Next

                                    For j As Integer = 20 To strBefStaffKana.Length - 1
                                        XlsReport1.Cell("**代表_前_フリガナ21", (j - 20) * 3, 0).Value = strBefStaffKana(j)
                                    Next
                                End If

                                ' 氏名
                                Dim strBefStaffName As String = Nz(dvDoc(i)("BefMod"), "")

                                ' BefMod supplies the 前 name, which is not narrowed. An empty
                                ' value writes no boxes.
                                If strBefStaffName.Length <= 20 Then
                                    For j As Integer = 0 To strBefStaffName.Length - 1
                                        XlsReport1.Cell("**代表_前_氏名1", j * 3, 0).Value = strBefStaffName(j)
                                    Next

                                ElseIf strBefStaffName.Length > 20 Then
                                    For j As Integer = 0 To 19
                                        XlsReport1.Cell("**代表_前_氏名1", j * 3, 0).Value = strBefStaffName(j)
                                    Next

                                    For j As Integer = 20 To strBefStaffName.Length - 1
                                        XlsReport1.Cell("**代表_前_氏名21", (j - 20) * 3, 0).Value = strBefStaffName(j)
                                    Next
                                End If

                                ' 生年月日
                                If Not IsDBNull(dvBefDirector(0)("Birthday")) Then
                                    ' This is the same Birthday field as in the 後 block, so a
                                    ' DBNull leaves both birthday rows blank.
                                    Dim dtmModYMD As Date = mclsCP.gvarNullToEmpty(dvBefDirector(0)("Birthday"))
                                    Dim strMonth As String = String.Empty
                                    '和暦変換
                                    Dim provider As New Globalization.CultureInfo("ja-JP", True)
                                    provider.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                                    'セルに設定
                                    Dim strWareki As String = dtmModYMD.ToString("gg", provider)
                                    Select Case strWareki
                                        Case "明治"
                                            strMonth = "M"
                                        Case "大正"
                                            strMonth = "T"
                                        Case "昭和"
                                            strMonth = "S"
                                        Case "平成"
                                            strMonth = "H"
                                        Case "令和"
                                            strMonth = "R"
                                        Case Else
                                            strMonth = ""
                                    End Select
                                    XlsReport1.Cell("**代表_前_生年月日1").Value = strMonth
                                    XlsReport1.Cell("**代表_前_生年月日2").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(0, 1))
                                    XlsReport1.Cell("**代表_前_生年月日3").Value = CInt(dtmModYMD.ToString("yy", provider).Substring(1, 1))
                                    XlsReport1.Cell("**代表_前_生年月日4").Value = dtmModYMD.ToString("MM", provider).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_生年月日5").Value = dtmModYMD.ToString("MM", provider).Substring(1, 1)
                                    XlsReport1.Cell("**代表_前_生年月日6").Value = dtmModYMD.ToString("dd", provider).Substring(0, 1)
                                    XlsReport1.Cell("**代表_前_生年月日7").Value = dtmModYMD.ToString("dd", provider).Substring(1, 1)
                                End If

                            End If


                        Case "5"                        '5.営業所の新設
                            ' Kinds 5 to 8 all draw the same marker at AZ6. Any mix of office
                            ' changes shows one box position, with shapes stacked on each other.
                            XlsReport1.Cell("AZ6").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)


                        Case "6"                        '6.営業所の廃止
                            XlsReport1.Cell("AZ6").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)

                        Case "7"                        '7.営業所の種類の変更
                            XlsReport1.Cell("AZ6").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)

                        Case "8"                        '8.営業所の名称変更
                            XlsReport1.Cell("AZ6").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)
                        ' Kind 9 marks BL6. Like kinds 2, 5 to 8 and 10, it draws only its marker
                        ' and writes no cell values.
                        Case "9"                        '9.建設業の許可
                            XlsReport1.Cell("BL6").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)

                        Case "10"                       '10.その他の場合
                            ' Kind 10 marks D7, one row below kind 1's D6, using the same shape
                            ' offsets.
                            XlsReport1.Cell("D7").Drawing.AddShape(ShapeType.Borderbox, 1, -1, 6, 5)

                    End Select

                Next

                'データベースを閉じる

            End Using

            ' 帳票の操作を終了します。
            XlsReport1.Page.End()
            ' Page.End must come before Report.End. ErrorNo is read only after both have run.
            XlsReport1.Report.End()

            ' The document is handed back only when VB-Report reports no error. Otherwise
            ' objDocument keeps whatever the caller passed in.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then
                ' objDocument is passed ByRef, so this assignment is how the built document
                ' reaches the caller.
                objDocument = XlsReport1.Document
                Return True
            Else
                ' Page.End and Report.End have already run at this point, so only the hand-back of
                ' the document is skipped.
                Return False
            End If

        Catch ex As Exception
            ' Any exception is logged with its stack trace and turned into False. The caller sees
            ' no exception and gets no document.
            gErrMsg("clsPrintDocment - PrintXlsB01", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Return False
        Finally

        End Try

    End Function
End Class
