' Builds the values that printed forms need. EditShinseiT and FormalityAgent prepare the applicant
' and agent label blocks, reading company and user rows over OleDb and, in FormalityAgent's case,
' writing straight into XlsReport1 cells. The other functions turn 29-position work-type strings
' into abbreviated names, merge or compare them, pull yearly totals, and convert contract amounts
' for tax, thousand-yen units and zero suppression. Every query function fills its own DataSet
' from gstrCon and reads row 0, so each query must return at least one row. The global option
' objects gPrtOption, gConfigOption and gPrtOptionWorkProfile choose the branches, and
' EditShinseiT also sets gConfigOption.blnRegistryAddress as a side effect.
Imports AdvanceSoftware.VBReport8

Imports System.Data

Imports System.Data.OleDb
Imports System.Math

Partial Public Class clsPrintDocment

#Region "クラス定数定義"
#End Region

#Region "変数定義"
#End Region

#Region "プロパティ定義"
#End Region

#Region "コンストラクタ"
#End Region

#Region "変換処理"

#Region "変換メインメソッド"

#End Region

#Region "帳票共通変換メソッド"
#End Region

#End Region

#Region "変換準備処理"

#End Region

#Region "連番からラベルを取得する処理"

#End Region

#Region "印刷者関連"
    ''' <summary>
    ''' Returns an ordered list of label strings for the applicant block, where each position stands
    ''' for one output slot. The no-proxy, no-agent case yields 7 entries, proxy yields 11, agent
    ''' yields 11, and agent with name-only yields 8; prefecture 23 with document 505 adds one more.
    ''' The caller must rely on these positions, so adding or removing an Add call shifts every
    ''' later slot.
    ''' </summary>
    Private Function EditShinseiT(ByVal flgCoPr As Integer, Optional ByVal lngPrefCD As Long = 0, Optional ByVal lngDocCD As Long = 0) As ArrayList
        Dim cnClass As New OleDbConnection
        Dim daClass As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsClass As New DataSet
        Dim dtClass As New DataTable
        Dim dvClass As DataView
        Dim arlRet As New ArrayList
        Dim blnDiffAddress As Boolean
        Dim blnProxy As Boolean = gPrtOption.blnProxyApply
        Dim blnAgent As Boolean = gPrtOption.blnApplyAgent
        Dim blnNMOnly As Boolean = gPrtOption.blnNMOnlyPrt

        ' The company code is concatenated into the SQL. Fill opens and closes the connection
        ' itself, so no explicit Open is needed.
        cnClass.ConnectionString = gstrCon
        strSQL = "SELECT Address1,Address2," _
            & "DiffRegistryAddress1,DiffRegistryAddress2 " _
            & "FROM T_CompanyInfo WHERE CompanyCD = " & gCompanyInfo.lngCompanyCD
        daClass.SelectCommand = New OleDbCommand(strSQL, cnClass)
        dsClass.Clear()
        daClass.Fill(dsClass)
        dtClass = dsClass.Tables(0)
        dvClass = dtClass.DefaultView
        '各届の別住所表示用条件チェック
        If (Nz(dvClass(0).Item("DiffRegistryAddress1"), Nothing) _
            & Nz(dvClass(0).Item("DiffRegistryAddress2"), Nothing)) = String.Empty Then
            blnDiffAddress = False
            ' The global flag is written here as well as the local one, so code run after this
            ' call sees the registry-address choice made from this company row.
            gConfigOption.blnRegistryAddress = False
        Else
            blnDiffAddress = True
            '各届住所を使用する
            gConfigOption.blnRegistryAddress = True
        End If
        Dim strShinseisha As String = String.Empty
        Dim strDaihyou As String = String.Empty
        Dim strAddress As String = String.Empty
        Dim strPhone As String = String.Empty

        ' First pass chooses the labels by the lngPrefCD argument. The lngDocCD select below runs
        ' afterwards and overrides them for the listed documents; for example, lngPrefCD 45 with
        ' lngDocCD 601 ends with "名称", "住所" and "代表者", but keeps the phone label from case 45.
        Select Case lngPrefCD
            Case 4
                strShinseisha = "商号又は名称"
                strAddress = "所在地"
                strDaihyou = "代表者氏名"
            Case 11, 13, 34
                strShinseisha = "商号又は名称"
                strAddress = "所在地"
                strDaihyou = "代表者氏名"
            Case 25
                strShinseisha = "商号または名称"
                strAddress = "所在地"
                strDaihyou = "代表者"
            Case 36
                strShinseisha = "商号又は名称"
                strAddress = "所在地"
                strDaihyou = "代表者名"
            Case 22, 37, 39
                ' An empty strShinseisha still takes a slot in the returned list; it just prints
                ' blank.
                strShinseisha = ""
                strAddress = "所在地"
                strDaihyou = "届出者"
            Case 45
                strShinseisha = "商号又は名称"
                strAddress = "主たる営業所の所在地"
                strDaihyou = "代表者氏名"
                strPhone = "電話番号"
            Case Else
                strShinseisha = ""
                strAddress = ""
                strDaihyou = "申請者"
        End Select
        Select Case lngDocCD
            Case 501, 506, 507
                strShinseisha = ""
                strAddress = ""
                strDaihyou = "届出者"
            Case 601                            '経営状況分析結果申請書
                strShinseisha = "名称"
                strAddress = "住所"
                strDaihyou = "代表者"
            Case 621
                strShinseisha = "商号又は名称"
                strAddress = "住所"
                strDaihyou = "代表者氏名"
            ' Document 505 switches on the global gPrtOption.lngPrefCD rather than the lngPrefCD
            ' argument. Its Case 4 is empty, so for that prefecture the labels from the first
            ' select stay as they were.
            Case 505
                Select Case gPrtOption.lngPrefCD
                    Case 4
                    Case 19
                        strShinseisha = "商号又は名称"
                        strAddress = "主たる営業所の所在地"
                        strDaihyou = "代表者"
                    Case Else
                        strShinseisha = ""
                        strAddress = ""
                        strDaihyou = "届出者"
                End Select
                ' Runs separately from the select above, so prefecture 19 gets both the full
                ' labels and the phone label, while prefecture 3 gets the 届出者 labels plus a phone
                ' label.
                Select Case gPrtOption.lngPrefCD
                    Case 3, 19
                        strPhone = "電話番号"
                End Select
        End Select

        '' 変更申出書・認可申請書の申請者初期出力処理
        '代理人にチェックを入れていない場合の処理
        If blnProxy = False AndAlso blnAgent = False Then
            '申請者
            arlRet.Add(strDaihyou)
            '申請者
            arlRet.Add(strShinseisha)
            ' Only Case Else exists, so every lngDocCD takes this path.
            Select Case lngDocCD
                Case Else                                   '通常の場合
                    '２つ目の住所欄の格納
                    If (blnDiffAddress) Then
                        '支店住所が登録されている場合
                        If Nz(dvClass(0).Item("Address2"), Nothing) <> "" And _
                                Nz(dvClass(0).Item("DiffRegistryAddress2"), Nothing) <> "" Then
                            arlRet.Add("")
                            arlRet.Add(GetTitleAdd("JIJITU", flgCoPr))
                            arlRet.Add("")
                            arlRet.Add("")
                            arlRet.Add(GetTitleAdd("TOUKI", flgCoPr))

                            '新冶支店が登録されていない場合,
                        ElseIf Nz(dvClass(0).Item("Address2"), Nothing) <> "" And _
                                Nz(dvClass(0).Item("DiffRegistryAddress2"), Nothing) = "" Then
                            arlRet.Add("")
                            arlRet.Add(GetTitleAdd("JIJITU", flgCoPr))
                            arlRet.Add("")
                            arlRet.Add(GetTitleAdd("TOUKI", flgCoPr))
                            arlRet.Add("")
                            ''支店住所、各届支店住所双方がない場合
                        ElseIf Nz(dvClass(0).Item("Address2"), Nothing) = "" And _
                                Nz(dvClass(0).Item("DiffRegistryAddress2"), Nothing) = "" Then
                            arlRet.Add(GetTitleAdd("JIJITU", flgCoPr))
                            arlRet.Add("")
                            arlRet.Add(GetTitleAdd("TOUKI", flgCoPr))
                            arlRet.Add("")
                            arlRet.Add("")
                            ''支店住所がなく、各届支店住所が存在する場合
                        ElseIf Nz(dvClass(0).Item("Address2"), Nothing) = "" And _
                                Nz(dvClass(0).Item("DiffRegistryAddress2"), Nothing) <> "" Then
                            arlRet.Add(GetTitleAdd("JIJITU", flgCoPr))
                            arlRet.Add("")
                            arlRet.Add("")
                            arlRet.Add(GetTitleAdd("TOUKI", flgCoPr))
                            arlRet.Add("")
                        End If
                    Else
                        '支店住所が登録されている場合
                        If Nz(dvClass(0).Item("Address2"), Nothing) <> "" Then
                            arlRet.Add("")
                            arlRet.Add(strAddress)
                            arlRet.Add("")
                            arlRet.Add("")
                            arlRet.Add("")
                            '支店住所が登録されていない場合
                        ElseIf Nz(dvClass(0).Item("Address2"), Nothing) = "" Then
                            arlRet.Add(strAddress)
                            arlRet.Add("")
                            arlRet.Add("")
                            arlRet.Add("")
                            arlRet.Add("")
                        End If
                    End If
            End Select
            ''代理人欄にチェックを入れている場合の処理
        ElseIf blnProxy Then
            arlRet.Add("")
            arlRet.Add("上記代理人")
            arlRet.Add("")
            arlRet.Add("")
            ' Phone, representative and company labels come after a blank/title/blank/blank
            ' header, which is the reverse order from the no-proxy layout.
            arlRet.Add(strPhone)
            arlRet.Add(strDaihyou)
            arlRet.Add(strShinseisha)
            If (blnDiffAddress) Then
                arlRet.Add(GetTitleAdd("JIJITU", flgCoPr))
                arlRet.Add("")
                arlRet.Add(GetTitleAdd("TOUKI", flgCoPr))
            Else
                arlRet.Add(strAddress)
                arlRet.Add("")
                ' Only document 601 adds the TOUKI title in the third address slot when no
                ' registry address exists.
                Select Case lngDocCD
                    Case 601        '経営状況分析結果申請書
                        arlRet.Add(GetTitleAdd("TOUKI", flgCoPr))
                    Case Else
                        arlRet.Add("")
                End Select
            End If
            arlRet.Add("")
            ''代行欄にチェックを入れている場合の処理
            ''※それと代理人にチェックを入れていない場合の処理
        ElseIf blnAgent AndAlso blnNMOnly = False Then
            arlRet.Add("")
            ' blnAgentTitlePattern chooses between the 代理人 and 代行者 wording. The 届出 or 申請 prefix
            ' follows whether strDaihyou ended up as "届出者".
            If gConfigOption.blnAgentTitlePattern Then
                If strDaihyou = "届出者" Then
                    arlRet.Add("届出代理人")
                Else
                    arlRet.Add("申請代理人")
                End If
            Else
                If strDaihyou = "届出者" Then
                    arlRet.Add("届出代行者")
                Else
                    arlRet.Add("申請代行者")
                End If
            End If
            arlRet.Add("")
            arlRet.Add("")
            arlRet.Add(strPhone)
            arlRet.Add(strDaihyou)
            arlRet.Add(strShinseisha)
            '各届住所の選択をするか否かの場合分け
            If (blnDiffAddress) Then
                ' Tests the label chosen above, not the company's address data. An empty label, as
                ' for the 届出者 cases, puts the JIJITU title in its place.
                If (strAddress = String.Empty) Then
                    '本社住所が登録されていない場合
                    arlRet.Add(GetTitleAdd("JIJITU", flgCoPr))
                Else
                    arlRet.Add(strAddress)
                End If
                arlRet.Add("")
                arlRet.Add(GetTitleAdd("TOUKI", flgCoPr))
            Else
                arlRet.Add(strAddress)
                arlRet.Add("")
                arlRet.Add("")
            End If
            arlRet.Add("")

            ''代行欄にチェックを入れている場合の処理
            ''代理人にチェックを入れていない場合の処理
            ''代行者のみ表示を行うをチェックしている場合の処理
        ElseIf blnAgent AndAlso blnNMOnly Then

            If gConfigOption.blnAgentTitlePattern Then
                If strDaihyou = "届出者" Then
                    arlRet.Add("届出代理人")
                Else
                    arlRet.Add("申請代理人")
                End If
            Else
                If strDaihyou = "届出者" Then
                    arlRet.Add("届出代行者")
                Else
                    arlRet.Add("申請代行者")
                End If
            End If
            arlRet.Add(strPhone)
            arlRet.Add(strDaihyou)
            arlRet.Add(strShinseisha)
            '各届住所の選択をするか否かの場合分け
            If (blnDiffAddress) Then
                If (strAddress = String.Empty) Then
                    '本社住所が登録されていない場合
                    arlRet.Add(GetTitleAdd("JIJITU", flgCoPr))
                Else
                    arlRet.Add(strAddress)
                End If
                arlRet.Add("")
                arlRet.Add(GetTitleAdd("TOUKI", flgCoPr))
            Else
                arlRet.Add(strAddress)
                arlRet.Add("")
                arlRet.Add("")
            End If
            arlRet.Add("")
        End If

        ' Adds one extra trailing blank slot only for this prefecture/document pair.
        If lngPrefCD = 23 And lngDocCD = 505 Then arlRet.Add("")

        EditShinseiT = arlRet

    End Function

    ''' <summary>
    ''' posStart/posEnd are row numbers and pos1..pos4 are column letters, joined into ranges; for
    ''' example, pos1 "B", posStart "10", pos2 "H" and posEnd "15" give "B10:H15". The user row is
    ''' chosen by gPrtOption.lngUserInfoID and must exist.
    ''' </summary>
    Private Sub FormalityAgent(ByVal posStart As String, ByVal posEnd As String, ByVal pos1 As String, ByVal pos2 As String, ByVal pos3 As String, ByVal pos4 As String)
        Dim cnClass As New OleDbConnection
        Dim daClass As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsClass As New DataSet
        Dim dtClass As New DataTable
        Dim dvClass As DataView
        Dim lngID As Integer

        lngID = gPrtOption.lngUserInfoID
        cnClass.ConnectionString = gstrCon

        strSQL = "select DaihyouNM,Address1,Address2,MemberNo1,DaihyouExecutive,Tel,Fax from T_UserInfo where ID=" & lngID
        daClass.SelectCommand = New OleDbCommand(strSQL, cnClass)
        dsClass.Clear()
        daClass.Fill(dsClass)
        dtClass = dsClass.Tables(0)
        dvClass = dtClass.DefaultView

        '罫線の描画
        XlsReport1.Cell(pos1 & posStart & ":" & pos2 & posEnd).Attr.Box(BoxType.Box, BorderStyle.Hair, xlColor.Black)
        XlsReport1.Cell(pos3 & posStart & ":" & pos3 & posEnd).Attr.LineLeft(BorderStyle.Hair, xlColor.Black)
        XlsReport1.Cell(pos4 & posStart & ":" & pos4 & posEnd).Attr.LineLeft(BorderStyle.Hair, xlColor.Black)
        XlsReport1.Cell(pos1 & posStart & ":" & pos1 & posEnd).Attr.LineLeft(BorderStyle.Hair, xlColor.Black)
        XlsReport1.Cell(pos2 & posStart & ":" & pos2 & posEnd).Attr.LineRight(BorderStyle.Hair, xlColor.Black)

        Dim strShokugyou As String = String.Empty

        ' A DBNull title falls back to the fixed 行政書士 text. Both forms end with a space so the
        ' name that follows stays separated.
        If IsDBNull(dvClass(0).Item("DaihyouExecutive")) Then
            strShokugyou = "行政書士 "
        Else
            strShokugyou = dvClass(0).Item("DaihyouExecutive") & " "
        End If

        ' Fills six named cells: three fixed heading lines, then the address, then title plus
        ' name, then registration number with TEL and FAX.
        XlsReport1.Cell("**手続代行者1").Value = "行政書士法施行規則"
        XlsReport1.Cell("**手続代行者2").Value = "第９条第２項による"
        XlsReport1.Cell("**手続代行者3").Value = "行政書士記名押印欄"
        XlsReport1.Cell("**手続代行者4").Value = Nz(dvClass(0).Item("Address1"), Nothing) & Nz(dvClass(0).Item("Address2"), Nothing)
        XlsReport1.Cell("**手続代行者5").Value = strShokugyou & Nz(dvClass(0).Item("DaihyouNM"), Nothing)
        XlsReport1.Cell("**手続代行者6").Value = "登録第" & Nz(dvClass(0).Item("MemberNo1"), Nothing) & " TEL" & Nz(dvClass(0).Item("Tel"), Nothing) & " FAX" & Nz(dvClass(0).Item("Fax"), Nothing)

    End Sub

#End Region

#Region "第一面以降"

#End Region

#Region "工業専用部関連メソッド"
    ''' <summary>
    ''' Merges two work-type strings position by position after left-padding both to 29 with "0". A
    ''' non-"0" character from strB wins, then strA's, otherwise a space. For example, strA "120"
    ''' and strB "3" give 26 spaces followed by "123". Inputs longer than 29 are not cut by PadLeft,
    ''' but only their first 29 characters are read.
    ''' </summary>
    Private Function CombineIndustry(ByVal strA As String, ByVal strB As String) As String
        Dim strTmpA, strTmpB, strChrA, strChrB As String
        Dim strTmpC As String = ""
        Dim i As Integer
        'もし0が先頭に付いていれば0を付加。
        '今回の場合、データは上位3桁、4桁目からが追加分なので、
        '29桁目に追加する形。
        '文字列長を29桁にする。
        strTmpA = strA.PadLeft(29, "0")
        strTmpB = strB.PadLeft(29, "0")
        For i = 1 To 29
            '一文字ずつ切り出し（工３条項を優先するため、B側文字列に対して抽出する）
            strChrA = Mid(strTmpA, i, 1)
            strChrB = Mid(strTmpB, i, 1)
            '空白でなければ、新しい文字列としてつなげる
            If strChrB <> "0" Then
                strTmpC = strTmpC & strChrB
            Else
                If strChrA <> "0" Then
                    strTmpC = strTmpC & strChrA
                Else
                    strTmpC = strTmpC & " "
                End If
            End If
        Next
        CombineIndustry = strTmpC
    End Function

    ''' <summary>
    ''' Returns True when the two strings differ after both are left-padded to 29 with "0", so "5"
    ''' and "0005" count as unchanged.
    ''' </summary>
    Private Function ChangeCheck(ByVal strA As String, ByVal strB As String) As Boolean
        '文字列長を29桁にする。
        strA = strA.PadLeft(29, "0")
        strB = strB.PadLeft(29, "0")
        If strA = strB Then
            ChangeCheck = False
        Else
            ChangeCheck = True
        End If
    End Function

    '建設業工種の置き換えを行う
    '引数はstrGYOSYUに建設業工種コードstrGSの数だけストリングが結果として返る
    Private Function ReplaceWorkType0123(ByVal strGYOSYU As String, ByVal strGS As String) As String
        ' Loads the whole work-type master once, then filters it in memory for each matching
        ' position.
        Dim cnClass As New OleDbConnection
        Dim daClass As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsClass As New DataSet
        Dim dtClass As New DataTable
        Dim dvClass As DataView

        cnClass.ConnectionString = gstrCon
        strSQL = "select WorkTypeCD,WorkTypeShortNM from T_WorkTypeMst"
        daClass.SelectCommand = New OleDbCommand(strSQL, cnClass)
        dsClass.Clear()
        daClass.Fill(dsClass)
        dtClass = dsClass.Tables(0)
        dvClass = dtClass.DefaultView
        Dim strWorkTypeShortNM As String = String.Empty
        Dim strWorkTypeashNM As String = String.Empty
        Dim i As Integer = 0
        '建設業工種コードがある場合
        For i = 0 To strGYOSYU.Length - 1
            '建設業工種コードが一致する場合
            If Mid(strGYOSYU, i + 1, 1) = strGS Then
                dtClass.DefaultView.RowFilter = "WorkTypeCD=" & IIf(i + 1 = 29, 30, i + 1)
                dvClass = dtClass.DefaultView
                strWorkTypeShortNM = strWorkTypeShortNM & dvClass(0).Item("WorkTypeShortNM")
                ' strWorkTypeShortNM is a running line-length counter. Once a newly appended name
                ' pushes it past 9 characters, a line break follows that name and the counter
                ' restarts. With 2-character names, the break comes after the fifth name (length
                ' 10), so the result can end with a line break.
                If strWorkTypeShortNM.Length <= 9 Then
                    strWorkTypeashNM = strWorkTypeashNM & dvClass(0).Item("WorkTypeShortNM")
                Else
                    'x９文字になったら次行にする
                    strWorkTypeashNM = strWorkTypeashNM & dvClass(0).Item("WorkTypeShortNM") & vbCrLf
                    strWorkTypeShortNM = ""
                End If
            End If
        Next
        ReplaceWorkType0123 = strWorkTypeashNM
    End Function

    '年度毎合計を求める
    '第一引数は動的フィールド名の年度の部分("07"など)
    '第二引数は工業の該当市場
    '第三引数は会社コード
    Private Function GetTotalTable(ByVal strFieldPre As String, ByVal lngIndustry As Long, ByVal lngCompanyCD As Long) As Long
        Dim cnClass As New OleDbConnection
        Dim daClass As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsClass As New DataSet
        Dim dtClass As New DataTable
        Dim dvClass As DataView
        Dim strTarget As String
        Dim strSplit As String = "#"
        Dim strData As Object
        Dim lngRet As Long

        '第三項２，３条は一緒だが違う項目として表現する
        Select Case lngIndustry
            Case 31, 32, 33
                lngIndustry = 5
            Case 34, 35
                lngIndustry = 17
        End Select

        cnClass.ConnectionString = gstrCon
        strSQL = "select * from T_CompanyInfo where CompanyCD=" & lngCompanyCD
        daClass.SelectCommand = New OleDbCommand(strSQL, cnClass)
        dsClass.Clear()
        daClass.Fill(dsClass)
        dtClass = dsClass.Tables(0)
        dvClass = dtClass.DefaultView
        strTarget = Nz(dvClass(0).Item("WorkHistorySum" & strFieldPre), Nothing)

        '履歴がある場合
        If strTarget <> String.Empty Then
            ' The split index is lngIndustry-1, so the stored string needs at least lngIndustry
            ' elements, and that element must convert with CLng.
            strData = Split(strTarget, strSplit, -1, CompareMethod.Text)
            lngRet = CLng(strData(lngIndustry - 1))
        Else
            lngRet = 0
        End If

        GetTotalTable = lngRet

    End Function

    ' 引数は消費税の含まれている/いないと5,8の判定用数値
    ' 消費税及び千円単位の除去処理を含んだ戻しを返す
    Private Function EditUkeoiRan(ByVal opTaxInt As Integer, ByVal opDivide1000 As Boolean, ByVal wkUkeoi As Long) As Decimal
        Dim allTax As Double

        '消費税の有無の確認
        Select Case opTaxInt
            Case 0  ' 「含む」を選択
                allTax = (100.0 / 105.0)
            Case 1  ' 「含まない」を選択
                allTax = 1.0
            Case 2  ' 「加算する」を選択
                allTax = (105.0 / 100.0)
        End Select
        '千円単位かどうか
        Dim allDivide As Double
        If opDivide1000 Then
            allDivide = 0.001
        Else
            allDivide = 1.0
        End If
        '消費税及び千円単位の除去処理
        EditUkeoiRan = CDec(wkUkeoi * allTax * allDivide)
    End Function

    ' H26年度改正に伴う、消費税処理の改修
    Private Function EditUkeoiRan2014(ByVal opTaxInt As Integer, ByVal opDivide1000 As Boolean, ByVal wkUkeoi As Double, Optional ByVal strKanseiDate As String = Nothing) As Decimal
        Dim allDivide As Double

        If gPrtOptionWorkProfile.blnSingleTax = False Then ' 単一消費税率を選択していない場合

            Dim flgTax5_8 As Long
            ' 拡張設定値の取得
            If gConfigOption.blnTaxType Then '５％
                flgTax5_8 = 1
            Else   '８％
                flgTax5_8 = 2
            End If
            ' 消費率が５％パーセントを含む　５％であれば５％の値　０％であれば0が返る
            Dim varRate5 As Double = 0
            ' 消費率が８％パーセントを含む　８％であれば８％の値　０％であれば0が返る
            Dim varRate8 As Double = 0
            Dim wkIntTaxOld As Double = 0
            Dim wkIntTaxNew As Double = 0
            ' Flag 1 splits by months. For example, 1,200,000 over lngAllMonth 12 with lng5Month 4
            ' and lng8Month 8 gives parts of 400,000 and 800,000. A zero lngAllMonth leaves both
            ' parts 0.
            If flgTax5_8 = 1 Then
                If gPrtOptionWorkProfile.lngAllMonth <> 0 Then
                    wkIntTaxOld = wkUkeoi / gPrtOptionWorkProfile.lngAllMonth * gPrtOptionWorkProfile.lng5Month
                    wkIntTaxNew = wkUkeoi / gPrtOptionWorkProfile.lngAllMonth * gPrtOptionWorkProfile.lng8Month
                End If
            Else
                ' Flag 2 splits by the two configured percentages. For example, 40 and 60 give 40%
                ' and 60% of the amount as the two parts.
                varRate5 = gConfigOption.intTaxRate5
                varRate8 = gConfigOption.intTaxRate8
                If varRate5 <> 0 Then varRate5 = varRate5 / 100
                If varRate8 <> 0 Then varRate8 = varRate8 / 100
                wkIntTaxOld = wkUkeoi * varRate5
                wkIntTaxNew = wkUkeoi * varRate8
            End If
            '消費税及び千円単位の除去処理
            If opDivide1000 Then
                allDivide = 0.001
            Else
                allDivide = 1.0
            End If

            ' 新規の消費税増税対応として、内訳の消費税を使って計算する
            Select Case opTaxInt
                ' Continuing the month example, the parts become 400,000×100/105 ≈ 380,952.38 and
                ' 800,000×100/108 ≈ 740,740.74, which sum to about 1,121,693.12 before any
                ' thousand-unit scaling.
                Case 0  ' 「含む」を選択
                    If wkIntTaxOld <> 0 Then wkIntTaxOld = wkIntTaxOld * 100 / 105
                    If wkIntTaxNew <> 0 Then wkIntTaxNew = wkIntTaxNew * 100 / 108
                    If opDivide1000 Then
                        wkIntTaxOld = wkIntTaxOld * allDivide
                        wkIntTaxNew = wkIntTaxNew * allDivide
                        EditUkeoiRan2014 = wkIntTaxOld + wkIntTaxNew
                    Else
                        EditUkeoiRan2014 = wkIntTaxOld + wkIntTaxNew
                    End If
                ' The not-included option ignores the split and returns the whole amount, scaled
                ' only by the unit factor.
                Case 1  ' 「含まない」を選択
                    If opDivide1000 Then
                        EditUkeoiRan2014 = CDec(wkUkeoi * allDivide)
                    Else
                        EditUkeoiRan2014 = wkUkeoi
                    End If
                Case 2  ' 「加算する」を選択
                    If wkIntTaxOld <> 0 Then wkIntTaxOld = wkIntTaxOld * 1.05
                    If wkIntTaxNew <> 0 Then wkIntTaxNew = wkIntTaxNew * 1.08
                    EditUkeoiRan2014 = wkIntTaxOld + wkIntTaxNew
                    If opDivide1000 Then
                        EditUkeoiRan2014 = EditUkeoiRan2014 * allDivide
                    End If
            End Select

        Else

            Dim dTax As Double
            Dim intTax As Long

            ' Rate by completion date. On or after 2014/4/1 gives 108, on or after 1997/4/1
            ' gives 105, and anything earlier gives 103. Parsing and reformatting to yyyy/MM/dd
            ' drops any time of day. strKanseiDate must be a parsable date on this path, because
            ' DateTime.Parse throws on Nothing.
            If DateTime.Compare(CDate(DateTime.Parse(strKanseiDate).ToString("yyyy/MM/dd")), #4/1/2014#) >= 0 Then
                intTax = 108
            ElseIf DateTime.Compare(CDate(DateTime.Parse(strKanseiDate).ToString("yyyy/MM/dd")), #4/1/1997#) >= 0 Then
                intTax = 105
            Else
                intTax = 103
            End If

            ' For example, 1,080,000 with rate 108 and opTaxInt 0 gives 1,000,000, or 1,000 in
            ' thousand units. An opTaxInt outside 0–2 leaves dTax at 0.
            Select Case opTaxInt
                Case 0  ' 「含む」を選択
                    dTax = 100.0 / intTax
                Case 1  ' 「含まない」を選択
                    dTax = 1.0
                Case 2  ' 「加算する」を選択
                    dTax = intTax / 100.0
            End Select
            '千円単位かどうか
            If opDivide1000 Then
                allDivide = 0.001
            Else
                allDivide = 1.0
            End If
            '消費税及び千円単位の除去処理
            EditUkeoiRan2014 = CDec(wkUkeoi * dTax * allDivide)
        End If
    End Function

    ''' <summary>
    ''' Int floors the value before formatting with thousands separators, so 1,234,567.8 prints as
    ''' "1,234,567". Zero becomes empty only when opPrtZero is True.
    ''' </summary>
    Private Function ZeroPrintEdit(ByVal wkUkeoi As Decimal, ByVal opPrtZero As Boolean) As String
        '0円を表示しない場合に、数値が0の場合空白を返す
        If wkUkeoi = 0 AndAlso opPrtZero = True Then
            ZeroPrintEdit = String.Empty
        Else
            ZeroPrintEdit = String.Format("{0:#,##0}", Int(wkUkeoi))
        End If
    End Function

    '工５単価／数量について出力を行う
    '第二引数は単位の再計算を行うかどうか、第三引数は0非表示の有無
    ' 戻り値は処理に出力される値
    ' 各処理で使用される[intEtc]は千円単位でされた値が来る必要がある
    Private Function OutputMoney(ByVal intEtc As Decimal, _
                                ByVal opCalcValue As Integer, _
                                ByVal opEtcPrtZero As Integer) As Decimal?
        ' 設定が千円単位を選択していた場合は、千円単位かどうか
        If opCalcValue = 2 Then
            ' Option 2 divides by 1000 and floors, so 12,345,678 gives 12,345 and anything below
            ' 1000 gives 0.
            OutputMoney = Int(intEtc / 1000)
        Else
            OutputMoney = Int(intEtc)
        End If

        ' 0円を表示しない場合に、数値が0の場合空白を返す
        If opEtcPrtZero = 2 AndAlso OutputMoney = 0 Then
            OutputMoney = Nothing
        End If

    End Function

    '工業専用部　工種名　を対応する略称に置換
    Private Function GsToStr(ByVal strGYOSYU As String) As String
        Dim cnClass As New OleDbConnection
        Dim daClass As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsClass As New DataSet
        Dim dtClass As New DataTable
        Dim dvClass As DataView
        ' ３０番は機械据付の判定に使う
        strGYOSYU = IIf(CDbl(strGYOSYU) = 34, 30, strGYOSYU)
        cnClass.ConnectionString = gstrCon

        strSQL = "Select WorkTypeShortNM From T_WorkTypeMst Where WorkTypeCD=" & Integer.Parse(strGYOSYU)
        daClass.SelectCommand = New OleDbCommand(strSQL, cnClass)
        dsClass.Clear()
        daClass.Fill(dsClass)
        dtClass = dsClass.Tables(0)
        dvClass = dtClass.DefaultView
        ' Each call runs its own query and reads row 0, so the code must exist in the master
        ' table.
        GsToStr = dvClass(0).Item("WorkTypeShortNM")

    End Function

    '建設業工種の置き換えを行う
    '引数はstrGYOSYUに建設業工種コードと区分付加の結果として返る
    Private Function ReplaceWorkType0120(ByVal strGYOSYU As String, Optional ByVal lnglength As Long = 16) As String
        Dim cnClass As New OleDbConnection
        Dim daClass As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim dsClass As New DataSet
        Dim dtClass As New DataTable
        Dim dvClass As DataView
        cnClass.ConnectionString = gstrCon
        strSQL = "select WorkTypeCD,WorkTypeShortNM from T_WorkTypeMst"
        daClass.SelectCommand = New OleDbCommand(strSQL, cnClass)
        dsClass.Clear()
        daClass.Fill(dsClass)
        dtClass = dsClass.Tables(0)
        dvClass = dtClass.DefaultView
        Dim strWorkTypeShortNM As String = String.Empty
        Dim strWorkTypeashNM As String = String.Empty
        Dim i As Integer = 0
        '建設業工種コードがなければ何も返さない
        If strGYOSYU <> "" Then
            ' Walks all 29 positions, using each one whose gMid value is not 0. Because + binds
            ' tighter than &, the filter is position+1, except i 28, which becomes 30, matching
            ' the mapping in ReplaceWorkType0123.
            For i = 0 To 28
                If mdlPublicDefinition.gMid(strGYOSYU, i + 1, 1) <> 0 Then
                    dtClass.DefaultView.RowFilter = "WorkTypeCD=" & IIf(i = 28, 29, i) + 1
                    dvClass = dtClass.DefaultView
                    strWorkTypeShortNM = strWorkTypeShortNM & dvClass(0).Item("WorkTypeShortNM")
                    ' Same wrapping rule as ReplaceWorkType0123, but the threshold is lnglength
                    ' (16 by default) instead of 9.
                    If strWorkTypeShortNM.Length <= lnglength Then
                        strWorkTypeashNM = strWorkTypeashNM & dvClass(0).Item("WorkTypeShortNM")
                    Else
                        strWorkTypeashNM = strWorkTypeashNM & dvClass(0).Item("WorkTypeShortNM") & vbCrLf
                        strWorkTypeShortNM = ""
                    End If
                End If
            Next
        End If
        ReplaceWorkType0120 = strWorkTypeashNM
    End Function

#End Region

#Region "各種データ整形"
    ''' <summary>
    ''' Splits the string into two-character groups separated by spaces. The extra i increment makes
    ''' the loop step by 2.
    ''' </summary>
    Private Function QualiKbnConv(ByVal strFTQK As String) As String
        Dim i As Integer
        Dim res As String
        res = ""
        For i = 1 To strFTQK.Length
            res = res & Mid(strFTQK, i, 2) & " "
            i = i + 1
            ' i reaches 8 only after the fourth group, so there is a single break there and later
            ' groups stay on the second line. For example, "01020304050607" gives "01 02 03 04", a
            ' line break, then "05 06 07". With exactly four groups the result ends in the break,
            ' because Trim removes only spaces.
            If i = 8 Then res = Trim(res) & vbCrLf
        Next
        QualiKbnConv = Trim(res)
    End Function


#End Region

End Class
