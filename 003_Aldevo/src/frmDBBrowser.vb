' A form loads the rows returned by a caller-supplied SELECT statement into a grid, lets the user
' add, edit and delete them, and writes the changes back to a caller-named table. Callers set
' SelectCommandText and TableName before the form loads. Load calls Set_AllData to fill the shared
' DataSet and binds its first table to the grid. Save walks that same table's row states and
' builds one INSERT, UPDATE or DELETE per changed row, keyed on an ID column, inside a single
' transaction. The form closes only after a commit.
Imports System.Data.OleDb

Public Class frmDBBrowser
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' Shared by loading, grid binding and saving; the grid's edits set the row states in
    ''' Tables(0), and the save handler reads those states.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Picks the severity Set_AllData passes to gErrMsg: errStop when True, errResumeNext
    ''' otherwise.
    ''' </summary>
    Private mblnLoad As Boolean = True
    Private mstrSQL As String = String.Empty
    Private mstrTableNM As String = String.Empty

    ''' <summary>
    ''' Set_AllData throws this after it has already reported the error, so Load can tell that case
    ''' apart and close the form without a second message.
    ''' </summary>
    Private Class DBBrowserException
        Inherits ApplicationException
        Public Sub New()
            'DO NOTHING
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.new(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' SelectCommandText（WriteOnly）
    ''' </summary>
    ''' <param name="value"></param>
    ''' <remarks>SelectCommandTextの設定</remarks>
    Public WriteOnly Property SelectCommandText() As String
        Set(ByVal value As String)
            ' Load runs this query through Set_AllData, so it must be set before the form is
            ' shown.
            mstrSQL = value
        End Set
    End Property

    ''' <summary>
    ''' TableName（WriteOnly）
    ''' </summary>
    ''' <param name="value"></param>
    ''' <remarks>TableNameの設定</remarks>
    Public WriteOnly Property TableName() As String
        Set(ByVal value As String)
            ' Used to fill the window title and concatenated directly into every generated INSERT,
            ' UPDATE and DELETE statement.
            mstrTableNM = value
        End Set
    End Property

    ''' <summary>
    ''' Form Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmDBBrowser_Load(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) _
                                  Handles MyBase.Load

        Try
            'データベースからデータを取得
            Call Set_AllData()

            'フィールドの幅のテスト(65535 が maxの幅の場合の調査）
            If mds.Tables(0).Columns.Count * 100 > 65500 Then
                ' Turning auto-generation off keeps the binding below from adding a second set of
                ' columns; the built columns attach to the data through DataPropertyName.
                dgvList.AutoGenerateColumns = False
                For i As Integer = 0 To mds.Tables(0).Columns.Count - 1
                    Dim column As New DataGridViewTextBoxColumn
                    ' Spreads 65535 evenly across the columns; for example, 1000 columns give
                    ' CInt(65.535) = 66 each.
                    column.FillWeight = CInt(65535 / mds.Tables(0).Columns.Count)
                    column.HeaderText = mds.Tables(0).Columns(i).ColumnName
                    column.DataPropertyName = mds.Tables(0).Columns(i).ColumnName
                    column.Name = mds.Tables(0).Columns(i).ColumnName
                    dgvList.Columns.Add(column)
                Next
            End If

            '選択カレントバイグリッドに設定
            dgvList.DataSource = mds.Tables(0)

            'ソート機能を停止
            For Each column As DataGridViewColumn In dgvList.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
                ' ID is the key the save handler puts in its WHERE clauses and leaves out of its
                ' INSERT and UPDATE lists, so it is locked and tinted. The match is on the exact
                ' name "ID".
                If column.Name = "ID" Then
                    column.ReadOnly = True
                    column.DefaultCellStyle.BackColor = Color.LightYellow
                End If
            Next

            'フォーカスセット
            If dgvList.RowCount > 0 Then
                ' When the query returns no rows, nothing is selected.
                dgvList.Rows(0).Selected = True
            End If

            '画面Title
            Me.Text = String.Format(Me.Text, mstrTableNM)

        Catch ex As DBBrowserException
            ' The error was already shown inside Set_AllData, so the form only closes.
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmDBBrowser - frmCompanyBaseEdit_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' DBBrowser KeyDown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmDBBrowser_KeyDown(ByVal sender As System.Object,
                                     ByVal e As System.Windows.Forms.KeyEventArgs) _
                                     Handles Me.KeyDown
        Try
            ' Turns Enter into Tab so focus moves on; setting Handled suppresses the normal Enter
            ' processing.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            Call gErrMsg("frmDBBrowser - frmDBBrowser_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' SAVE ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSaveClose_Click(sender As Object,
                                   e As EventArgs) _
                                   Handles cmdSaveClose.Click

        Try
            Dim cn As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim strSQL As String = String.Empty
            Dim strColumnNM As String = String.Empty
            Dim p As OleDbParameter
            Dim blnSaved As Boolean = False

            'DB接続文字列
            cn.ConnectionString = gstrCon

            'DBへ接続
            mclsDB.dbConnect(cn)

            'トランザクションの開始
            Dim cmt As OleDbTransaction = cn.BeginTransaction

            Try
                'トランザクションの設定
                cmd.Transaction = cmt
                cmd.Connection = cn

                '登録データの数だけrowをインサート
                For rowcnt As Integer = 0 To mds.Tables(0).Rows.Count - 1
                    '登録、更新、削除を判定
                    Select Case mds.Tables(0).Rows(rowcnt).RowState
                        Case DataRowState.Added         'Insert
                            ' For columns ID, Name and Qty this builds "INSERT INTO T (Name, Qty)
                            ' VALUES (?, ?)". OLE DB binds ? by position, so parameters are added
                            ' in the same column order, and the "@" names are only labels. ID is
                            ' omitted, so the database must supply it.
                            strSQL = "INSERT INTO " & mstrTableNM
                            Dim strColumn As String = " ("
                            Dim strValues As String = " VALUES ("
                            For i As Integer = 0 To mds.Tables(0).Columns.Count - 1
                                strColumnNM = mds.Tables(0).Columns(i).ColumnName
                                If strColumnNM <> "ID" Then
                                    '2件目からは","をつける
                                    If strColumn <> " (" Then
                                        strColumn &= ", "
                                        strValues &= ", "
                                    End If

                                    strColumn &= strColumnNM
                                    strValues &= "?"

                                    'Parameterを作って格納
                                    p = New OleDbParameter("@" & strColumnNM, mds.Tables(0).Rows(rowcnt).Item(strColumnNM))
                                    cmd.Parameters.Add(p)
                                End If
                            Next
                            strColumn &= ")"
                            strValues &= ")"
                            strSQL &= strColumn & strValues
                        Case DataRowState.Deleted       'Delete
                            strSQL = "DELETE FROM " & mstrTableNM & " WHERE ID = ?"
                            ' A deleted row's Current values can't be read, so the key comes from
                            ' the Original version.
                            p = New OleDbParameter("@ID", mds.Tables(0).Rows(rowcnt).Item("ID", DataRowVersion.Original))
                            cmd.Parameters.Add(p)
                        Case DataRowState.Modified      'Update
                            strSQL = "UPDATE " & mstrTableNM & " SET "
                            Dim strValues As String = String.Empty
                            For i As Integer = 0 To mds.Tables(0).Columns.Count - 1
                                strColumnNM = mds.Tables(0).Columns(i).ColumnName
                                If strColumnNM <> "ID" Then
                                    '2件目からは","をつける
                                    If strValues <> String.Empty Then
                                        strValues &= ", "
                                    End If

                                    ' This builds, for example, "UPDATE T SET Name = ?, Qty = ?
                                    ' WHERE ID = ?", and the ID parameter is added last to match
                                    ' the final placeholder.
                                    strValues &= mds.Tables(0).Columns(i).ColumnName & " = ?"

                                    'Parameterを作って格納
                                    p = New OleDbParameter("@" & strColumnNM, mds.Tables(0).Rows(rowcnt).Item(strColumnNM))
                                    cmd.Parameters.Add(p)
                                End If
                            Next

                            strSQL &= strValues & " WHERE ID = ?"
                            p = New OleDbParameter("@ID", mds.Tables(0).Rows(rowcnt).Item("ID"))
                            cmd.Parameters.Add(p)
                        ' Unchanged rows leave strSQL empty, so the execute step below skips them.
                        Case DataRowState.Unchanged     'No Change
                            'Do Nothing
                    End Select

                    If strSQL <> String.Empty Then
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                        ' Clearing the parameters and resetting strSQL after each row lets the
                        ' next row start with an empty placeholder list.
                        cmd.Parameters.Clear()
                        strSQL = String.Empty
                    End If
                Next

                ' Reached only if every row executed; an exception on any row jumps to Rollback,
                ' so no row is written on its own.
                cmt.Commit()
                blnSaved = True

            Catch ex As Exception
                Call gErrMsg("frmDBBrowser - Exec_SQL", ex.StackTrace, enmErrMsg.errResumeNext, "")
                cmt.Rollback()

            Finally
                ' Runs after both commit and rollback.
                mclsDB.dbClose(cn)
                cn.Dispose()
                cmd.Dispose()
            End Try

            ' The form closes only after a commit; after a rollback it stays open with the edits.
            ' If the connection fails above, this is skipped and the form stays open with the edits.
            If blnSaved Then
                Me.Close()
            End If

        Catch ex As Exception
            ' Also catches a failure to connect or to begin the transaction; in that case nothing
            ' was written.
            Call gErrMsg("frmDBBrowser - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' CANCEL ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(sender As Object,
                               e As EventArgs) _
                               Handles cmdClose.Click
        Try
            '終了処理
            If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = True Then
                Me.Close()
            End If
        Catch ex As Exception
            Call gErrMsg("frmDBBrowser - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' データを削除する前に確認
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvList_UserDeletingRow(sender As Object,
                                        e As DataGridViewRowCancelEventArgs) _
                                        Handles dgvList.UserDeletingRow

        Try
            ' The empty Then branch lets the deletion go ahead: the row is marked Deleted and
            ' removed from the database on save. Any other answer cancels the deletion.
            If gMsgbox(enmMsgbox.msgQuestion, "データを１件削除します。よろしいですか？", "") = True Then
            Else
                e.Cancel = True
            End If

        Catch ex As Exception
            Call gErrMsg("frmDBBrowser - dgvList_UserDeletingRow", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' データグリッドエラー表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvList_DataError(ByVal sender As Object,
                                  ByVal e As DataGridViewDataErrorEventArgs) _
                                  Handles dgvList.DataError
        If e.Exception IsNot Nothing Then
            ' Only the message is shown; the grid keeps its own handling of the bad value.
            Call gMsgbox(enmMsgbox.msgStop, e.Exception.Message, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' すべてのデータを取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()
        Dim cn As New Data.OleDb.OleDbConnection
        ' No explicit Open is needed, because Fill opens and closes a closed connection itself.
        Dim da As New Data.OleDb.OleDbDataAdapter

        Try
            'DB接続文字列
            cn.ConnectionString = gstrCon

            'コマンド生成
            da.SelectCommand = New OleDbCommand(mstrSQL, cn)
            ' Clearing first makes a repeated fill replace the rows instead of appending to them.
            mds.Clear()

            'DB読込み
            da.Fill(mds)

        Catch ex As Exception
            ' After reporting, the error is rethrown as DBBrowserException so Load closes the
            ' form.
            Call gErrMsg("frmDBBrowser - Set_AllData", ex.StackTrace, IIf(mblnLoad = True, enmErrMsg.errStop, enmErrMsg.errResumeNext), "")
            Throw New DBBrowserException()
        Finally
            ' Both objects are released whether the fill succeeded or failed.
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub
End Class
