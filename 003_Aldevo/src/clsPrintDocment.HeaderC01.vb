' Fills named cells and drawings of the XlsReport1 worksheet report for one form: a stamp block
' for the administrative scrivener, the applicant block, and the header with the licensing
' authority and the submission date. Print_HeaderC01 is the entry point. It fills the authority
' and date, then calls PrintApplicant and PrintLicenseNumber, then adds style-specific fields.
' Option flags and IDs come from gPrtOption and gCompanyInfo, row data from clsApplication, and
' target cells are named by "**" labels in the template. Each method reports exceptions through
' gErrMsg with errResumeNext instead of rethrowing.
Imports System.Globalization
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

#Region "プロパティ"
#End Region


    ''' <summary>
    ''' 行政書士記名押印欄
    ''' </summary>
    Private Sub PrintFormalityAgent(Optional ByVal strFormFileNM As String = "", Optional ByVal lngPageCnt As Long = 1, Optional blnPrintOut As Boolean = True)

        ' Nothing is written unless gPrtOption.blnFormalityAgent is set. Any exception, including
        ' an empty query result being indexed, ends the method through gErrMsg.
        Try
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent '行政書士記名押印を表示する
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID
            ' The connection is never opened here; DataAdapter.Fill opens and closes a closed
            ' connection by itself.
            Dim con As New OleDb.OleDbConnection
            Dim da As New OleDb.OleDbDataAdapter
            Dim strSQL As String = String.Empty

            Dim ds1 As New DataSet()
            Dim dt1 As New DataTable
            Dim dv1 As DataView

            Dim blnProxyApply As Boolean = gPrtOption.blnProxyApply '社会保険手続代行者に届出を行わせる
            Dim blnApplyAgent As Boolean = gPrtOption.blnApplyAgent '適正化法第２条第１項の指定を受けている
            Dim blnNMOnlyPrt As Boolean = gPrtOption.blnNMOnlyPrt
            Dim blnDaihyouExecutiveFlg As Boolean = gPrtOption.blnDaihyouExecutiveFlg
            Dim strDaihyouExecutive As String = gPrtOption.strDaihyouExecutive
            Dim dv04 As DataView
            Dim strSmallShape As String = String.Empty
            Dim strBigShape As String = String.Empty
            Dim dblBigShapeHigh As Decimal = 0
            Dim dblBigShapeWidth As Decimal = 0
            Dim dblSmallShapeHigh As Decimal = 0
            Dim dblSmallShapeWidth As Decimal = 0
            Dim dblScaleWidth As Double = 0
            Dim dblScaleHeight As Double = 0


            '接続文字列の設定
            con.ConnectionString = gstrCon

            Using objApplication As New clsApplication
                With objApplication
                    If blnFormalityAgent Then
                        Dim dv03 As DataView
                        dv03 = .GetUserData
                        ' With lngUserInfoID 0 or below the view stays unfiltered, and only its
                        ' first row is used below.
                        If lngUserInfoID > 0 Then dv03.RowFilter = "ID= " & lngUserInfoID

                        '変更箇所一覧データ検索
                        strSQL = "Select * FROM TB_FormSubstitute WHERE FromFileNM = ? AND PageCnt = " & lngPageCnt & ";"
                        ' The form file name is bound as an OleDb positional parameter for the
                        ' "?", while the page count is concatenated into the SQL text.
                        da.SelectCommand = New OleDb.OleDbCommand(strSQL, con)
                        da.SelectCommand.Parameters.AddWithValue("@FromFileNM", strFormFileNM)
                        ds1.Clear()
                        da.Fill(ds1)
                        dt1 = ds1.Tables(0)
                        dv1 = dt1.DefaultView
                        ' Only the first matching substitute row is read. With no row, both shape
                        ' names stay empty and no ellipse is drawn.
                        If dv1.Count > 0 Then
                            strBigShape = Nz(dv1(0).Item("BigShape"), Nothing)
                            strSmallShape = Nz(dv1(0).Item("SmallShape"), Nothing)
                            dblBigShapeHigh = Nz(dv1(0).Item("BigShapeHigh"), 0)
                            dblBigShapeWidth = Nz(dv1(0).Item("BigShapeWidth"), 0)
                            dblSmallShapeHigh = Nz(dv1(0).Item("SmallShapeHigh"), 0)
                            dblSmallShapeWidth = Nz(dv1(0).Item("SmallShapeWidth"), 0)
                        End If
                        ' The ellipse widths and heights from TB_FormSubstitute are read in
                        ' millimetres because of this scale mode.
                        XlsReport1.ScaleMode = ScaleMode.Millimeter
                        ' The ellipses below are added while the weight is 0.25. It is raised to
                        ' 1.5 after them, so only drawing done later uses the heavier line.
                        XlsReport1.Cell("").Drawing.LineWeight = 0.25
                        ' BigShape and SmallShape hold cell names. Each ellipse starts at offset
                        ' 0,0 of its named cell and has the stored width and height.
                        If strBigShape <> "" Then
                            XlsReport1.Cell(strBigShape).Drawing.ShapeNoFill = True
                            XlsReport1.Cell(strBigShape).Drawing.AddShape(ShapeType.CoverEllipse, 0, 0, dblBigShapeWidth, dblBigShapeHigh)
                        End If
                        If strSmallShape <> "" Then
                            XlsReport1.Cell(strSmallShape).Drawing.ShapeNoFill = True
                            XlsReport1.Cell(strSmallShape).Drawing.AddShape(ShapeType.CoverEllipse, 0, 0, dblSmallShapeWidth, dblSmallShapeHigh)
                        End If

                        XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
                        XlsReport1.Cell("").Drawing.LineWeight = 1.5
                        XlsReport1.Cell("**行政書士法施行規則").Value = "行政書士法施行規則"
                        XlsReport1.Cell("**第９条第２項による").Value = "第９条第２項による"
                        XlsReport1.Cell("**行政書士記名押印欄").Value = "行政書士記名押印欄"

                        Dim strAddress As String = String.Empty
                        ' Without a user row only the three heading cells are filled.
                        If dv03.Count > 0 Then
                            ' When blnPrintOut is False, the heading cell written just above is
                            ' blanked again and no agent details are written.
                            If blnPrintOut Then
                                ' Page 1 writes to the base cells. Any other page count writes the
                                ' same content to the cells ending in "2", so the template can
                                ' hold the block in two places.
                                If lngPageCnt = 1 Then
                                    ' Address1 and Address2 are joined and converted to half-width
                                    ' characters with vbNarrow before printing.
                                    strAddress = StrConv(Nz(dv03(0).Item("Address1"), Nothing) & Nz(dv03(0).Item("Address2"), Nothing), vbNarrow)
                                    XlsReport1.Cell("**手続代行者欄住所").Value = strAddress

                                    ' A corporate user gets the office name and the representative
                                    ' on separate cells. An individual gets only the name line in
                                    ' the centre cell.
                                    If Nz(dv03(0).Item("CorporateFlg"), False) Then                'ユーザが法人なら1、個人なら0
                                        If Nz(dv03(0).Item("DaihyouExecutiveFlg"), False) Then     '1のとき代表の役職あり 0のとき代表の役職なし 
                                            XlsReport1.Cell("**手続代行者欄事務所名").Value = Nz(dv03(0).Item("UserNM"), "")
                                            XlsReport1.Cell("**手続代行者欄代表者名").Value = Nz(dv03(0).Item("DaihyouExecutive"), "") & "　" & Nz(dv03(0).Item("DaihyouNM"), "")
                                        Else
                                            XlsReport1.Cell("**手続代行者欄事務所名").Value = Nz(dv03(0).Item("UserNM"), "")
                                            XlsReport1.Cell("**手続代行者欄代表者名").Value = "行政書士　" & Nz(dv03(0).Item("DaihyouNM"), "")
                                        End If
                                    Else
                                        ' With a title flag the stored title prefixes the name.
                                        ' Without it the fixed title "行政書士" is used, separated by
                                        ' a full-width space.
                                        If Nz(dv03(0).Item("DaihyouExecutiveFlg"), False) Then
                                            XlsReport1.Cell("**手続代行者欄中央").Value = Nz(dv03(0).Item("DaihyouExecutive"), "") & "　" & Nz(dv03(0).Item("DaihyouNM"), "")
                                        Else
                                            XlsReport1.Cell("**手続代行者欄中央").Value = "行政書士　" & Nz(dv03(0).Item("DaihyouNM"), "")
                                        End If
                                    End If
                                    XlsReport1.Cell("**手続代行者欄TELFAX").Value = "登録第" & Nz(dv03(0).Item("MemberNo1"), Nothing) & "号　TEL" &
                                                                     Nz(dv03(0).Item("Tel"), Nothing) & "　FAX" & Nz(dv03(0).Item("Fax"), Nothing)

                                Else
                                    ' Same layout as the page 1 branch, written to the second set
                                    ' of cells.
                                    strAddress = StrConv(Nz(dv03(0).Item("Address1"), Nothing) & Nz(dv03(0).Item("Address2"), Nothing), vbNarrow)
                                    XlsReport1.Cell("**手続代行者欄住所2").Value = strAddress

                                    If Nz(dv03(0).Item("CorporateFlg"), False) Then                'ユーザが法人なら1、個人なら0
                                        If Nz(dv03(0).Item("DaihyouExecutiveFlg"), False) Then     '1のとき代表の役職あり 0のとき代表の役職なし 
                                            XlsReport1.Cell("**手続代行者欄事務所名2").Value = Nz(dv03(0).Item("UserNM"), "")
                                            XlsReport1.Cell("**手続代行者欄代表者名2").Value = Nz(dv03(0).Item("DaihyouExecutive"), "") & "　" & Nz(dv03(0).Item("DaihyouNM"), "")
                                        Else
                                            XlsReport1.Cell("**手続代行者欄事務所名2").Value = Nz(dv03(0).Item("UserNM"), "")
                                            XlsReport1.Cell("**手続代行者欄代表者名2").Value = "行政書士　" & Nz(dv03(0).Item("DaihyouNM"), "")
                                        End If
                                    Else
                                        If Nz(dv03(0).Item("DaihyouExecutiveFlg"), False) Then
                                            XlsReport1.Cell("**手続代行者欄中央2").Value = Nz(dv03(0).Item("DaihyouExecutive"), "") & "　" & Nz(dv03(0).Item("DaihyouNM"), "")
                                        Else
                                            XlsReport1.Cell("**手続代行者欄中央2").Value = "行政書士　" & Nz(dv03(0).Item("DaihyouNM"), "")
                                        End If
                                    End If
                                    XlsReport1.Cell("**手続代行者欄TELFAX2").Value = "登録第" & Nz(dv03(0).Item("MemberNo1"), Nothing) & "号　TEL" &
                                                                         Nz(dv03(0).Item("Tel"), Nothing) & "　FAX" & Nz(dv03(0).Item("Fax"), Nothing)
                                End If

                            Else
                                ' Clears only the heading cell; the two caption cells written
                                ' above stay filled.
                                XlsReport1.Cell("**行政書士記名押印欄").Value = ""

                            End If
                        End If
                    End If
                End With
            End Using

        Catch ex As Exception
            ' The exception is reported and the sub returns normally, so the rest of the header is
            ' still printed.
            gErrMsg("clsPrintDocment - PrintLicenseNumber", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' 届出者（保険料申告用紙）
    ''' </summary>
    ''' <remarks>
    ''' 帳票の作成を行う。
    ''' </remarks>
    Private Sub PrintApplicant(intCompanyCD As Integer)

        ' The flag is read before the Try, and the whole applicant block depends on it.
        Dim blnApplicant As Boolean = gPrtOption.blnApplicant  '届出者を表示する
        Try

            Dim dv03 As DataView
            Dim strSQL As String = String.Empty

            ' dv03 must hold at least one row, because row 0 is read without a count check. An
            ' empty view raises an error that the Catch reports.
            Using objApplication As New clsApplication
                With objApplication
                    '対象データ
                    dv03 = .GetCompanyData(intCompanyCD)

                    If blnApplicant = True Then
                        ' Head office and representative data are looked up by
                        ' gCompanyInfo.lngCompanyCD, while the trade name comes from the
                        ' intCompanyCD argument.
                        Dim dv06 As DataView = .GetCentralOfficeData(gCompanyInfo.lngCompanyCD)      ' 本店所在地情報取得
                        Dim dv07 As DataView = .GetApplicantData(gCompanyInfo.lngCompanyCD, True)    ' 代表者名情報

                        '事業所在地
                        Dim strTRN As String = String.Empty
                        Dim strTRNKana As String = String.Empty
                        ' A null CorporatePrivate leaves strTRN empty, so the name cell prints
                        ' blank. A value of 1 formats the name through TrnEditAldevo, with mode 1
                        ' for the name and mode 2 for the kana.
                        If Not IsDBNull(dv03(0)("CorporatePrivate")) Then
                            ' The value is converted with CDbl, so a stored "1" or 1 both select
                            ' the TrnEditAldevo path.
                            If CDbl(Nz(dv03(0)("CorporatePrivate"), "")) = 1 Then
                                strTRN = TrnEditAldevo(Nz(dv03(0)("TRN"), Nothing), Nz(dv03(0)("CorporateType"), 0), Nz(dv03(0)("CorporateTypePos"), 1), 1)
                                strTRNKana = StrConv(TrnEditAldevo(Nz(dv03(0)("TRNKana"), Nothing), Nz(dv03(0)("CorporateType"), 0), Nz(dv03(0)("CorporateTypePos"), 1), 2), vbNarrow)
                            Else
                                strTRN = Nz(dv03(0)("TRN"), "")
                                strTRNKana = StrConv(Nz(dv03(0)("TRNKana"), ""), vbNarrow)
                            End If
                        End If

                        '名称
                        XlsReport1.Cell("**届出者_商号又は名称").Value = strTRN

                        ' Without a head-office row the postcode, address, phone and fax cells are
                        ' left untouched.
                        If dv06.Count > 0 Then  '本店所在地情報があるか

                            '郵便番号
                            XlsReport1.Cell("**届出者_郵便番号").Value = Nz(dv06(0)("ApplicantZipCD"), "")

                            '住所１
                            Dim strAddress As String = Nz(dv06(0)("ApplicantAddress"), "")
                            If strAddress.Length <= 20 Then
                                XlsReport1.Cell("**届出者_所在地1").Value = strAddress.Substring(0, strAddress.Length)
                            ElseIf strAddress.Length > 20 And strAddress.Length <= 40 Then
                                XlsReport1.Cell("**届出者_所在地1").Value = strAddress.Substring(0, 20)
                                XlsReport1.Cell("**届出者_所在地2").Value = strAddress.Substring(20, strAddress.Length - 20)
                            ElseIf strAddress.Length > 40 And strAddress.Length <= 60 Then
                                XlsReport1.Cell("**届出者_所在地1").Value = strAddress.Substring(0, 20)
                                XlsReport1.Cell("**届出者_所在地2").Value = strAddress.Substring(20, 20)
                                XlsReport1.Cell("**届出者_所在地3").Value = strAddress.Substring(40, strAddress.Length - 40)
                            ElseIf strAddress.Length > 60 Then
                                XlsReport1.Cell("**届出者_所在地1").Value = strAddress.Substring(0, 20)
                                XlsReport1.Cell("**届出者_所在地2").Value = strAddress.Substring(20, 20)
                                XlsReport1.Cell("**届出者_所在地3").Value = strAddress.Substring(40, 20)
                                XlsReport1.Cell("**届出者_所在地4").Value = strAddress.Substring(60, strAddress.Length - 60)
                            End If


                            XlsReport1.Cell("**届出者_TEL").Value = Nz(dv06(0)("TEL"), "")
                            XlsReport1.Cell("**届出者_FAX").Value = Nz(dv06(0)("FAX"), "")
                        End If

                        ' Only the first representative row is printed.
                        If dv07.Count > 0 Then      '代表者名情報があるか
                            XlsReport1.Cell("**届出者_役職").Value = Nz(dv07(0)("ExecutiveNM"), "")
                            XlsReport1.Cell("**届出者_氏名").Value = Nz(dv07(0)("NM"), "")
                        End If

                    End If

                End With
            End Using

        Catch ex As Exception
            ' Errors are reported and swallowed, so Print_HeaderC01 continues with
            ' PrintLicenseNumber.
            gErrMsg("clsPrintDocment - PrintLicenseNumber", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' ヘッダー出力処理
    ''' </summary>
    Private Sub Print_HeaderC01(intCompanyCD As Integer, Optional intStyle As Integer = 0) 'ヘッダー再出力

        ' Read once here and tested again for styles 4 and 40 below.
        Dim blnApplicant As Boolean = gPrtOption.blnApplicant  '届出者を表示する

        ' A default Date value means no submission date, and the date cells are then left empty.
        Dim dtDate As Date = gPrtOption.dateAddDate  '提出する

        Try
            Using objApplication As New clsApplication
                With objApplication
                    '対象データ
                    Dim dv03 As DataView = .GetCompanyData(intCompanyCD)  '顧問先

                    'ライセンス情報の退避
                    Dim dv05 As DataView = .GetLicenseHolderData(intCompanyCD)

                    ' The authority block is printed only for style 0. dv05 must have a row, since
                    ' row 0 is read unchecked.
                    If intStyle = 0 Then

                        '管轄　地方整備局
                        Dim blnResult As Boolean = False
                        ' A null or 0 bureau code leaves blnResult False and falls through to the
                        ' governor branch below. Code 1 takes the Else branch. Every other code
                        ' prints the bureau name, with "長" appended unless the code is 10.
                        If Not IsDBNull(dv05(0)("RegionalBureauCD")) Then
                            If Not (dv05(0)("RegionalBureauCD") = 0) Then             '北海道以外
                                If Not (dv05(0)("RegionalBureauCD") = 1) Then         '東京以外
                                    If Not (dv05(0)("RegionalBureauCD") = 10) Then    '廃止県
                                        XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dv05(0)("RegionalBureauNM")) & "長"
                                    ElseIf dv05(0)("RegionalBureauCD") = 10 Then
                                        XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dv05(0)("RegionalBureauNM"))
                                    End If

                                    ' Draws a pair of parallel lines, 1 unit apart vertically,
                                    ' across cells J6 and U7 for this bureau case.
                                    XlsReport1.Cell("J6").Drawing.AddLine(1, 0, 2.5, 30, 2.5)
                                    XlsReport1.Cell("J6").Drawing.AddLine(1, 0, 3.5, 30, 3.5)

                                    XlsReport1.Cell("U7").Drawing.AddLine(1, 0, 2.5, 10, 2.5)
                                    XlsReport1.Cell("U7").Drawing.AddLine(1, 0, 3.5, 10, 3.5)
                                    blnResult = True
                                Else
                                    ' Code 1 prints the bureau name as stored, with no suffix, and
                                    ' draws the line pairs over L5 and U7 instead of J6.
                                    XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dv05(0)("RegionalBureauNM"))
                                    XlsReport1.Cell("L5").Drawing.AddLine(1, 5, 2.5, 30, 2.5)
                                    XlsReport1.Cell("L5").Drawing.AddLine(1, 5, 3.5, 30, 3.5)

                                    XlsReport1.Cell("U7").Drawing.AddLine(1, 0, 2.5, 10, 2.5)
                                    XlsReport1.Cell("U7").Drawing.AddLine(1, 0, 3.5, 10, 3.5)
                                    blnResult = True
                                End If
                            End If
                        End If
                        ' Reached for a null or 0 bureau code. It prints the license holder name
                        ' in the governor cell and a fixed bureau label, then draws line pairs
                        ' over L5 and J6.
                        If Not blnResult Then
                            XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dv05(0)("LicenseHoldersNM"))

                            XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                            XlsReport1.Cell("L5").Drawing.AddLine(1, 2, 2.5, 27, 2.5)
                            XlsReport1.Cell("L5").Drawing.AddLine(1, 2, 3.5, 27, 3.5)

                            XlsReport1.Cell("J6").Drawing.AddLine(1, 0, 2.5, 30, 2.5)
                            XlsReport1.Cell("J6").Drawing.AddLine(1, 0, 3.5, 30, 3.5)
                        End If

                    End If

                    '申請日付
                    If IsDBNull(dtDate) = False Then
                        ' Comparing with New Date skips the default 0001-01-01 value.
                        If dtDate <> New Date Then     '年情報があるかチェック

                            Dim strWork01 As Date = mclsCP.gvarNullToEmpty(dtDate)
                            Dim strWork02 As String = String.Empty

                            ' The Japanese calendar makes "gg" give the era name and "yy" the year
                            ' within that era.
                            Dim culture As New CultureInfo("ja-JP", True)
                            culture.DateTimeFormat.Calendar = New JapaneseCalendar()

                            XlsReport1.Cell("**提出日_元号").Value = strWork01.ToString("gg", culture)
                            ' CInt drops the leading zero, so an era year formatted "05" prints as
                            ' 5. Month and day are handled the same way.
                            XlsReport1.Cell("**提出日_年").Value = CInt(strWork01.ToString("yy", culture))
                            XlsReport1.Cell("**提出日_月").Value = CInt(strWork01.ToString("MM", culture))
                            XlsReport1.Cell("**提出日_日").Value = CInt(strWork01.ToString("dd", culture))

                        End If
                    End If

                    'データ設定
                    dv03 = .GetCompanyData(intCompanyCD)  '顧問先

                    '届出者（雇用保険・労災（事業主控）兼事業主事業所の確認票）
                    PrintApplicant(intCompanyCD)

                    '許認可番号（雇用保険・労災保険）
                    PrintLicenseNumber(intCompanyCD)

                    ' Runs after PrintApplicant, so for styles 4 and 40 the combined company
                    ' address from dv03 is written in addition to the head-office lines.
                    If intStyle = 4 Or intStyle = 40 Then    '雇用保険・労災（事業主控）兼事業主事業所の確認票 または　確認申請書（高年齢者雇用状況報告書）の場合は事業主の所在地に事業所情報を出力
                        If blnApplicant = True Then     '届出者ON
                            ' The three license number parts come from the company row, not from
                            ' the license holder view dv05.
                            XlsReport1.Cell("**申請者_免許番号1").Value = Nz(dv03(0)("LicenseNumber1"), "")
                            XlsReport1.Cell("**申請者_免許番号2").Value = Nz(dv03(0)("LicenseNumber2"), "")
                            XlsReport1.Cell("**申請者_免許番号3").Value = Nz(dv03(0)("LicenseNumber3"), "")
                            XlsReport1.Cell("**届出者_所在地").Value = Nz(dv03(0)("Address1"), "") & Nz(dv03(0)("Address2"), "")
                        End If
                    End If
                End With
            End Using

        Catch ex As Exception
            gErrMsg("clsPrintDocment - PrintLicenseNumber", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
        End Try
    End Sub

End Class
