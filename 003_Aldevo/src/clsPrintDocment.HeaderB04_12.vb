' Fills the header of a report sheet on XlsReport1 for the application forms. It draws two ovals
' and writes the submission date using the Japanese era calendar. It fills either the regional
' bureau chief cell or the governor cell and draws two short lines through the cell of the option
' not used. It builds the trade name and its half-width kana, and, when the print option asks for
' it, writes the applicant block from head office and applicant data keyed by the global
' gCompanyInfo code. It finishes by calling PrintLicenseNumber inside the same clsApplication
' scope.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports AdvanceSoftware.VBReport8
Imports System.Runtime.CompilerServices

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' ヘッダー記載(様式 B04,05,06,07,08)
    ''' </summary>
    ''' <param name="intCompanyCD">[IN] 会社コード</param>
    ''' <remarks></remarks>
    Private Sub Print_HeaderB04_12(intCompanyCD As Integer)
        ' Any exception, including dvCompany(0) on an empty view, jumps to the Catch; cells
        ' already written stay filled and later steps, PrintLicenseNumber included, are skipped.
        Try
            Dim dvCompany As DataView                   '法人
            Dim dvCentralOffice As DataView             '本店・支店
            Dim dvApplicant As DataView                 '申請者
            Dim blnApplicant As Boolean
            Dim dtAddDate As Date

            Dim strTRN As String
            Dim strTRNKana As String
            ' Both values come from the shared gPrtOption, so they must be set before this routine
            ' runs.
            blnApplicant = gPrtOption.blnApplicant   '申請者記載する/しない
            dtAddDate = gPrtOption.dateAddDate      '提出日
            strTRN = String.Empty
            ' Starting empty means the applicant name cell gets an empty string when
            ' CorporatePrivate is null.
            strTRNKana = String.Empty

            '日付
            XlsReport1.Cell("").Drawing.FillColor = Color.Black
            ' The black fill, black line and weight 3 are set before the two ovals are added and
            ' changed right after, so the later lines are drawn with transparent fill and weight
            ' 1.5.
            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3

            XlsReport1.Cell("B35").Drawing.AddShape(ShapeType.Oval, 4.1, 1.2, 5.1, 2.0)
            XlsReport1.Cell("B47").Drawing.AddShape(ShapeType.Oval, 4.1, 1.2, 5.1, 2.0)

            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            If Not IsDBNull(dtAddDate) Then
                ' Date.MinValue counts as no submission date, and the four date cells are then
                ' left as they are.
                If dtAddDate <> Date.MinValue Then
                    Dim dtWork As Date
                    Dim strBefore As String
                    Dim cultureJP As Globalization.CultureInfo

                    dtWork = mclsCP.gvarNullToEmpty(dtAddDate)
                    strBefore = String.Empty

                    ' With JapaneseCalendar, "gg" gives the era name and "yy" the year within the
                    ' era; CInt turns padded text such as "05" into 5 for the year, month and day
                    ' cells.
                    cultureJP = New Globalization.CultureInfo("ja-JP", True)
                    cultureJP.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

                    XlsReport1.Cell("**提出日_元号").Value = dtWork.ToString("gg", cultureJP)
                    XlsReport1.Cell("**提出日_年").Value = CInt(dtWork.ToString("yy", cultureJP))
                    XlsReport1.Cell("**提出日_月").Value = CInt(dtWork.ToString("MM", cultureJP))
                    XlsReport1.Cell("**提出日_日").Value = CInt(dtWork.ToString("dd", cultureJP))
                End If
            End If

            ' Using disposes the clsApplication object at End Using, also when an exception leaves
            ' the block.
            Using cls As New clsApplication()

                '技術管理者 情報
                dvCompany = cls.GetLicenseHolderData(intCompanyCD)

                Dim bolNotShowLocalLicense As Boolean = False   '地方整備局知事欄は記載
                ' A null code or a code of 0 or 1 takes the governor path below; 10 writes the
                ' bureau name as stored; any other code adds "長", so a name X becomes "X長".
                If Not IsDBNull(dvCompany(0)("RegionalBureauCD")) Then
                    If Not dvCompany(0)("RegionalBureauCD") = 0 Then
                        If Not dvCompany(0)("RegionalBureauCD") = 1 Then
                            '01都道府県名
                            If Not dvCompany(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvCompany(0)("RegionalBureauNM")) & "長"
                            ElseIf dvCompany(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvCompany(0)("RegionalBureauNM"))
                            End If
                            ' Two parallel lines one unit apart are drawn on G9 when the bureau
                            ' cell is used.
                            XlsReport1.Cell("G9").Drawing.AddLine(ShapeType.Line, 20.0, 2.0, 30.0, 2.0)
                            XlsReport1.Cell("G9").Drawing.AddLine(ShapeType.Line, 20.0, 3.0, 30.0, 3.0)
                            bolNotShowLocalLicense = True
                        End If
                    End If
                End If
                ' The governor path writes LicenseHoldersNM, resets the bureau cell to its fixed
                ' label and draws the paired lines on G8 instead.
                If bolNotShowLocalLicense = False Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvCompany(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("G8").Drawing.AddLine(ShapeType.Line, 4.0, 2.0, 29.0, 2.0)
                    XlsReport1.Cell("G8").Drawing.AddLine(ShapeType.Line, 4.0, 3.0, 29.0, 3.0)
                End If

                '一般建設業者 情報
                dvCompany = cls.GetCompanyData(intCompanyCD)
                ' When CorporatePrivate is 1, TrnEditAldevo builds the name from CorporateType and
                ' CorporateTypePos, with 1 for the name and 2 for the kana; otherwise the stored
                ' values are used. The kana is narrowed to half-width in both cases.
                If Not IsDBNull(dvCompany(0)("CorporatePrivate")) Then
                    If (Nz(dvCompany(0)("CorporatePrivate"), "") = 1) Then
                        strTRN = TrnEditAldevo(Nz(dvCompany(0)("TRN"), Nothing), CInt(Nz(dvCompany(0)("CorporateType"), 0)), CInt(Nz(dvCompany(0)("CorporateTypePos"), 1)), 1)
                        strTRNKana = StrConv(TrnEditAldevo(Nz(dvCompany(0)("TRNKana"), Nothing), CInt(Nz(dvCompany(0)("CorporateType"), 0)), CInt(Nz(dvCompany(0)("CorporateTypePos"), 1)), 2), VbStrConv.Narrow)
                    Else
                        strTRN = Nz(dvCompany(0)("TRN"), "")
                        strTRNKana = StrConv(Nz(dvCompany(0)("TRNKana"), ""), VbStrConv.Narrow)
                    End If
                End If

                ' The applicant block is written only when the blnApplicant print option is set.
                If blnApplicant Then

                    '本店の情報
                    dvCentralOffice = cls.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)

                    '申請者の情報
                    dvApplicant = cls.GetApplicantData(CInt(gCompanyInfo.lngCompanyCD), True)

                    '申請者_商号又は名称
                    XlsReport1.Cell("**申請者_商号又は名称").Value = strTRN

                    '人ID＝1が有る時
                    If dvCentralOffice.Count > 0 Then
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(dvCentralOffice(0)("ApplicantZipCD"), "")
                        '申請者_所在地
                        '               本店が20文字以下の時
                        Dim Address As String = ""

                        ' The three prefecture parts and the address are joined and split into
                        ' 20-character cells. For example, 45 characters give 0–19, 20–39 and
                        ' 40–44, and for more than 60 characters the fourth cell takes the whole
                        ' remainder.
                        Address = Nz(dvCentralOffice(0)("PrefName1"), "") & _
                                  Nz(dvCentralOffice(0)("PrefName2"), "") & _
                                  Nz(dvCentralOffice(0)("PrefName3"), "") & _
                                  Nz(dvCentralOffice(0)("ApplicantAddress"), "")

                        If Not Address.Length > 20 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = Address.Substring(0, Address.Length)
                            '               本店が20文字超え40文字以下の時
                        ElseIf (Address.Length > 20 And Address.Length <= 40) Then
                            XlsReport1.Cell("**申請者_所在地1").Value = Address.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = Address.Substring(20, Address.Length - 20)
                            '               本店が40文字超え60文字以下の時
                        ElseIf (Address.Length > 40 And Address.Length <= 60) Then
                            XlsReport1.Cell("**申請者_所在地1").Value = Address.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = Address.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = Address.Substring(40, Address.Length - 40)
                            '               本店が60文字超えていた時
                        ElseIf Address.Length > 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = Address.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = Address.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = Address.Substring(40, 20)
                            XlsReport1.Cell("**申請者_所在地4").Value = Address.Substring(60, Address.Length - 60)
                        End If

                        ' Phone and fax come from the same first head office row and are written
                        ' only when that row exists.
                        XlsReport1.Cell("**申請者_電話番号").Value = Nz(dvCentralOffice(0)("TEL"), "")
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(dvCentralOffice(0)("FAX"), "")
                    End If

                    '人ID＝4が有る時
                    If dvApplicant.Count > 0 Then
                        ' Only the first applicant row is printed.
                        XlsReport1.Cell("**申請者_役職").Value = Nz(dvApplicant(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(dvApplicant(0)("NM"), "")

                    End If

                End If

                ' 許可番号欄の記載処理
                PrintLicenseNumber(intCompanyCD)

            End Using

        Catch ex As Exception
            ' Only the stack trace is passed on, with resume-next mode, so the caller continues
            ' after a failed header.
            mdlMassage.gErrMsg("clsPrintDocment - Print_HeaderB04_12", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub


End Class
