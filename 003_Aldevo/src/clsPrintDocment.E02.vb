' Fills a VBReport8 Excel template with one notice page and hands the finished document back to
' the caller. The template path comes from the global print options. Data is fetched through a
' clsApplication instance: company, applicant, central office, license holder and one event record
' keyed by lngID. Values are written into named template cells. Choices are shown by drawing pairs
' of horizontal lines or small rounded rectangles at fixed offsets inside given cells. The calls
' must run in this order: Report.Start, Report.File, Page.Start, cell writes, Page.End,
' Report.End, and only then is the report's ErrorNo read. True means objDocument now holds the
' report document.
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Framework.Drawing
Imports AdvanceSoftware.VBReport8
Imports Aldevo.mdlPublicDefinition
Imports Aldevo.mdlUtil
Imports VB = Microsoft.VisualBasic

Partial Public Class clsPrintDocment

#Region "滅失登記　ポータルシステム（1727）"
#Region "○○局長殿［R4.4.18～］　ポータルシステム（1727）"

    ''' <summary>
    ''' 滅失登記（MDS-393）
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <param name="strFileName"></param>
    ''' <param name="lngID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PrintXlsE02(ByRef objDocument As Document, lngCompanyCD As Long, strFileName As String, lngID As Long) As Boolean

        Dim adptCR As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As New DataSet  '取得したデータを格納するためのオブジェクト
        Dim dsWriting As New DataSet
        Dim dsPrefecturesMaster As New DataSet
        Dim dsFireDetails As New DataSet
        Dim dsContainer As New DataSet

        ' Every .Cell, .Page, .Report and .ErrorNo call below goes to XlsReport1. The outer Try
        ' turns any exception into a logged error and a False result.
        With Me.XlsReport1

            Try

                Dim dsCompany As DataView '会社情報
                Dim dsApply As DataView
                Dim dsLicenseHolder As DataView
                Dim dsHall As DataView
                Dim dsEvent As DataView
                Dim alWork As New ArrayList
                Dim alWork2 As New ArrayList

                'プリンタキャパシティから部数設定を取得-copies
                Dim criteriaCapa As Integer = CInt(gPrtOption.intPrintCopies)
                ' These settings come from the shared gPrtOption, which the caller fills before
                ' calling. Of them, only addDate feeds a printed value below.
                Dim addDate As Date = gPrtOption.dateAddDate
                Dim strWorkCD As String = gPrtOption.strWorkCD
                Dim blnApplicant As Boolean = gPrtOption.blnApplicant
                Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
                Dim lngPrefCD As Long = gPrtOption.lngPrefCD
                Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
                Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
                Dim strTRN As String = String.Empty       '会社名
                Dim strTRNKana As String = String.Empty       '会社名

                '引数チェック
                If gPrtOption.blnProxyApply = True Then gPrtOption.blnProxyApply = False '意見書からは印刷しない

                '引数チェック
                .FileName = gstrFromFilePath & strFileName & ".xls"
                ' A non-empty user layout name replaces the default path, which is built from
                ' gstrFromFilePath plus strFileName plus ".xls". Either way, FileName decides
                ' which template the following Report.Start and Report.File calls open.
                If gPrtOption.strUserLayoutName <> String.Empty Then .FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName

                '**********************************************
                '*　印刷処理
                '**********************************************
                '帳票の初期設定完了！
                .Report.Start()
                ' Report.Start, Report.File and Page.Start open what Page.End and Report.End close
                ' further down. The cell writes in between only make sense inside this open page.
                .Report.File()

                '1ページに複数ファイルを表示
                .Page.Start("Sheet1", "1")


                '外枠＆背景
                .Cell("").Drawing.FillColor = System.Drawing.Color.Transparent
                .Cell("").Drawing.LineWeight = 1.5

                ' objApplication does every data lookup. The inner Try/Finally disposes it even
                ' when the method returns early for a cancelled print or throws.
                Dim objApplication As New clsApplication
                Try

                    'テンプレートの値を設定する
                    setMargin(objApplication.GetTBDocData(strFileName))

                    '法定代理人の印字
                    PrintFormalityAgent(strFileName, 1, True)

                    '会社情報を取得
                    dsCompany = objApplication.GetCompanyData(CInt(lngCompanyCD))

                    '申請者情報を取得
                    dsApply = objApplication.GetApplicantData(CInt(lngCompanyCD), True)

                    '中央官庁
                    dsHall = objApplication.GetCentralOfficeInfo(CInt(lngCompanyCD))

                    '元号変換 印刷日
                    If Not IsDBNull(addDate) Then
                        ' Date.MinValue marks an unset print date, and in that case the four
                        ' print-date cells are left blank.
                        If addDate <> Date.MinValue Then
                            Dim dtPrint As Date = CDate(mclsCP.gvarNullToEmpty(addDate))
                            Dim strPrint As String = String.Empty
                            Dim cultureInfoPrint As New System.Globalization.CultureInfo("ja-JP", True)
                            '元号使用
                            cultureInfoPrint.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                            '和暦表示
                            .Cell("**印刷日_年号").Value = dtPrint.ToString("gg", cultureInfoPrint)
                            ' JapaneseCalendar makes "gg" give the era name and "yy" the two-digit
                            ' era year. For a date in the fourth year of an era, "yy" is "04", and
                            ' CInt stores 4, so the year, month and day cells get plain numbers
                            ' without leading zeros.
                            .Cell("**印刷日_年").Value = CInt(dtPrint.ToString("yy", cultureInfoPrint))
                            .Cell("**印刷日_月").Value = CInt(dtPrint.ToString("MM", cultureInfoPrint))
                            .Cell("**印刷日_日").Value = CInt(dtPrint.ToString("dd", cultureInfoPrint))
                        End If
                    End If

                    '免許証所持者
                    dsLicenseHolder = objApplication.GetLicenseHolderData(CInt(lngCompanyCD))
                    '災害
                    dsEvent = objApplication.GetDeathData(CInt(lngID))


                    '印刷中止ならここで終了
                    If gPrintCancel = True Then
                        ' A cancel requested while the data was loading ends here. Page.End and
                        ' Report.End are skipped, objDocument keeps its old value, and the Finally
                        ' below still disposes objApplication.
                        Return False
                    End If

                    '地方整備局長
                    Dim blnBureau As Boolean = False
                    ' RegionalBureauCD picks the addressee. Null or 0 leaves blnBureau False, so
                    ' the governor block below runs. A code of 1 prints the name as stored, with
                    ' double lines in I8 and I10. A code of 10 prints the name as stored, with
                    ' double lines in H9 and H10. Any other code appends "長", so code 3 with
                    ' stored name N prints "N長", also with lines in H9 and H10. dsLicenseHolder(0)
                    ' needs at least one row; an empty view throws, and the outer Catch returns
                    ' False.
                    If Not IsDBNull(dsLicenseHolder(0)("RegionalBureauCD")) Then
                        If Not dsLicenseHolder(0)("RegionalBureauCD") = 0 Then
                            If Not dsLicenseHolder(0)("RegionalBureauCD") = 1 Then
                                If Not dsLicenseHolder(0)("RegionalBureauCD") = 10 Then
                                    .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dsLicenseHolder(0)("RegionalBureauNM")) & "長"
                                ElseIf dsLicenseHolder(0)("RegionalBureauCD") = 10 Then
                                    .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dsLicenseHolder(0)("RegionalBureauNM"))
                                End If
                                ' Each AddLine pair draws two parallel horizontal lines at
                                ' vertical offsets 2.5 and 3.5 within the cell. Only the x range
                                ' differs between cells.
                                .Cell("H9").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                                .Cell("H9").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                                .Cell("H10").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                                .Cell("H10").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                                blnBureau = True
                            Else
                                .Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dsLicenseHolder(0)("RegionalBureauNM"))
                                .Cell("I8").Drawing.AddLine(ShapeType.Line, 5, 2.5, 30, 2.5)
                                .Cell("I8").Drawing.AddLine(ShapeType.Line, 5, 3.5, 30, 3.5)
                                .Cell("I10").Drawing.AddLine(ShapeType.Line, 20, 2.5, 30, 2.5)
                                .Cell("I10").Drawing.AddLine(ShapeType.Line, 20, 3.5, 30, 3.5)
                                blnBureau = True
                            End If
                        End If
                    End If
                    '知事
                    If Not blnBureau Then
                        .Cell("**知事").Value = mclsCP.gvarNullToEmpty(dsLicenseHolder(0)("LicenseHoldersNM"))
                        .Cell("**地方整備局長").Value = "地方整備局長"
                        .Cell("I8").Drawing.AddLine(ShapeType.Line, 2, 2.5, 27, 2.5)
                        .Cell("I8").Drawing.AddLine(ShapeType.Line, 2, 3.5, 27, 3.5)
                        .Cell("I9").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                        .Cell("I9").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                    End If

                    '法人個人区分取得-------
                    If Not IsDBNull(dsCompany(0)("CorporatePrivate")) Then
                        If Nz(dsCompany(0)("CorporatePrivate"), "") = 1 Then

                            strTRN = TrnEditAldevo(Nz(dsCompany(0)("TRN"), Nothing), CInt(Nz(dsCompany(0)("CorporateType"), 0)), CInt(Nz(dsCompany(0)("CorporateTypePos"), 1)), 1)
                            strTRNKana = StrConv(TrnEditAldevo(Nz(dsCompany(0)("TRNKana"), Nothing), CInt(Nz(dsCompany(0)("CorporateType"), 0)), CInt(Nz(dsCompany(0)("CorporateTypePos"), 1)), 2), vbNarrow, 0)
                        Else
                            strTRN = Nz(dsCompany(0)("TRN"), "")
                            strTRNKana = StrConv(Nz(dsCompany(0)("TRNKana"), ""), vbNarrow, 0)
                        End If
                    End If


                    '届出者住所１－４
                    Dim str届出者住所 As String = String.Empty
                    ' The notifier address is cut into 30-character pieces across up to four
                    ' cells. For example, 75 characters put characters 0–29 in 住所1, 30–59 in 住所2
                    ' and the last 15 in 住所3. An empty value takes the first branch and writes "".
                    ' More than 120 characters matches no branch, so no address cell is written.
                    str届出者住所 = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("NotificationStaffAddress"), ""))
                    If str届出者住所.Length <= 30 Then
                        .Cell("**届出者_住所1").Value = str届出者住所.Substring(0, str届出者住所.Length)
                    ElseIf str届出者住所.Length <= 60 Then
                        .Cell("**届出者_住所1").Value = str届出者住所.Substring(0, 30)
                        .Cell("**届出者_住所2").Value = str届出者住所.Substring(30, str届出者住所.Length - 30)
                    ElseIf str届出者住所.Length <= 90 Then
                        .Cell("**届出者_住所1").Value = str届出者住所.Substring(0, 30)
                        .Cell("**届出者_住所2").Value = str届出者住所.Substring(30, 30)
                        .Cell("**届出者_住所3").Value = str届出者住所.Substring(60, str届出者住所.Length - 60)
                    ElseIf str届出者住所.Length <= 120 Then
                        .Cell("**届出者_住所1").Value = str届出者住所.Substring(0, 30)
                        .Cell("**届出者_住所2").Value = str届出者住所.Substring(30, 30)
                        .Cell("**届出者_住所3").Value = str届出者住所.Substring(60, 30)
                        .Cell("**届出者_住所4").Value = str届出者住所.Substring(90, str届出者住所.Length - 90)
                    End If
                    .Cell("**届出者_氏名").Value = mclsCP.gvarNullToEmpty(dsEvent(0)("NotificationStaffName"))

                    'レジストデータの出力
                    PrintRegistNumber(CInt(lngID))

                    .Cell("**登録氏名").Value = mclsCP.gvarNullToEmpty(dsEvent(0)("Name"))

                    '性別取得
                    Dim strdsEvent1 As String = Nz(dsEvent(0)("Sex"), 0)
                    Select Case strdsEvent1
                        Case "男"
                            .Cell("CR33").Drawing.AddShape(ShapeType.RoundedRectangle, 0, 3, 5, 8)
                        Case "女"
                            .Cell("CR33").Drawing.AddShape(ShapeType.RoundedRectangle, 11, 3, 16, 8)
                    End Select

                    '元号変換 生年月日
                    If Not IsDBNull(dsEvent(0)("Birthday")) Then
                        ' CDate runs only after the IsDBNull check has passed. The same era
                        ' conversion as the print date then fills the birthday cells.
                        If CDate(Nz(dsEvent(0)("Birthday"), "")) <> Date.MinValue Then
                            Dim dtBirthday As Date = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("Birthday"), ""))
                            Dim strBirthday As String = String.Empty
                            Dim cultureInfoBirthday As New System.Globalization.CultureInfo("ja-JP", True)
                            '元号使用
                            cultureInfoBirthday.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                            '和暦表示
                            .Cell("**生年月日_年号").Value = dtBirthday.ToString("gg", cultureInfoBirthday)
                            .Cell("**生年月日_年").Value = CInt(dtBirthday.ToString("yy", cultureInfoBirthday))
                            .Cell("**生年月日_月").Value = CInt(dtBirthday.ToString("MM", cultureInfoBirthday))
                            .Cell("**生年月日_日").Value = CInt(dtBirthday.ToString("dd", cultureInfoBirthday))
                        End If
                    End If

                    '元号変換 登録年月日
                    If Not IsDBNull(dsEvent(0)("RegistDate")) Then
                        ' The registration date follows the same null and MinValue checks and the
                        ' same era split as the birthday.
                        If CDate(Nz(dsEvent(0)("RegistDate"), "")) <> Date.MinValue Then
                            Dim dtdtRegist As Date = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("RegistDate"), ""))
                            Dim strdtRegist As String = String.Empty
                            Dim cultureInfoRegist As New System.Globalization.CultureInfo("ja-JP", True)
                            '元号使用
                            cultureInfoRegist.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                            '和暦表示
                            .Cell("**登録年月日_年号").Value = dtdtRegist.ToString("gg", cultureInfoRegist)
                            .Cell("**登録年月日_年").Value = CInt(dtdtRegist.ToString("yy", cultureInfoRegist))
                            .Cell("**登録年月日_月").Value = CInt(dtdtRegist.ToString("MM", cultureInfoRegist))
                            .Cell("**登録年月日_日").Value = CInt(dtdtRegist.ToString("dd", cultureInfoRegist))
                        End If
                    End If


                    '本籍表示（1-3）
                    Dim str本籍 As String = String.Empty
                    ' The domicile uses the same 30-character split but has only three cells. Text
                    ' longer than 90 characters fills none of them.
                    str本籍 = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("Domicile"), ""))
                    If str本籍.Length <= 30 Then
                        .Cell("**本籍1").Value = str本籍.Substring(0, str本籍.Length)
                    ElseIf str本籍.Length <= 60 Then
                        .Cell("**本籍1").Value = str本籍.Substring(0, 30)
                        .Cell("**本籍2").Value = str本籍.Substring(30, str本籍.Length - 30)
                    ElseIf str本籍.Length <= 90 Then
                        .Cell("**本籍1").Value = str本籍.Substring(0, 30)
                        .Cell("**本籍2").Value = str本籍.Substring(30, 30)
                        .Cell("**本籍3").Value = str本籍.Substring(60, str本籍.Length - 60)
                    End If

                    '住所表示（1-3）
                    Dim str住所All As String = String.Empty
                    ' Address and Address2 are joined before splitting, so a line break between
                    ' the two fields can fall mid-cell. The separate 住所 cell below gets Address
                    ' alone.
                    str住所All = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("Address"), "")) & mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("Address2"), ""))
                    If str住所All.Length <= 30 Then
                        .Cell("**住所1").Value = str住所All.Substring(0, str住所All.Length)
                    ElseIf str住所All.Length <= 60 Then
                        .Cell("**住所1").Value = str住所All.Substring(0, 30)
                        .Cell("**住所2").Value = str住所All.Substring(30, str住所All.Length - 30)
                    ElseIf str住所All.Length <= 90 Then
                        .Cell("**住所1").Value = str住所All.Substring(0, 30)
                        .Cell("**住所2").Value = str住所All.Substring(30, 30)
                        .Cell("**住所3").Value = str住所All.Substring(60, str住所All.Length - 60)
                    End If
                    .Cell("**住所").Value = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("Address"), ""))


                    '法人名称
                    .Cell("**商号又は名称").Value = strTRN
                    '免許権者
                    If mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("Licensee2"), "")) = "国土交通大臣" Then

                        .Cell("BL46").Drawing.AddLine(ShapeType.Line, 0, 2.5, 10, 2.5)
                        .Cell("BL46").Drawing.AddLine(ShapeType.Line, 0, 3.5, 10, 3.5)
                    ElseIf Not mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("Licensee2"), "")) = "" Then

                        .Cell("BA45").Drawing.AddLine(ShapeType.Line, 0, 2.5, 30, 2.5)
                        .Cell("BA45").Drawing.AddLine(ShapeType.Line, 0, 3.5, 30, 3.5)
                        '県名
                        .Cell("**県名").Value = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("Licensee2"), ""))
                    End If
                    .Cell("**免許証番号2").Value = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("LicenseNumber2"), ""))

                    .Cell("**免許証番号3").Value = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("LicenseNumber3"), ""))


                    '元号変換
                    If Not IsDBNull(dsEvent(0)("NotificationDate")) Then
                        ' NotificationDate goes through the same checks and era split into the 理由
                        ' date cells.
                        If CDate(Nz(dsEvent(0)("NotificationDate"), "")) <> Date.MinValue Then
                            Dim dtReason As Date = mclsCP.gvarNullToEmpty(Nz(dsEvent(0)("NotificationDate"), ""))
                            Dim strReason As String = String.Empty
                            Dim cultureInfoReason As New System.Globalization.CultureInfo("ja-JP", True)
                            '元号使用
                            cultureInfoReason.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                            '和暦表示
                            .Cell("**理由_年号").Value = dtReason.ToString("gg", cultureInfoReason)
                            .Cell("**理由_年").Value = CInt(dtReason.ToString("yy", cultureInfoReason))
                            .Cell("**理由_月").Value = CInt(dtReason.ToString("MM", cultureInfoReason))
                            .Cell("**理由_日").Value = CInt(dtReason.ToString("dd", cultureInfoReason))
                        End If
                    End If
                    'チェックボックス
                    Dim strSelect10 As String = Nz(dsEvent(0)("Relationship"), 0)
                    Select Case strSelect10
                        Case 1
                            .Cell("BA21").Drawing.AddShape(ShapeType.RoundedRectangle, 0, 3, 5, 8)
                        Case 2
                            .Cell("BA21").Drawing.AddShape(ShapeType.RoundedRectangle, 18, 3, 23, 8)
                        Case 3
                            .Cell("BA21").Drawing.AddShape(ShapeType.RoundedRectangle, 33, 3, 38, 8)
                        Case 4
                            .Cell("BA21").Drawing.AddShape(ShapeType.RoundedRectangle, 53, 3, 58, 8)
                    End Select

                    'チェックボックス
                    Dim strSelect11 As String = Nz(dsEvent(0)("NotificationReason"), 0)
                    Select Case strSelect11
                        Case 1
                            .Cell("BA23").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 2
                            .Cell("BA24").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 3
                            .Cell("BA25").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 4
                            .Cell("BA26").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 5
                            .Cell("BA27").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 6
                            .Cell("BA28").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 7
                            .Cell("BA29").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 8
                            .Cell("BA30").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 9
                            .Cell("BA31").Drawing.AddShape(ShapeType.RoundedRectangle, 1, 1, 6, 6)
                        Case 10
                            .Cell("BA32").Drawing.AddShape(ShapeType.RoundedRectangle, 0.5, 0, 5.5, 5)
                    End Select
                Finally
                    ' Disposal happens on every path out of the data block: normal completion, the
                    ' cancel return, or an exception.
                    If objApplication IsNot Nothing Then objApplication.Dispose()
                End Try

                ' This point is reached only when the data block finished without returning. It
                ' closes the page and report opened after the template was chosen.
                .Page.End()

                .Report.End()

                'エラーがなければ、プレビューを表示
                If .ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.None Then

                    objDocument = .Document

                    Return True

                Else
                    Return False
                End If
            Catch ex As Exception

                ' Any exception from template loading, data access or a cell write is logged with
                ' its stack trace through gErrMsg in resume-next mode, and the caller gets False.
                ' Page.End and Report.End are not called on this path.
                gErrMsg("clsPrintDocment - PrintXlsE02", ex.StackTrace, enmErrMsg.errResumeNext, "")
                Return False

            Finally


            End Try

        End With

    End Function
#End Region
#End Region


End Class
