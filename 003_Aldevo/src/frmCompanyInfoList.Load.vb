' Loads the client-company list once into the shared DataSet mds with an OleDb query whose order
' comes from the sort combo. It binds the detail text boxes and the grid to that DataSet's first
' table, then refreshes the extra detail fields each time the grid selection changes. The load
' order matters: the sort combo is filled before the query reads its SelectedValue, and the data
' is filled before the bindings and the grid use mds.Tables(0). mblnLoad is set to False only at
' the end of Load, so the kana and sort handlers ignore events raised during setup.
' Set_OriginalDisp keeps the selected company code in gCompanyInfo.lngCompanyCD, and the next Load
' reads it to restore the selection. Set_AllData and Set_Bindings report their own errors and then
' throw CompanyInfoListException, which Load catches to close the form.
Imports System.Data.OleDb
Partial Public Class frmCompanyInfoList
    Inherits System.Windows.Forms.Form

#Region "イベント(画面モード変更・初期化・一覧ボタンダブルクリック・検索）"
    '***************************************************************************
    '* 機能 : 初期処理
    '* 機能説明 : （メニュー画面初期表示時の処理）
    '***************************************************************************
    Private Sub frmCompanyInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ''コンストラクタ相当
            lblVersion.Text = "Ver" & Space(1) & "2019.05.28.2"
            '' アプリケーションクラス初期化（シリアル認証）
            Using cls As clsApplication = New clsApplication
            End Using
            ' This runs before Set_AllData because the query text ends with cmbSort.SelectedValue,
            ' so the combo must already have a value.
            Set_ComboBox_Sort()
            '検索データのセット
            Set_AllData()
            'バインドの設定
            Set_Bindings()
            '一覧の自動生成を止める
            dgvCompanyInfo.AutoGenerateColumns = False
            ' The grid and the bound text boxes use the same DataTable object, so they share one
            ' binding position, and moving the grid row moves the bound fields with it.
            dgvCompanyInfo.DataSource = mds.Tables(0)
            'DatagridViewのソート不許可
            For Each cls As DataGridViewColumn In dgvCompanyInfo.Columns
                ' Row order comes only from the ORDER BY built from cmbSort, so clicking a column
                ' header cannot re-sort the grid.
                cls.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ''個別処理
            If dgvCompanyInfo.RowCount > 0 Then
                '' 選択中の行の取得（前回入力値の保持とする）
                If gCompanyInfo.lngCompanyCD > 0 Then
                    ' Reselects the company shown last time. A code of zero or less falls back to
                    ' the first row.
                    Set_SelectDataGridView(gCompanyInfo.lngCompanyCD)
                Else
                    dgvCompanyInfo.Rows(0).Selected = True
                End If
            End If

            ''　レジストリにサブシリアル情報がある場合は追加を出来ないようにする
            If Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) <> String.Empty Then
                ' A non-empty SubSerial value under the Serial key disables adding. A missing
                ' value returns the String.Empty default, so cmdAdd stays enabled.
                cmdAdd.Enabled = False
            Else
                cmdAdd.Enabled = True
            End If
            ' Cleared last so that selection and click events raised while the controls were being
            ' filled do not start searches.
            mblnLoad = False
        Catch ex As CompanyInfoListException
            ' Set_AllData or Set_Bindings has already shown gErrMsg before throwing this, so the
            ' form only closes here and the error is not reported twice.
            Me.Close()
        Catch ex As Exception
            ' Any other load failure is reported with errStop, and then the form closes.
            gErrMsg("frmCompanyInfoList - frmCompanyInfo_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    '***************************************************************************
    '* 機能 : エンターキー押下
    '* 機能説明 : 
    '***************************************************************************
    Private Sub frmCompanyInfo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter runs a search only when the focused control's direct parent is panSearch. A
            ' control nested deeper inside the panel does not match. In either case the key is
            ' swallowed and replaced by a Tab, so focus moves to the next control.
            If e.KeyCode = Keys.Enter Then
                '検索パネル内であれば検索処理
                If ActiveControl.Parent.Name = panSearch.Name Then
                    Set_SerachData()

                End If
                '' キー制御
                e.Handled = True
                ''カーソル制御
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - frmCompanyInfo_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '***************************************************************************
    '* 機能 : エンターキー押下
    '* 機能説明 : 
    '***************************************************************************
    Private Sub dgvCompanyInfo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCompanyInfo.KeyDown
        Try
            ' KeyData matches only a plain Enter, so Enter with Shift or Ctrl still reaches the
            ' grid. Marking it handled stops the grid from moving to the next row on Enter.
            If e.KeyData = Keys.Enter Then
                '' キー制御
                e.Handled = True
            End If
        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - dgvCompanyInfo_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '***************************************************************************
    '* 機能 : 50音クリック時
    '* 機能説明 : 
    '* 履歴     : 2016/11/18　新規作成
    '***************************************************************************
    Private Sub radS_Kana00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        radS_Kana01.Click, radS_Kana02.Click, radS_Kana03.Click, radS_Kana04.Click, radS_Kana05.Click, _
        radS_Kana11.Click, radS_Kana12.Click, radS_Kana13.Click, radS_Kana14.Click, radS_Kana15.Click, _
        radS_Kana21.Click, radS_Kana22.Click, radS_Kana23.Click, radS_Kana24.Click, radS_Kana25.Click, _
        radS_Kana31.Click, radS_Kana32.Click, radS_Kana33.Click, radS_Kana34.Click, radS_Kana35.Click, _
        radS_Kana41.Click, radS_Kana42.Click, radS_Kana43.Click, radS_Kana44.Click, radS_Kana45.Click, _
        radS_Kana51.Click, radS_Kana52.Click, radS_Kana53.Click, radS_Kana54.Click, radS_Kana55.Click, _
        radS_Kana61.Click, radS_Kana62.Click, radS_Kana63.Click, radS_Kana64.Click, radS_Kana65.Click, _
        radS_Kana71.Click, radS_Kana72.Click, radS_Kana73.Click, radS_Kana74.Click, radS_Kana75.Click, _
        radS_Kana91.Click, radS_Kana81.Click, radS_Kana82.Click, radS_Kana83.Click, radS_Kana84.Click, radS_Kana85.Click, _
        radS_Kana00.Click, radS_Kana111.Click, radS_Kana112.Click, radS_Kana113.Click, radS_Kana114.Click, radS_Kana115.Click, _
        radS_Kana211.Click, radS_Kana212.Click, radS_Kana213.Click, radS_Kana214.Click, radS_Kana215.Click, _
        radS_Kana311.Click, radS_Kana312.Click, radS_Kana313.Click, radS_Kana314.Click, radS_Kana315.Click, _
        radS_Kana511.Click, radS_Kana512.Click, radS_Kana513.Click, radS_Kana514.Click, radS_Kana515.Click, _
        radS_Kana611.Click, radS_Kana612.Click, radS_Kana613.Click, radS_Kana614.Click, radS_Kana615.Click
        '' コンポーネントロード中は動作しない
        If mblnLoad = True Then
            ' One handler serves every kana radio button, so this guard stops searches from firing
            ' while the form is still loading.
            Exit Sub
        End If
        ' sender is late-bound here. Only buttons placed directly in panS_Kana start a search.
        If sender.Parent.Name = panS_Kana.Name Then
            Set_SerachData()
        End If
    End Sub


    '****************************************************************************************
    '* 機能 : 選択データ関連表示処理
    '* 機能説明 : 顧問先情報や、事業所一覧、スタッフ一覧を更新する
    '* 引数     :
    '* 戻り値   :
    '* 履歴 　  : 2017/09/06 新規作成
    '****************************************************************************************
    Private Sub dgvCompanyInfo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCompanyInfo.SelectionChanged
        ' Each selection change, including ones made during load, rebuilds the fields that are not
        ' bound directly to the table.
        Set_OriginalDisp()
    End Sub

    '****************************************************************************************
    '* 機能 : 顧問先詳細画面遷移
    '* 機能説明 : 選択中の顧問先のメニュー画面に遷移する
    '* 引数     :
    '* 戻り値   :
    '* 履歴 　  : 2017/09/05 新規作成
    '****************************************************************************************
    Private Sub dgvCompanyInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCompanyInfo.DoubleClick
        '' 事務所詳細の表示
        Go_FormMenu()
    End Sub
    '***************************************************************************
    '* 機能 : コンボボックスのイベントを追加
    '* 機能説明 : 並び順を変えた時の検索処理
    '* 引数 : (I/ )sender セットされたコンボボックスデータ
    '*  : (I/ )e イベントデータ
    '* 戻り値 : 
    '* 履歴 : 2016/07/29 新規作成
    '***************************************************************************
    Private Sub cmbSort_SelectedIndexChanged(ByVal sender As Object _
        , ByVal e As System.EventArgs) Handles cmbSort.SelectedIndexChanged

        ' ロード中は動作しない
        If mblnLoad = True Then
            Exit Sub
        End If
        '' 検索処理
        Set_SerachData()

    End Sub
    '***************************************************************************
    '* 機能 : 検索条件クリアボタン押下時
    '* 機能説明 : 検索パネル中をテキストボックスをクリアして再検索
    '* 引数 : (I/ )sender オブジェクト
    '*  : (I/ )e イベントデータ
    '* 戻り値 : なし
    '* 履歴 : 2016/07/31 新規作成
    '***************************************************************************
    Private Sub cmdSearchClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdSearchClear.Click
        Try
            '全コントロールを検索
            For Each ctrl As Object In panSearch.Controls
                ' Only controls with a non-empty Tag are cleared. A Tag of Nothing compares equal
                ' to String.Empty in VB, so untagged controls such as labels keep their text.
                If ctrl.Tag <> String.Empty Then
                    ctrl.text = String.Empty
                End If
            Next
            '' 検索処理
            Set_SerachData()

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - cmdSearchClear_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '****************************************************************************************
    '* 機能 : 一覧画面を閉じるボタン押下
    '* 機能説明 : 一覧画面を閉じて、タイトルに戻る
    '* 引数     :
    '* 戻り値   :
    '* 履歴 　  : 2016/07/23 新規作成
    '****************************************************************************************
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form is hidden first, then closed, then disposed explicitly.
        Me.Hide()
        Me.Close()
        MyBase.Dispose()
    End Sub
#End Region

#Region "関数（検索時取得・ソート順セット・ボタン可否）"


    '****************************************************************************************
    '* 機能 : クエリ実行
    '* 機能説明 : DataSetを作成する
    '* 引数     : 
    '* 戻り値   : 
    '* 履歴     : 2016/07/28 新規作成
    '****************************************************************************************
    Private Sub Set_AllData()

        ' Created outside the Try so that the Finally block can dispose both objects on success or
        ' failure.
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter

        Try
            cn.ConnectionString = gstrCon
            '' データアダプタを作成する SelectCommandを代入

            da.SelectCommand = New OleDbCommand(mstrCpmpanyInfoSQL & mstrCpmpanyInfoOrderby & cmbSort.SelectedValue, cn)

            '' データセットにデータを設定する
            da.Fill(mds)

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            ' Rethrown as CompanyInfoListException so that Load closes the form without showing a
            ' second message.
            Throw New CompanyInfoListException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub
    '****************************************************************************************
    '* 機能 : コントロールバインドソース設定
    '* 機能説明 : DataSetのデータをコントロールに設定する
    '* 引数     : 
    '* 戻り値   : 
    '* 履歴     : 2016/07/07 新規作成
    '****************************************************************************************
    Private Sub Set_Bindings()
        Try
            ' With an empty result no bindings are added, and the detail text boxes stay unbound
            ' and blank.
            If mds.Tables(0).Rows.Count > 0 Then
                '* 顧問先情報関連
                txtCompanyCD.DataBindings.Add("Text", mds.Tables(0), "CompanyCD")
                txtTRNKana.DataBindings.Add("Text", mds.Tables(0), "TRNKana")
                txtShortNM_TRN.DataBindings.Add("Text", mds.Tables(0), "TRN")
                txtDaihyouNM.DataBindings.Add("Text", mds.Tables(0), "DaihyouNM")
                txtZipCD.DataBindings.Add("Text", mds.Tables(0), "ZipCD")
                txtAddress1.DataBindings.Add("Text", mds.Tables(0), "Address1")
                txtAddress2.DataBindings.Add("Text", mds.Tables(0), "Address2")
                txtTEL.DataBindings.Add("Text", mds.Tables(0), "TEL")
                txtFAX.DataBindings.Add("Text", mds.Tables(0), "FAX")
                ' The format set by the Add call is replaced with "MM月dd日", so a closing date of 5
                ' March shows as 03月05日. DataSourceUpdateMode.Never keeps edits in the box from
                ' being written back to the table.
                txtKessanDate.DataBindings.Add("Text", mds.Tables(0), "KessanDate", True, DataSourceUpdateMode.Never, Nothing, "M").FormatString = "MM月dd日"
                ' N0 adds thousands separators and drops decimals, so 10000000 shows as
                ' 10,000,000.
                txtShihonkin.DataBindings.Add("Text", mds.Tables(0), "Shihonkin", True, DataSourceUpdateMode.Never, Nothing, "N0")

            End If
        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New CompanyInfoListException
        End Try
    End Sub
    '****************************************************************************
    '* 機能 : 選択中の事務所の情報を表示
    '* 機能説明 : 
    '*  :  
    '* 戻り値 : 
    '* 履歴 : 2016/07/07 新規作成

    '****************************************************************************
    Private Sub Set_OriginalDisp()
        Try
            ' Mono's grid raises SelectionChanged while a refill has rows but no current row yet.
            If dgvCompanyInfo.CurrentRow IsNot Nothing Then
                ''初期再表示の場合の処理
                Dim drs As DataRow() = mds.Tables(0).Select("CompanyCD = " & dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value)
                Dim dv As New DataView

                ''　選択行の顧問先CDを保持
                gCompanyInfo.lngCompanyCD = drs(0)("CompanyCD")

                ''　資本金の単位表示設定
                If Not (IsDBNull(drs(0)("CurUnit"))) Then
                    ' _Sen gives a thousand-yen label, _En gives a yen label, and any other value
                    ' falls back to thousand yen. A DBNull unit leaves the label as it was.
                    If drs(0)("CurUnit") = clsCommon.enmCurUnit._Sen Then
                        lblShihonkin.Text = "資本金(千円)"
                    ElseIf drs(0)("CurUnit") = clsCommon.enmCurUnit._En Then
                        lblShihonkin.Text = "資本金(円)"
                    Else
                        lblShihonkin.Text = "資本金(千円)"
                    End If
                End If

                ''　閉鎖状況の設定
                If Not (IsDBNull(drs(0)("ClosedFlg"))) Then
                    ' A DBNull flag is treated as open, so the closed marker is hidden.
                    lblOfficeClose.Visible = drs(0)("ClosedFlg")
                Else
                    lblOfficeClose.Visible = False
                End If

                ''　法人個人区分の設定
                If Not (IsDBNull(drs(0)("CorporatePrivate"))) Then
                    txtCorporatePrivate.Text = mclsCP.getCorporatePrivateName(drs(0)("CorporatePrivate"))
                End If

                ''　免許資格の設定
                If Not (IsDBNull(drs(0)("LicenseHoldersCD"))) Then
                    txtLicenseHolders.Text = mclsCP.getLicenseHolders(drs(0)("LicenseHoldersCD"), False)
                End If

                ''　免許登録番号の設定
                If IsDBNull(drs(0)("LicenseNumber1")) And IsDBNull(drs(0)("LicenseNumber2")) And IsDBNull(drs(0)("LicenseNumber3")) Then
                Else
                    ' The helper runs when at least one of the three parts is present, and it
                    ' always receives all three parts together with 4.
                    txtLicenseNumber.Text = mclsCP.getLicenseNumber(drs(0)("LicenseNumber1"), drs(0)("LicenseNumber2"), drs(0)("LicenseNumber3"), 4)
                End If
                ''　期限の開始と終了の設定
                If Not (IsDBNull(drs(0)("ExpirationDate"))) Then
                    txtExpirationDateFrom.Text = mclsCP.DatetoJpDateStr(drs(0)("ExpirationDate"))

                    ' The end of the period is the start plus EXPIRATION_DATE_INTERVAL years,
                    ' minus one day. A period starting on the 1st of a month therefore ends on the
                    ' last day of the previous month that many years later.
                    Dim dtExpirationDate As DateTime = CType(drs(0)("ExpirationDate"), DateTime)
                    dtExpirationDate = dtExpirationDate.AddYears(EXPIRATION_DATE_INTERVAL)
                    dtExpirationDate = dtExpirationDate.AddDays(-1)
                    txtExpirationDateTo.Text = mclsCP.DatetoJpDateStr(dtExpirationDate)
                Else
                    txtExpirationDateFrom.Text = ""
                    txtExpirationDateTo.Text = ""
                End If
                Using cls As clsApplication = New clsApplication

                    ' When the first office row has CentralOfficeFlg set, its non-null address and
                    ' phone values overwrite the values that came from the table binding.
                    dv = cls.GetOfficeInfoData(drs(0)("CompanyCD"))
                    ''　取得できた場合
                    If dv.Count <> 0 Then
                        ''　翌事務所のセット
                        If dv(0)("CentralOfficeFlg") Then
                            ''　郵便番号の設定
                            If Not (IsDBNull(dv(0)("ZipCD"))) Then
                                txtZipCD.Text = dv(0)("ZipCD")
                            End If

                            ''　住所1の設定
                            If Not (IsDBNull(dv(0)("Address1"))) Then
                                txtAddress1.Text = dv(0)("Address1")
                            End If

                            ''　住所2の設定
                            If Not (IsDBNull(dv(0)("Address2"))) Then
                                txtAddress2.Text = dv(0)("Address2")
                            End If

                            ''　電話番号の設定
                            If Not (IsDBNull(dv(0)("Tel"))) Then
                                txtTEL.Text = dv(0)("Tel")
                            End If

                            ''　FAX番号の設定
                            If Not (IsDBNull(dv(0)("Fax"))) Then
                                txtFAX.Text = dv(0)("Fax")
                            End If
                        End If
                    End If
                    ''　法人代表者の設定
                    Dim dvApplicant As DataView = cls.GetApplicantData(drs(0)("CompanyCD"), False)
                    ''　取得できた場合
                    If dvApplicant.Count <> 0 Then

                        ''　代表者フラグがtrueならば
                        If dvApplicant(0)("ApplicantFlag") Then

                            ''　氏名がnullでなければ
                            If Not (IsDBNull(dvApplicant(0)("NM"))) Then
                                txtDaihyouNM.Text = dvApplicant(0)("NM")
                            End If
                        End If
                    End If
                End Using
            Else
                ''不明

            End If
        Catch ex As Exception
            ' errResumeNext reports the error and keeps the form open, because this method runs on
            ' every selection change.
            gErrMsg("frmCompanyInfoList - SetCorporate_TRN", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub


#End Region


End Class
