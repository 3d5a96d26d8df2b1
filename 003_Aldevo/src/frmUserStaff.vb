Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Aldevo.Extensions

''' <summary>
''' Lets the user view and edit every staff record of TB_UserStaff in one grid, then writes all
''' changes back on save. Loading fills two DataSets from the same query. mds is bound to the grid
''' and takes the user's edits. mdbs keeps the rows as they were read, so the save handler can sort
''' them into updates, inserts and deletes by ID. The save handler runs all the resulting statements
''' inside one TransactionScope and closes the form only after that scope completes. Other handlers
''' turn Enter into Tab, switch the IME per column, report cell data errors and number new staff
''' through GetUserStaffCD.
''' </summary>
Public Class frmUserStaff

    Private mclsCP As New clsCommonProc                     '共通処理関数群呼び出し
    Private mclsDB As New clsDatabase                     '共通処理関数群呼び出し
    ''' <summary>
    ''' Bound to the grid in the Load handler, so edits made on screen change this copy.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Never bound to anything, so it keeps the rows as loaded; cmdSaveClose_Click compares the
    ''' grid against it to choose which IDs to update or delete.
    ''' </summary>
    Private mdbs As New DataSet
    ''' <summary>
    ''' There is no WHERE clause, so both DataSets hold the whole table.
    ''' </summary>
    Private mstrCpmpanyInfoSQL As String = "SELECT * From TB_UserStaff"
    Private mstrCpmpanyInfoOrderby As String = " ORDER BY TB_UserStaff."

    'ーーーーーーーーーーーーー
    ' ロード
    '　処理概要：
    '　引数　　：
    '　戻り値　：なし
    '　備考　　：
    'ーーーーーーーーーーーーー
    Private Sub frmUserStaff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'データの設定（全部）
            Set_AllData()
            ' KeyPreview lets the form's KeyDown handler see Enter before the focused control
            ' does, which is how Enter becomes Tab.
            Me.KeyPreview = True
            ' Only the designer-defined columns appear, and their names must match the table's
            ' columns because the save handler reads cells by those names.
            dgvUserStaff.AutoGenerateColumns = False '自動生成を無効にする
            ' Tables(0) exists only when Set_AllData succeeded, because on failure it throws
            ' before this line.
            dgvUserStaff.DataSource = mds.Tables(0)
        Catch ex As GroupCodeException
            ' Set_AllData has already shown its message before throwing, so the form just closes
            ' here without showing a second one.
            Me.Close()
        Catch ex As Exception
            'エラーメッセージ出力
            gErrMsg("frmUserStaff - frmUserStaff_Load", ex.StackTrace)
            Me.Close()
        End Try

    End Sub

    '画面起動一覧データ
    Private Sub Set_AllData()

        Dim NetCmd As New OleDbDataAdapter
        Dim ConPnet As New OleDbConnection

        Try

            ConPnet.ConnectionString = gstrCon
            NetCmd.SelectCommand = New OleDbCommand(mstrCpmpanyInfoSQL, ConPnet)
            ' Fill opens and closes the connection itself when it is closed, so no explicit Open
            ' is needed, and calling it twice gives two independent copies of the same rows.
            NetCmd.Fill(mds)
            NetCmd.Fill(mdbs)
        Catch ex As Exception
            'エラーメッセージ出力
            gErrMsg("frmUserStaff - " & System.Reflection.MethodBase.GetCurrentMethod.Name, ex.StackTrace)
            ' Rethrown as GroupCodeException so that the Load handler closes the form without
            ' logging again.
            Throw New GroupCodeException
        Finally
            ConPnet.Dispose()
            NetCmd.Dispose()
        End Try

    End Sub

    'カーソルキー移動
    Private Sub frmUserStaff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Try
            With Me
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key handled stops the grid's own Enter behaviour, and sending
                    ' Tab moves focus to the next cell or control instead.
                    e.Handled = True
                    System.Windows.Forms.SendKeys.Send(vbTab)
                End If
            End With
        Catch ex As Exception
            'エラーメッセージ出力
            gErrMsg("frmUserStaff - frmUserStaff_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

    'ーーーーーーーーーーー
    ' 登録して閉じる
    '　処理概要：
    '　引数　　：sernder
    '    　　　：e
    '　戻り値　：なし
    '　備考　　：
    'ーーーーーーーーーーー
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click

        '全ての更新を一つのトランザクションで行い、途中で失敗した時は書いた分も取り消す
        Dim Tscope As New Transactions.TransactionScope()
        Try
            Dim clsDB As New clsDatabase
            Dim strinsert As String = "INSERT INTO TB_UserStaff (UserStaffCD,UserStaffNM,ZipCD,Address,Tel,Fax,Pass) VALUES " &
                "(@UserStaffCD,@UserStaffNM,@ZipCD,@Address,@Tel,@Fax,@Pass)"
            Dim strUpdate As String = "UPDATE TB_UserStaff SET UserStaffCD=@UserStaffCD,UserStaffNM=@UserStaffNM,ZipCD=@ZipCD,Address=@Address,Tel=@Tel,Fax=@Fax,Pass=@Pass " &
            "WHERE ID=@ID"
            Dim strDelete As String = "DELETE FROM TB_UserStaff WHERE ID=@ID"

            ' Rows.Count includes the grid's blank new-entry row, so a count of 1 means the grid
            ' holds no real rows, and Count - 2 is the index of the last real row.
            If dgvUserStaff.Rows.Count = 1 And mdbs.Tables(0).Rows.Count > 0 Then
                'DBは一行以上あり、かつ画面は新規行のみの時、データを全て削除する
                For i As Integer = 0 To mdbs.Tables(0).Rows.Count - 1
                    Dim ParaDel As New List(Of SqlParameter)
                    With ParaDel
                        ' Deletes go by the IDs in the loaded snapshot, so rows are removed even
                        ' though the grid no longer shows them.
                        .AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mdbs.Tables(0).Rows(i).Item("ID")
                    End With
                    'データの削除処理
                    clsDB.ExecuteScalar(strDelete, ParaDel)
                Next
            ElseIf mdbs.Tables(0).Rows.Count = 0 And dgvUserStaff.Rows.Count > 1 Then
                'DBが未入力、かつ画面は新規行以外を持つ時、データを全て登録する
                For i As Integer = 0 To dgvUserStaff.Rows.Count - 2
                    ' A row entered without a code gets the next free number before it is
                    ' inserted, and writing that number back to the cell also shows it on screen.
                    If IsDBNull(dgvUserStaff.Rows(i).Cells("UserStaffCD").Value) Then
                        dgvUserStaff.Rows(i).Cells("UserStaffCD").Value = GetUserStaffCD()
                    End If
                    Dim ParaIns As New List(Of SqlParameter)
                    With ParaIns
                        .AddSqlParameter(New SqlParameter("@UserStaffCD", SqlDbType.Int)).Value = dgvUserStaff.Rows(i).Cells("UserStaffCD").Value
                        .AddSqlParameter(New SqlParameter("@UserStaffNM", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("UserStaffNM").Value
                        .AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("ZipCD").Value
                        .AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Address").Value
                        .AddSqlParameter(New SqlParameter("@Tel", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Tel").Value
                        .AddSqlParameter(New SqlParameter("@Fax", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Fax").Value
                        .AddSqlParameter(New SqlParameter("@Pass", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Pass").Value
                    End With
                    'データの挿入処理
                    clsDB.ExecuteScalar(strinsert, ParaIns)
                Next
            Else
                For i As Integer = 0 To dgvUserStaff.Rows.Count - 2
                    ' This branch also covers the case where both the grid and the table are
                    ' empty; then neither loop runs and nothing is written. A row added on screen
                    ' has no ID found in the snapshot, so it goes to the insert branch.
                    If mdbs.Tables(0).Select("ID = '" & mclsCP.gvarNullToZero(dgvUserStaff.Rows(i).Cells("ID").Value) & "'").Length > 0 Then
                        Dim ParaUpd As New List(Of SqlParameter)
                        With ParaUpd
                            ' The UPDATE is keyed on ID, so the staff code itself can be changed
                            ' on screen.
                            .AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvUserStaff.Rows(i).Cells("ID").Value
                            .AddSqlParameter(New SqlParameter("@UserStaffCD", SqlDbType.Int)).Value = dgvUserStaff.Rows(i).Cells("UserStaffCD").Value
                            .AddSqlParameter(New SqlParameter("@UserStaffNM", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("UserStaffNM").Value
                            .AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("ZipCD").Value
                            .AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Address").Value
                            .AddSqlParameter(New SqlParameter("@Tel", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Tel").Value
                            .AddSqlParameter(New SqlParameter("@Fax", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Fax").Value
                            .AddSqlParameter(New SqlParameter("@Pass", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Pass").Value
                        End With
                        'データの更新処理
                        clsDB.ExecuteScalar(strUpdate, ParaUpd)
                    Else
                        ' Same numbering as in the insert-only case above, applied to new rows
                        ' mixed with existing ones.
                        If IsDBNull(dgvUserStaff.Rows(i).Cells("UserStaffCD").Value) Then
                            dgvUserStaff.Rows(i).Cells("UserStaffCD").Value = GetUserStaffCD()
                        End If
                        Dim ParaIns As New List(Of SqlParameter)
                        With ParaIns
                            .AddSqlParameter(New SqlParameter("@UserStaffCD", SqlDbType.Int)).Value = dgvUserStaff.Rows(i).Cells("UserStaffCD").Value
                            .AddSqlParameter(New SqlParameter("@UserStaffNM", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("UserStaffNM").Value
                            .AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("ZipCD").Value
                            .AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Address").Value
                            .AddSqlParameter(New SqlParameter("@Tel", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Tel").Value
                            .AddSqlParameter(New SqlParameter("@Fax", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Fax").Value
                            .AddSqlParameter(New SqlParameter("@Pass", SqlDbType.NVarChar)).Value = dgvUserStaff.Rows(i).Cells("Pass").Value
                        End With
                        'データの挿入処理
                        clsDB.ExecuteScalar(strinsert, ParaIns)
                    End If

                Next
                ' Deletes run after the updates and inserts. Each snapshot row is compared with
                ' every real grid row, and it is deleted only when the scan reaches the last real
                ' row without a match. For example, with snapshot IDs 1, 2, 3 and grid IDs 1 and
                ' 3, ID 2 fails at j = 0 and at j = 1, the last index, so it is deleted.
                For i As Integer = 0 To mdbs.Tables(0).Rows.Count - 1
                    For j As Integer = 0 To dgvUserStaff.Rows.Count - 2
                        ' Both values come from the ID column of tables filled by the same query,
                        ' so they share one type and Equals compares their values.
                        If mdbs.Tables(0).Rows(i).Item("ID").Equals(dgvUserStaff.Rows(j).Cells("ID").Value) Then
                            Exit For
                        ElseIf j = dgvUserStaff.Rows.Count - 2 Then
                            Dim ParaDel As New List(Of SqlParameter)
                            With ParaDel
                                .AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mdbs.Tables(0).Rows(i).Item("ID")
                            End With
                            'データの削除処理
                            clsDB.ExecuteScalar(strDelete, ParaDel)
                        End If
                    Next
                Next
            End If
            ' Only a completed scope commits when it is disposed; any exception before this line
            ' leaves it uncompleted, so disposing it rolls back every statement already run.
            Tscope.Complete()
            Me.Close()
        Catch ex2 As DBConcurrencyException
            ' Prepends the concurrency message so that the user can tell this failure apart from
            ' other errors.
            gErrMsg("frmUserStaff - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex2.StackTrace)
        Catch ex As Exception
            'エラーメッセージ出力
            gErrMsg("frmUserStaff - cmdSaveClose_Click", ex.StackTrace)
        Finally
            '失敗した時は画面を閉じず、入力内容を残す
            Tscope.Dispose()
        End Try

    End Sub

    'ーーーーーーーーーーー
    ' 閉じる
    '　処理概要：
    '　引数　　：sender
    '    　　　：e
    '　戻り値　：なし
    '　備考　　：
    'ーーーーーーーーーーー
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form closes only when gMsgbox returns True; nothing has been written, so any unsaved
        ' edits are dropped.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.Close()
        End If

    End Sub

    'ーーーーーーーーーーゅ
    ' セルクリック後のイベント
    '　処理概要：IMEの挙動制御
    '　引数　　：
    '　戻り値　：なし
    '　備考　　：
    'ーーーーーーーーーーー
    Private Sub dgvUserStaff_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvUserStaff.CellClick

        Try
            Dim dgv As System.Windows.Forms.DataGridView = CType(sender, System.Windows.Forms.DataGridView)
            Dim ime_col_names() As String = New String() {"UserStaffNM", "Address"}

            ' Clicking a header gives an index of -1, so only clicks on data cells change the IME.
            If e.ColumnIndex > -1 And e.RowIndex > -1 Then

                ' The name and address columns take Japanese text, so the IME turns to hiragana
                ' there and off for every other column.
                If ime_col_names.Contains(dgv.Columns(e.ColumnIndex).Name) Then
                    dgv.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                Else
                    dgv.ImeMode = System.Windows.Forms.ImeMode.Off
                End If

            End If
        Catch ex As Exception
            gErrMsg("frmUserStaff - dgvUserStaff_CellClick", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

    'ーーーーーーーーーーー
    ' DataGridViewCellのデータ型が不適切な時に発生する例外を捕捉する
    'ーーーーーーーーーーー
    Private Sub dgvUserStaff_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvUserStaff.DataError

        ' Handling this event replaces the grid's default error dialog with the program's own
        ' message box showing the conversion error's text.
        If e.Exception IsNot Nothing Then
            gMsgbox(enmMsgbox.msgStop, e.Exception.Message, "")
        End If

    End Sub

    ''' <summary>
    ''' Returns one more than the highest UserStaffCD in the table, for example 8 when the largest
    ''' code is 7. ISNULL turns the MAX of an empty table into 0, so the first code is 1.
    ''' </summary>
    Private Function GetUserStaffCD() As Long

        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection

        Try
            con.ConnectionString = gstrCon
            cmd.Connection = con

            cmd.CommandText = "SELECT ISNULL(MAX(UserStaffCD),0)+1 FROM TB_UserStaff"

            ' dbConnect opens the connection, and dbClose in Finally closes it whether or not the
            ' query succeeds.
            mclsDB.dbConnect(con)
            GetUserStaffCD = cmd.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmUserStaff - GetUserStaffCD", ex.StackTrace)
            GetUserStaffCD = 0
            ' In the save handler this exception lands in the general catch, so the transaction is
            ' not completed and the form stays open.
            Throw New GroupCodeException
        Finally
            mclsDB.dbClose(con)
            con.Dispose()
            cmd.Dispose()
        End Try

    End Function

End Class
