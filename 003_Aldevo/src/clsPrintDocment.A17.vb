' Fills the A17 Excel form from a template. It writes the applicant's trade name and license
' number into the header, then lists the company's executives fourteen per page, with kana, name,
' a circle marking sex, a circle marking the birth era, and the birth year, month and day.
' PrintXlsA17 drives XlsReport1 in a fixed order: Report.Start, File, Page.Start, cell writes,
' Page.End and Report.End. It reads data through a clsApplication instance and print settings from
' the shared gPrtOption. When a page fills, the header is written again on the next page, and the
' finished document is handed back through the ByRef parameter only on success.
Imports System.Data.OleDb
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment


#Region " A17三役一覧表  "
    ''' <summary>
    ''' Returns True and sets objDocument only when the report ends with ErrorNo 0; a cancel, a
    ''' report error or any exception returns False and leaves objDocument as passed in.
    ''' lngCompanyCD selects both the company row and its executives, and strFileName names both the
    ''' template (without .xls) and the TBDocData row used for margins.
    ''' </summary>
    Public Function PrintXlsA17(ByRef objDocument As Document, lngCompanyCD As Long, strFileName As String, lngID As Long) As Boolean

        Dim oleDbCnn As New OleDbConnection               ' OleDb接続クラス
        Dim oleDbDA As New OleDbDataAdapter               ' OleDbデータアダプタ
        Dim strSQL As String = String.Empty
        Dim DsCompany As New DataSet                      'データセット　申請実行者
        Dim DsCorporationName As New DataSet              ' 許可・認可等を受ける者 営業所 
        Dim DsUserInfo As New DataSet                      ' ユーザ情報
        Dim DsDocName As New DataSet

        Try
            Dim dvCompany As DataView, dvBelongExecutive As DataView, dvLicenseHolders As DataView
            Dim arCustomerCD As New ArrayList       '添付書類区分
            Dim arDocumentList As New ArrayList
            Dim Copies As Integer = gPrtOption.intPrintCopies    ' 部数
            Dim dateAddDate As Date = gPrtOption.dateAddDate    ' 作成年月日
            Dim WorkCD As String = gPrtOption.strWorkCD          ' 作成者
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant    ' 申請者も同様に作成チェック
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm    ' 都道府県へ更新用のデータを提出する場合、チェックボックスをチェック
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD       ' 都道府県CD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent     ' 手続き代理人と同様に作成
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID    'ユーザー情報ID
            ' This writes to the shared gPrtOption, so the proxy flag stays False for any later
            ' print that reads it, not only for this one.
            If gPrtOption.blnProxyApply Then gPrtOption.blnProxyApply = False ' 許可証発行申請の代理申請はFalse

            'テンプレートファイルセット【手入力：必ずセットで設定必要】
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            'ユーザファイル展開【手入力をセットすると、セット分が反映される。前のキャンセルしてもユーザーファイル展開されたまま】
            If gPrtOption.strUserLayoutName <> String.Empty Then XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName

            'Excel帳票スタート
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            ' Page.Start must follow Report.Start and File; every cell write below goes to this
            ' page or to one reopened at a page break, and each page is closed by a matching
            ' Page.End.
            XlsReport1.Page.Start("Sheet1", "1")

            ''透過色
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            ' Set once before any circle is added in the executive loop below.
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            'データ取得 
            Using objApp = New clsApplication

                'マージン設定
                setMargin(objApp.GetTBDocData(strFileName))

                '法人・個人マスタより
                dvCompany = objApp.GetCompanyData(lngCompanyCD)   '申請者事業者テーブル取得

                '役員マスタより
                dvBelongExecutive = objApp.GetBelongExecutiveData(lngCompanyCD)

                '強制終了した場合
                If gPrintCancel Then Return False

                'ここから出力処理
                '申請者会社情報
                ' 【UAT-1049】許可申請（コア版）_「xの表Aの17：履歴事項全部証明書のフリガナ」
                ' 商号又は名称に[法人（個人）判別]＝１（法人）の場合
                ' "(corporatePrivate = 1)
                If CDbl(Nz(dvCompany(0).Item("CorporatePrivate"), 0)) = 1 Then
                    ' Rows with CorporatePrivate = 1 get a name built by TrnEditAldevo from TRN,
                    ' the corporate type (0 when null) and its position (1 when null); any other
                    ' value, with null counted as 0, writes TRN as stored or an empty string if
                    ' null.
                    XlsReport1.Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dvCompany(0).Item("TRN"), Nothing), CInt(Nz(dvCompany(0).Item("CorporateType"), 0)), CInt(Nz(dvCompany(0).Item("CorporateTypePos"), 1)), 1)
                Else
                    XlsReport1.Cell("**商号又は名称").Value = Nz(dvCompany(0).Item("TRN"), "")       ' 申請書に記載した個人の氏名等
                End If

                '申請時の免許証番号1 - 知事名付与
                dvLicenseHolders = objApp.GetLicenseHoldersNMData(CInt(Nz(dvCompany(0).Item("LicenseNumber1"), 0)))
                ' Takes the first row of the holder lookup keyed by LicenseNumber1, with null read
                ' as 0; an empty lookup here, or no company row above, throws and ends in the
                ' Catch, so the method returns False.
                Dim strLicenseNumber1 As String = CStr(dvLicenseHolders(0).Item("LicenseHoldersNM"))
                ' Codes 2 to 49 append 知事 to the full holder name, and codes above 50 keep only
                ' its first three characters before appending. A shorter name makes Substring
                ' throw into the Catch. Codes 0, 1 and exactly 50 leave the name unchanged.
                If 1 < dvCompany(0).Item("LicenseNumber1") And dvCompany(0).Item("LicenseNumber1") < 50 Then
                    strLicenseNumber1 &= "知事"
                ElseIf dvCompany(0).Item("LicenseNumber1") > 50 Then
                    strLicenseNumber1 = strLicenseNumber1.Substring(0, 3) & "知事"
                End If

                '申請時の免許証番号
                If dvCompany(0).Item("LicenseNumber1") = 0 And _
                   dvCompany(0).Item("LicenseNumber2") = 0 And _
                   dvCompany(0).Item("LicenseNumber3") = 0 Then
                    ' 申請時の免許証番号が全て0なにもしない
                Else
                    '申請時の免許証番号1
                    XlsReport1.Cell("**申請時の免許証番号1").Value = strLicenseNumber1
                    ' If any of the three parts is non-zero, all three cells are written. Part 2
                    ' is left-padded with zeros to two characters, so "5" prints as "05"; a null
                    ' prints as two spaces, because the default already has length 2.
                    XlsReport1.Cell("**申請時の免許証番号2").Value = Nz(dvCompany(0).Item("LicenseNumber2"), "  ").PadLeft(2, "0"c)
                    ' Same padding to six places: "1234" becomes "001234", and a null gives six
                    ' spaces.
                    XlsReport1.Cell("**申請時の免許証番号3").Value = Nz(dvCompany(0).Item("LicenseNumber3"), "      ").PadLeft(6, "0"c)
                End If

                Dim intBelongExecutiveMax As Integer = dvBelongExecutive.Count
                ' Khd is the slot on the current page, 1 to 14. Slots 1 to 7 fill the left block
                ' (columns E/F) and 8 to 14 the right block (P/Q), three rows per executive. It is
                ' also the number inside the named cells, such as **役員3_氏名.
                Dim Khd As Integer = 1             ' ページ内の役員 Index

                For idx As Integer = 0 To intBelongExecutiveMax - 1

                    '14人を超えた場合は改ページ
                    If Khd > 14 Then
                        ' Reached on the 15th, 29th and so on executive: idx 14 meets Khd 15, so
                        ' the page is closed and a new one is opened from Sheet1 before anything
                        ' for that executive is written. Margins, name and license number are then
                        ' written again as on the first page.
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        'マージン設定
                        setMargin(objApp.GetTBDocData(strFileName))

                        'ここから出力処理
                        '申請者会社情報
                        ' 商号又は名称に[法人（個人）判別]＝１（法人）の場合
                        ' "(corporatePrivate = 1)
                        If CDbl(Nz(dvCompany(0).Item("CorporatePrivate"), 0)) = 1 Then
                            ' Same corporate/individual choice as the first page; the license
                            ' cells below reuse strLicenseNumber1 from the first lookup rather
                            ' than querying again.
                            XlsReport1.Cell("**商号又は名称").Value = TrnEditAldevo(Nz(dvCompany(0).Item("TRN"), Nothing), CInt(Nz(dvCompany(0).Item("CorporateType"), 0)), CInt(Nz(dvCompany(0).Item("CorporateTypePos"), 1)), 1)
                        Else
                            XlsReport1.Cell("**商号又は名称").Value = Nz(dvCompany(0).Item("TRN"), "")       ' 申請書に記載した個人の氏名等
                        End If

                        '免許証番号、申請個人・法人で「項目の出し分け」されている項目
                        '申請時の免許証番号
                        If dvCompany(0).Item("LicenseNumber1") = 0 And _
                           dvCompany(0).Item("LicenseNumber2") = 0 And _
                           dvCompany(0).Item("LicenseNumber3") = 0 Then
                            ' 申請時の免許証番号が全て0なにもしない
                        Else
                            '申請時の免許証番号1
                            XlsReport1.Cell("**申請時の免許証番号1").Value = strLicenseNumber1
                            XlsReport1.Cell("**申請時の免許証番号2").Value = Nz(dvCompany(0).Item("LicenseNumber2"), "  ").PadLeft(2, "0"c)
                            XlsReport1.Cell("**申請時の免許証番号3").Value = Nz(dvCompany(0).Item("LicenseNumber3"), "      ").PadLeft(6, "0"c)
                        End If

                        ' Reset after the header rewrite so the current executive lands in slot 1
                        ' of the new page.
                        Khd = 1
                    End If

                    ' Cell names are built from the slot, so slot 12 writes **役員12_フリガナ and
                    ' **役員12_氏名.
                    XlsReport1.Cell("**役員" & Khd & "_フリガナ").Value = Nz(dvBelongExecutive(idx).Item("StaffKana"), "")      ' フリガナ
                    XlsReport1.Cell("**役員" & Khd & "_氏名").Value = Nz(dvBelongExecutive(idx).Item("NM"), "")        '  氏名

                    '性別
                    If Not IsDBNull(dvBelongExecutive(idx).Item("Sex")) Then
                        ' Only the exact strings 男 and 女 draw a mark; any other non-null value
                        ' leaves both unmarked. The male circle goes at row 8 + 3 × slot in column
                        ' E for slots 1–7, and at row 8 + 3 × (slot − 7) in column P for slots
                        ' 8–14, so slot 9 → P14.
                        If dvBelongExecutive(idx).Item("Sex") = "男" Then
                            Select Case Khd
                                Case 1
                                    XlsReport1.Cell("E11").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 2
                                    XlsReport1.Cell("E14").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 3
                                    XlsReport1.Cell("E17").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 4
                                    XlsReport1.Cell("E20").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 5
                                    XlsReport1.Cell("E23").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 6
                                    XlsReport1.Cell("E26").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 7
                                    XlsReport1.Cell("E29").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 8
                                    XlsReport1.Cell("P11").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 9
                                    XlsReport1.Cell("P14").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 10
                                    XlsReport1.Cell("P17").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 11
                                    XlsReport1.Cell("P20").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 12
                                    XlsReport1.Cell("P23").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 13
                                    XlsReport1.Cell("P26").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                                Case 14
                                    XlsReport1.Cell("P29").Drawing.AddShape(ShapeType.Circle, 0.5, 1, 5.5, 6) '性別○男
                            End Select
                        ElseIf dvBelongExecutive(idx).Item("Sex") = "女" Then
                            ' The female circle sits one row below the male one for the same slot
                            ' (slot 1 → E12, slot 8 → P12) and uses a slightly taller box.
                            Select Case Khd
                                Case 1
                                    XlsReport1.Cell("E12").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 2
                                    XlsReport1.Cell("E15").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 3
                                    XlsReport1.Cell("E18").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 4
                                    XlsReport1.Cell("E21").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 5
                                    XlsReport1.Cell("E24").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 6
                                    XlsReport1.Cell("E27").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 7
                                    XlsReport1.Cell("E30").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 8
                                    XlsReport1.Cell("P12").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 9
                                    XlsReport1.Cell("P15").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 10
                                    XlsReport1.Cell("P18").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 11
                                    XlsReport1.Cell("P21").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 12
                                    XlsReport1.Cell("P24").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 13
                                    XlsReport1.Cell("P27").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                                Case 14
                                    XlsReport1.Cell("P30").Drawing.AddShape(ShapeType.Circle, 0.5, 1.2, 5.5, 6.2) '性別○女
                            End Select
                        End If
                    End If
                    '生年月日の元号を○で囲む
                    '元号:生年月　日
                    Dim bBirthday As String = AdToJc(CDate(Nz(dvBelongExecutive(idx).Item("Birthday"), Date.MinValue)), 4, 0)

                    ' AdToJc is called with format 4, and the Mid calls below read its result as
                    ' an era letter followed by two-digit year, month and day. A null birthday is
                    ' passed as Date.MinValue rather than skipped, and only an empty result skips
                    ' the era circle.
                    If bBirthday <> "" Then
                        Dim gengo = Left(bBirthday, 1)
                        ' Within each executive's three-row block, T circles the first row, S the
                        ' second and H the third. Any other first letter draws no circle, though
                        ' the date digits are still written.
                        Select Case gengo
                            Case "T"

                                If Khd = 1 Then
                                    XlsReport1.Cell("F10").Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日大正○囲い
                                ElseIf Khd > 1 And Khd < 8 Then
                                    ' The row is 10 + (slot − 1) × 3 in column F, so slot 3 → F16;
                                    ' the Khd = 1 branch gives the same F10.
                                    XlsReport1.Cell("F" & 10 + ((Khd - 1) * 3)).Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日大正○囲い
                                ElseIf Khd = 8 Then
                                    XlsReport1.Cell("Q10").Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日大正○囲い
                                ElseIf Khd > 8 Then
                                    ' The right block restarts the count: slot 8 → Q10, and slot
                                    ' 14 → 10 + 6 × 3 = Q28.
                                    XlsReport1.Cell("Q" & 10 + ((Khd - 8) * 3)).Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日大正○囲い
                                End If
                            Case "S"
                                If Khd = 1 Then
                                    XlsReport1.Cell("F11").Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日昭和○囲い
                                ElseIf Khd > 1 And Khd < 8 Then
                                    ' Same formula shifted down one row, so slot 3 → F17.
                                    XlsReport1.Cell("F" & 11 + ((Khd - 1) * 3)).Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日昭和○囲い
                                ElseIf Khd = 8 Then
                                    XlsReport1.Cell("Q11").Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日昭和○囲い
                                ElseIf Khd > 8 Then
                                    XlsReport1.Cell("Q" & 11 + ((Khd - 8) * 3)).Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日昭和○囲い
                                End If
                            Case "H"
                                If Khd = 1 Then
                                    XlsReport1.Cell("F12").Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日平成○囲い
                                ElseIf Khd > 1 And Khd < 8 Then
                                    ' Shifted down two rows, so slot 14 → Q30.
                                    XlsReport1.Cell("F" & 12 + ((Khd - 1) * 3)).Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日平成○囲い
                                ElseIf Khd = 8 Then
                                    XlsReport1.Cell("Q12").Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日平成○囲い
                                ElseIf Khd > 8 Then
                                    XlsReport1.Cell("Q" & 12 + ((Khd - 8) * 3)).Drawing.AddShape(ShapeType.Circle, 1.5, 1, 6.5, 6) '生年月日平成○囲い
                                End If
                        End Select
                    End If
                    ' Characters 2–3, 4–5 and 6–7 go to the three date cells; for a result such as
                    ' "S450312" these are 45, 03 and 12. An empty result leaves all three cells
                    ' blank, because Mid returns an empty string past the end.
                    XlsReport1.Cell("**役員" & Khd & "_生年月日1").Value = Mid(bBirthday, 2, 2)
                    XlsReport1.Cell("**役員" & Khd & "_生年月日2").Value = Mid(bBirthday, 4, 2)
                    XlsReport1.Cell("**役員" & Khd & "_生年月日3").Value = Mid(bBirthday, 6, 2)

                    ' The slot advances after every executive; the page-break test at the top of
                    ' the next iteration acts on it.
                    Khd += 1

                Next

            End Using

            ' Closes the last open page; with no executives, this is the first page holding only
            ' the header fields.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' ErrorNo is read after Report.End; a non-zero value returns False without touching
            ' objDocument.
            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' Any exception is logged and turned into False. objDocument is not set.
            gErrMsg("clsPrintDocment - PrintXlsA17", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' gErrMsg receives the method name and the stack trace, not the exception message,
            ' along with the errResumeNext mode.
            Return False
        Finally


        End Try


    End Function


#End Region


End Class
