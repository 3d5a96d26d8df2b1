''' <summary>
''' Modal search dialog that lists staff of one company, filtered by the search panel, so the caller
''' can pick one. The caller sets FormInfo and CompanyCDInfo before showing the form. Load runs
''' Set_SerachData and binds the grid to the first table of mds. The search and clear buttons refill
''' that same table in place. Double-click or the decide button calls Go_Next, which either opens
''' frmAddStaff for editing or stores the chosen row in mdr, depending on the form mode, and then
''' closes the dialog.
''' </summary>
Public Class frmAddStaffSearch

    ''' <summary>
    ''' 職員管理マスターの選択された行の職員情報。呼び出し元の画面で利用するためのプロパティ
    ''' </summary>
    ''' <value></value>
    Public ReadOnly Property drStaffMstInfo() As DataRow
        Get
            ' Holds a row only after Go_Next ran in the _NewModFullTimeEngineerSub,
            ' _NewModNationalQualiSub or _None mode; in every other case, including cancel, it
            ' returns Nothing.
            drStaffMstInfo = Me.mdr
        End Get
    End Property
    ''' <summary>
    ''' フォーム情報。フォームでのイベントによって処理を分けるために必要
    ''' </summary>
    ''' <value>フォーム情報</value>
    Public WriteOnly Property FormInfo() As clsCommon.enmForm
        Set(ByVal value As clsCommon.enmForm)
            ' Must be set before the form loads, because Load and Go_Next both branch on mintForm;
            ' if left unset it stays _None.
            mintForm = value
        End Set
    End Property

    ''' <summary>
    ''' 所属会社コード。
    ''' </summary>
    ''' <value>所属会社コード</value>
    Public WriteOnly Property CompanyCDInfo() As Long
        Set(ByVal value As Long)
            ' Bound to the only fixed placeholder of the query; if it is not set before Load, the
            ' search runs with company code 0.
            mlngCompanyCD = value
        End Set
    End Property

    ''' <summary>
    ''' 選択された職員コード。
    ''' </summary>
    ''' <value></value>
    Public ReadOnly Property StaffCDInfo() As Long
        Get
            ' Filled only in the _CompanyInfo_StaffMst branch of Go_Next; in other modes it stays
            ' 0.
            StaffCDInfo = mlngStaffCD
        End Get
    End Property

    ''' <summary>
    ''' キャンセル（戻る）ボタンを押下されたか？
    ''' </summary>
    ''' <value></value>
    Public ReadOnly Property IsCancel() As Boolean
        Get
            ' True only after the close button; closing through Go_Next or the window frame leaves
            ' it False.
            IsCancel = mblnCancel
        End Get
    End Property

    ''' <summary>
    ''' 職員情報の検索で発生した例外
    ''' </summary>
    ''' <remarks></remarks>
    Private Class StaffMstSearchException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, _
                       ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' 共通処理クラス
    ''' </summary>
    ''' <remarks></remarks>
    Private mclsCP As New clsCommonProc

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <remarks></remarks>
    Dim mds As New DataSet

    ''' <summary>
    ''' 検索SQL
    ''' </summary>
    ''' <remarks></remarks>
    Dim mstrSQL As String = "SELECT TB_StaffMst.*, " & _
                            "CASE WHEN TB_StaffMst.FullTimeFlg=0 THEN '非常勤' " & _
                            "ELSE '常勤' " & _
                            "END AS FullTimeNm, " & _
                            "TB_OfficeMst.OfficeNM " & _
                            "FROM TB_StaffMst " & _
                            "LEFT JOIN TB_OfficeMst ON TB_StaffMst.OfficeCD = TB_OfficeMst.OfficeCD " & _
                                                    "AND TB_StaffMst.BelongCompanyCD = TB_OfficeMst.BelongCompanyCD " & _
                            "WHERE TB_StaffMst.StaffCD > 0 AND TB_StaffMst.BelongCompanyCD = ? "

    ''' <summary>
    ''' ソート
    ''' </summary>
    ''' <remarks></remarks>
    Private mstrOrderby As String = " ORDER BY TB_StaffMst.StaffCD"
    ''' <summary>
    ''' 検索結果数の表示用
    ''' </summary>
    ''' <remarks></remarks>
    Private mstrSerchResultCountInfo = "検索結果：{0}件のデータが見つかりました。"
    ''' <summary>
    ''' 表示データを保持。戻り値として返却
    ''' </summary>
    ''' <remarks></remarks>
    Private mdr As DataRow
    ''' <summary>
    ''' 画面の状態（新規登録、編集）
    ''' </summary>
    ''' <remarks></remarks>
    Dim mintForm As clsCommon.enmForm = clsCommon.enmForm._None
    ''' <summary>
    ''' 所属会社。
    ''' </summary>
    ''' <remarks></remarks>
    Private mlngCompanyCD As Long

    ''' <summary>
    ''' 選択された職員コード。
    ''' </summary>
    ''' <remarks></remarks>
    Private mlngStaffCD As Long

    ''' <summary>
    ''' キャンセルボタンを押下されたか？
    ''' </summary>
    ''' <remarks></remarks>
    Private mblnCancel As Boolean = False

#Region "イベント"

    ''' <summary>
    ''' 読み込み時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAddStaffSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' エンジニア検索時は申請区分で検索する
            If Me.mintForm = clsCommon.enmForm._CompanyInfo_StaffMstEngineer Or Me.mintForm = clsCommon.enmForm._StaffMstEngineerLedger Then
                ' In the engineer modes the applicant filter is forced on and disabled, so the
                ' clear button, which skips disabled checkboxes, cannot untick it.
                chkS_ApplicantFlag.Checked = True
                chkS_ApplicantFlag.Enabled = False
            End If

            ' データをセット
            Call Set_SerachData()

            ' Only the columns defined on the grid itself are shown; none are generated from the
            ' query result.
            dgvList.AutoGenerateColumns = False
            ' If the fill in Set_SerachData failed, the dataset has no table yet, so this indexer
            ' throws and the general handler below reports the error and closes the form.
            dgvList.DataSource = mds.Tables(0)

            For Each dgvcolumn As DataGridViewColumn In Me.dgvList.Columns
                ' With sorting turned off, clicking a header cannot reorder rows, so the grid
                ' keeps the StaffCD order from mstrOrderby.
                dgvcolumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' 一行目にカーソル
            If dgvList.RowCount > 0 Then
                ' Set_SerachData already selects row 0, but on first load it ran before the grid
                ' was bound, so the selection is repeated here.
                dgvList.Rows(0).Selected = True
            End If

        Catch ex As StaffMstSearchException
            ' This exception type closes the form without calling gErrMsg, unlike the general
            ' handler.
            Me.Close()
            Exit Sub
        Catch ex As Exception
            gErrMsg("frmAddStaffSearch - frmAddStaffSearch_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' キーダウン時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAddStaffSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' Enter is turned into Tab so focus moves to the next control instead of
                ' triggering a button.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmAddStaffSearch - frmAddStaffSearch_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 日付入力補助ダイアログ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DateBuilder_Click(sender As System.Object, e As System.EventArgs) Handles txtS_Birthday.Click
        Try
            ' Opens the date helper in month-year mode on the birthday text box, writing a
            ' Japanese-era date string back into it.
            mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum.MonthYearMode, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
        Catch ex As Exception
            gErrMsg("frmAddStaffSearch - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' スペースキー入力時、日付入力ダイアログ表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DateBuilder_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtS_Birthday.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                e.Handled = True
                ' SuppressKeyPress stops the space from also being typed into the text box.
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum.MonthYearMode, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
        Catch ex As Exception
            gErrMsg("frmAddStaffSearch - DateBuilder_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 生年月日。入力チェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtS_Birthday_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtS_Birthday.Validating
        ' An empty birthday passes validation, so the field can be left blank and adds no filter.
        If sender.text = String.Empty Then
            Exit Sub
        End If

        If Not mclsCP.JpDateStrCheck_ResultBoolean(sender.Text) Then
            ' An unparsable Japanese date string cancels validation, keeping focus in the box
            ' until it is corrected or cleared.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' 職員一覧。ダブルクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        ' エンター処理
        Call Go_Next()
    End Sub

    ''' <summary>
    ''' 検索ボタン。クリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Reruns the query with the current panel values; the grid stays bound because the same
        ' table is refilled.
        Call Set_SerachData()
    End Sub

    ''' <summary>
    ''' 条件クリアボタン。クリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSearchClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearchClear.Click
        Try
            For Each ctl In panSearch.Controls
                ' Only tagged controls are reset, matching the tag-driven filter built in
                ' Set_SerachData; untagged controls keep their values.
                If ctl.Tag <> String.Empty Then
                    If TypeOf ctl Is TextBox Then
                        ctl.text = String.Empty
                    ElseIf TypeOf ctl Is CheckBox Then
                        If ctl.Enabled Then
                            ctl.Checked = False
                        End If
                    End If
                End If
            Next

            ' 生年月日
            txtS_Birthday.Text = String.Empty
            ' The birthday box is cleared explicitly because its filter is added separately in
            ' Set_SerachData.
            Call Set_SerachData()
        Catch ex As Exception
            gErrMsg("frmAddStaffSearch - cmdSearchClear_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 決定ボタン。クリック時（元の画面に戻る）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' エンター処理
        Call Go_Next()
    End Sub

    ''' <summary>
    ''' 戻るボタン。クリック時（何もせず元の画面に戻る）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The flag is set before closing so the caller can tell a cancel from a selection.
        Me.mblnCancel = True
        Me.Close()
    End Sub
#End Region

#Region "独自関数"
    ''' <summary>
    ''' 検索ボタン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_SerachData()
        Dim Con As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim param As OleDb.OleDbParameter

        Dim strMsgTitle As String = String.Empty

        Try
            ' 接続設定
            Con.ConnectionString = gstrCon
            ' OleDb placeholders are positional, so parameters must be added in the same order as
            ' their question marks appear: company first, then panel filters, then birthday. The
            ' parameter names do not affect binding.
            da.SelectCommand = New OleDb.OleDbCommand(mstrSQL, Con)
            ' パラメータ設定
            param = New OleDb.OleDbParameter("@BelongCompanyCD", Me.mlngCompanyCD)
            da.SelectCommand.Parameters.Add(param)
            ' 単項目 - START
            mclsCP.Set_SearchWhereTextParameter_UseTag(panSearch, da, "")
            ' 単項目 - END
            ' 以下の処理は社員検索でのみ。

            ' 生年月日。日付変換して検索

            If mclsCP.JpDateStrCheck_ResultBoolean(txtS_Birthday.Text) Then
                ' Added only when the text is a valid Japanese date; empty or invalid input adds
                ' no birthday condition.
                da.SelectCommand.CommandText &= " AND Birthday =?"
                ' The date is passed as an eight-digit year-month-day string formatted with the
                ' invariant culture, so the text does not depend on the user's calendar settings.
                param = New OleDb.OleDbParameter("@Birthday", mclsCP.JpDateStrtoDate(txtS_Birthday.Text).ToString("yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo))
                da.SelectCommand.Parameters.Add(param)
            End If

            ' ORDER BY must come last, after every appended WHERE condition, because the command
            ' text is built by concatenation.
            da.SelectCommand.CommandText &= mstrOrderby
            ' Clear removes rows but keeps the table, so the grid's DataSource stays the same
            ' object; Fill then refills it in place.
            mds.Clear()
            da.Fill(mds)
            ' With 12 rows found, the label reads 検索結果：12件のデータが見つかりました。
            lblCountInfo.Text = String.Format(mstrSerchResultCountInfo, mds.Tables(0).Rows.Count)
            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = True
                ' Moves the current cell to row 0 in the same column, so Go_Next's CurrentRow
                ' matches the highlighted first row.
                Me.dgvList.CurrentCell = dgvList(Me.dgvList.CurrentCell.ColumnIndex, 0)
            End If
        Catch ex As Exception
            gErrMsg("frmAddStaffSearch - Set_SerachData", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            ' The connection and adapter are disposed on both success and failure; Fill opens and
            ' closes the connection itself.
            Con.Dispose()
            da.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' エンター処理
    ''' </summary>
    ''' <remarks>表示内容を返却するためのデータテーブルをデータセットに設定し、前画面に戻る。
    ''' 選択行がない場合は表示内容はなし。</remarks>
    Private Sub Go_Next()
        Dim selectedDr() As DataRow
        Dim frmStaffMst As frmAddStaff
        Try
            ' 選択行がない場合、なし。
            If dgvList.RowCount < 1 Then
                ' With no rows the method returns without closing, so the dialog stays open.
                Exit Sub
            End If
            If Me.mintForm = clsCommon.enmForm._CompanyInfo_StaffMst Then
                ' In staff-master mode the current row's staff is opened for editing in a modal
                ' frmAddStaff with the same company; this dialog closes only after that form is
                ' dismissed.
                frmStaffMst = New frmAddStaff
                Me.mlngStaffCD = CLng(dgvList.CurrentRow.Cells("StaffCD").Value)
                frmStaffMst.StaffCDInfo = Me.mlngStaffCD
                frmStaffMst.btnEvent = clsCommon.enmBtnEvent._Edit
                frmStaffMst.CompanyCDInfo = Me.mlngCompanyCD
                frmStaffMst.ShowDialog()
                frmStaffMst.Dispose()
            ElseIf Me.mintForm = clsCommon.enmForm._CompanyInfo_StaffMstEngineer Then
                'Do Nothing
            ElseIf Me.mintForm = clsCommon.enmForm._CompanyInfo_StaffMstEngineer Or Me.mintForm = clsCommon.enmForm._StaffMstEngineerLedger Then
                'Do Nothing
            ElseIf Me.mintForm = clsCommon.enmForm._NewModFullTimeEngineerSub Or Me.mintForm = clsCommon.enmForm._NewModNationalQualiSub Or Me.mintForm = clsCommon.enmForm._None Then
                ' The filter text is built from the cell value, for example StaffCD = 105; the
                ' first matching row is kept as the result row.
                selectedDr = Me.mds.Tables(0).Select("StaffCD = " & dgvList.CurrentRow.Cells("StaffCD").Value)
                mdr = selectedDr(0)
            End If

            ' Reached after every branch, including the engineer modes that store nothing, so the
            ' form closes with mblnCancel still False.
            Me.Close()

        Catch ex As Exception
            ' Errors are reported and the dialog stays open, because the exception skips the Close
            ' call.
            gErrMsg("frmAddStaffSearch - Go_Next", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try


    End Sub

#End Region



End Class
