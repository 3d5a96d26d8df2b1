' Shows the bug-report rows from TB_BUG_REPORT in a read-only grid and lets the user add, edit or
' delete them. Every path refills one shared DataSet with the same query, and that DataSet's first
' table stays bound to the grid. Add and edit hide this list and open the detail form modally.
' They then reload the list and reselect the ID the detail form hands back. Delete runs a
' parameterised DELETE in a transaction, then reloads and selects the first row.
Imports System.Data
Imports System.Data.OleDb

Public Class frmPrintRequestList
    '/// <summary>
    '/// ＳＱＬ（印刷依頼管理）
    '/// </summary>
    Dim mstrPrintRequestSQL As String = "SELECT TB_BUG_REPORT.* " &
                                         "From TB_BUG_REPORT " &
                                         "WHERE TB_BUG_REPORT.BUG_ID > 0"
    ''' <summary>
    ''' Created once and reused for every reload, so the grid's DataSource can stay bound to its
    ''' first table across refills.
    ''' </summary>
    Dim mdsPrintRequst As New DataSet           '/// <remarks>データセット（印刷依頼管理）</remarks>
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase


    '/// <summary>
    '/// フォームロード
    '/// </summary>
    Private Sub frmPrintRequestList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The instance is created and disposed at once with no members used, so only its
            ' constructor and Dispose run here.
            Using cls As New clsApplication
            End Using

            '/// <summary>
            '/// 印刷依頼ページセット処理
            '/// </summary>
            Set_PrintRequestPage()

        Catch ex As Exception
            '/// <summary>エラーメッセージを表示後、閉じる</summary>
            Call gErrMsg("frmPrintRequestList - frmPrintRequestList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            ' After a load error the form closes rather than show an empty list.
            Me.Close()
        End Try
    End Sub

    '/// <summary>
    '/// 印刷依頼ページセット処理
    '/// </summary>
    Private Sub Set_PrintRequestPage()
        Try
            '/// <summary>印刷依頼ページ項目を読み込む</summary>
            Set_AllData_PrintRequest()
            ' Only the columns defined on the grid are shown; they pick their values from the
            ' table by their own bound property names.
            Me.dgvPrintRequest.AutoGenerateColumns = False
            ' Fill creates this table on its first run; if that load failed, this line throws and
            ' the catch below reports it.
            Me.dgvPrintRequest.DataSource = mdsPrintRequst.Tables(0)
            If Me.dgvPrintRequest.RowCount > 0 Then
                Me.dgvPrintRequest.Rows(0).Selected = True

            End If

            '/// <summary>並び替え機能を使用不可</summary>
            For Each col As DataGridViewColumn In Me.dgvPrintRequest.Columns
                ' Sorting is turned off so the visible order stays the query's order and row 0
                ' means the first row returned.
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Call gErrMsg("frmPrintRequest - Set_PrintRequestPage", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    '/// <summary>
    '/// 印刷依頼ページ項目を読み込む
    '/// </summary>
    Private Sub Set_AllData_PrintRequest()
        ' No explicit Open is needed, because Fill opens a closed connection itself and closes it
        ' again afterwards.
        Dim dbconn As New OleDbConnection
        Dim adp As New OleDbDataAdapter
        Try
            '/// <summary>DB接続</summary>
            dbconn.ConnectionString = gstrCon

            '/// <summary>SQL生成</summary>
            adp.SelectCommand = New OleDb.OleDbCommand( _
                                        mstrPrintRequestSQL, dbconn)

            '/// <summary>データセットをクリア</summary>
            mdsPrintRequst.Clear()

            '/// <summary>印刷依頼管理データセットに設定</summary>
            adp.Fill(mdsPrintRequst)

        Catch ex As Exception
            Call gErrMsg("frmPrintRequest - Set_AllData_PrintRequest", ex.StackTrace, enmErrMsg.errStop, "")
        Finally
            ' Both objects are released whether the fill succeeded or failed.
            dbconn.Dispose()
            adp.Dispose()
        End Try
    End Sub

    '/// <summary>
    '/// クローズボタン
    '/// </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()

        Catch ex As Exception
            Call gErrMsg("frmPrintRequest - cmdClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    '/// <summary>
    '/// 新規作成ボタン
    '/// </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Hide, then ShowDialog inside Go_FormPrintRequest, means Show runs only after the detail
        ' form has closed.
        Dim intBtnEvent As clsCommon.enmBtnEvent

        '/// <summary>画面を非表示</summary>
        Me.Hide()

        '/// <summary>ボタンイベントに新規を設定</summary>
        intBtnEvent = clsCommon.enmBtnEvent._Add

        '/// <summary>詳細画面を開く</summary>
        Call Go_FormPrintRequest(intBtnEvent)

        '/// <summary>画面を表示</summary>
        Me.Show()
    End Sub

    '/// <summary>
    '/// 編集ボタン
    '/// </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Editing needs a current row to take BUG_ID from, so an empty grid does nothing.
        If Me.dgvPrintRequest.RowCount > 0 Then
            Dim intBtnEvent As clsCommon.enmBtnEvent

            '/// <summary>画面を非表示</summary>
            Me.Hide()

            '/// <summary>ボタンイベントに編集を設定</summary>
            intBtnEvent = clsCommon.enmBtnEvent._Edit

            '/// <summary>詳細画面を開く</summary>
            Call Go_FormPrintRequest(intBtnEvent)

            '/// <summary>画面を表示</summary>
            Me.Show()
        End If
    End Sub

    '/// <summary>
    '/// 削除ボタン
    '/// </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim lngBugID As Long

        '/// <summary>印刷依頼管理情報のDB接続パラメータ</summary>
        Dim dbcomS As New OleDbCommand
        Dim dbcomI As New OleDbCommand
        Dim dbconn As New OleDbConnection
        Dim dbparam As OleDbParameter
        Dim strSql As String = String.Empty
        Dim dbtran As OleDbTransaction = Nothing
        Dim intReturn As Integer
        Dim adp As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dsCode As New DataSet


        ' With no rows there is no CurrentRow to read, so the method leaves before touching the
        ' database.
        If Me.dgvPrintRequest.RowCount < 1 Then Exit Sub

        ' The ID is read before the confirmation prompt; answering no exits with nothing changed
        ' and no reload.
        lngBugID = CLng(Me.dgvPrintRequest.CurrentRow.Cells("BUG_ID").Value)

        '/// <summary>処理を続けるか問い合わせ</summary>
        If Not gMsgbox(enmMsgbox.msgQuestion, "データを削除しますか?" & vbNewLine & gstrDelete, "") Then
            Exit Sub
        End If

        Try
            '/// <summary>DB接続</summary>
            dbconn.ConnectionString = gstrCon
            ' BeginTransaction throws unless the connection is open, so this call must leave it
            ' open.
            Call mclsDB.dbConnect(dbconn)

            '/// <summary>トランザクションスタート</summary>
            dbtran = dbconn.BeginTransaction()

            '/// <summary>DELETE文組み立て
            strSql = "DELETE " &
                        "FROM TB_BUG_REPORT " &
                        "WHERE BUG_ID = ?"
            ' OLE DB binds ? placeholders by position, so the parameter name below is not used for
            ' matching; only its order counts.
            dbcomS.CommandText = strSql

            '/// <summary>パラメータコレクションを作成
            dbparam = New OleDbParameter("@BUG_ID", lngBugID)
            dbcomS.Parameters.Add(dbparam)

            ' A command on a connection with a pending transaction must carry that transaction, or
            ' ExecuteNonQuery throws.
            dbcomS.Transaction = dbtran
            dbcomS.Connection = dbconn
            ' This is the count of rows deleted; it is 0 if the BUG_ID no longer exists, for
            ' example after another user removed it.
            intReturn = dbcomS.ExecuteNonQuery()

            '/// <summary>登録がなかった場合
            If intReturn < 1 Then
                Call gMsgbox(enmMsgbox.msgStop, "削除できませんでした。", "")
                ' Nothing was deleted, so the transaction is rolled back rather than committed.
                dbtran.Rollback()
            Else
                '/// <summary>コミット
                dbtran.Commit()
            End If


        Catch ex As Exception
            Call gErrMsg("frmPrintRequest - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' dbtran is Nothing when connecting or BeginTransaction failed, so it is rolled back
            ' only if it was started.
            If dbtran IsNot Nothing Then dbtran.Rollback()
        Finally
            ' Every step below runs after success, no-match or error alike. The list is refilled
            ' and row 0 selected, for example after deleting BUG_ID 7 the first remaining row
            ' becomes selected.
            Call mclsDB.dbClose(dbconn)
            dbconn.Dispose()
            dbcomI.Dispose()
            dbcomS.Dispose()
            adp.Dispose()

            '/// <summary>データセット読込処理</summary>
            Call Set_AllData_PrintRequest()

            '/// <summary>先頭を選択</summary>
            If Me.dgvPrintRequest.RowCount > 0 Then
                Me.dgvPrintRequest.Rows(0).Selected = True
            End If
        End Try
    End Sub


    '/// <summary>
    '/// 印刷依頼管理詳細画面を開く
    '/// </summary>
    Private Sub Go_FormPrintRequest(ByVal intBtnEvent As clsCommon.enmBtnEvent)
        Dim lngBugID As Long
        Try
            Dim frm As New frmPrintRequest

            '/// <summary>編集ボタン押下時はIDセット</summary>
            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                ' Only edit passes an ID; for add the detail form gets just the button event.
                lngBugID = CLng(Me.dgvPrintRequest.CurrentRow.Cells("BUG_ID").Value)
                frm.BugIDInfo() = lngBugID
            End If

            '/// <summary>ボタンイベントセット</summary>
            frm.btnEvent = intBtnEvent

            '/// <summary>detailフォームを閉じてから戻る</summary>
            frm.ShowDialog()

            '/// <summary>detailから戻されてきたコールを設定</summary>
            lngBugID = frm.BugIDInfo

            '/// <summary>フォームを破棄</summary>
            frm.Dispose()

            '/// <summary>一覧再表示</summary>
            Call Set_AllData_PrintRequest()

            '/// <summary>戻ったcallが選択されるようにフォーカスを移動</summary>
            Call Set_SelectDataGridView(lngBugID)
        Catch ex As Exception
            Call gErrMsg("frmPrintRequest - Go_FormPrintRequest", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    '/// <summary>
    '/// フォーカス移動
    '/// </summary>
    '/// <param name="lngCD">選択するID</param>
    Private Sub Set_SelectDataGridView(ByVal lngCD As Long)
        Try
            Dim blnFlg As Boolean = False

            '/// <summary>Datagridviewのレコードループ</summary>
            For i As Integer = 0 To Me.dgvPrintRequest.RowCount - 1
                ' The grid is scanned from the top and stops at the first row whose BUG_ID equals
                ' the given ID; the cell value is an Object compared to a Long.
                If Me.dgvPrintRequest.Rows(i).Cells("BUG_ID").Value = lngCD Then

                    '/// <summary>フォーカス移動</summary>
                    Me.dgvPrintRequest.Rows(i).Selected = True
                    ' Moving CurrentCell in the same column keeps the horizontal position and
                    ' brings row i into view, not just highlights it.
                    Me.dgvPrintRequest.CurrentCell = Me.dgvPrintRequest(Me.dgvPrintRequest.CurrentCell.ColumnIndex, i)
                    blnFlg = True
                    Exit For
                End If
            Next

            '/// <summary>フォーカス移動がない場合は先頭にフォーカス移動</summary>
            If Me.dgvPrintRequest.RowCount > 0 And blnFlg = False Then
                Me.dgvPrintRequest.Rows(0).Selected = True
                Me.dgvPrintRequest.CurrentCell = Me.dgvPrintRequest(Me.dgvPrintRequest.CurrentCell.ColumnIndex, 0)
            End If
        Catch ex As Exception
            Call gErrMsg("frmPrintRequest - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '/// <summary>
    '/// キャンセルボタン
    '/// </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Dispose closes the form directly, without going through cmdClose_Click.
        Me.Dispose()
    End Sub
End Class
