' Shows the current company's TB_Closed records in a grid, newest first, and lets the user add,
' edit, delete and print them. On load, Set_AllData_Closed fills the shared DataSet mdsClosed, and
' Set_Bindings then ties the grid to its first table. Every later refresh clears and refills that
' same DataSet, so the grid updates without being rebound. Add and edit open frmEditOtherDocClosed
' as a dialog and reload afterwards. Loading errors are reported first and then rethrown as
' ClosedListException, so callers can close the form or stay quiet without a second message.
Option Explicit On

Public Class frmEditOtherDocClosedList
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mdrv As DataRowView
    ''' <summary>
    ''' Bound to the grid once; refreshes change its contents in place rather than replacing the
    ''' object.
    ''' </summary>
    Private mdsClosed As New DataSet
    ''' <summary>
    ''' The single OleDb placeholder is positional, so the one parameter added in Set_AllData_Closed
    ''' fills it. The ORDER BY puts the newest AddDate first, and ID DESC breaks ties between rows
    ''' with the same date.
    ''' </summary>
    Private mstrClosedSQLSel As String = "SELECT * FROM TB_Closed WHERE CompanyCD = ?"
    Private mstrClosedOrderby As String = " ORDER BY AddDate DESC, ID DESC"

    '例外クラス
    Private Class ClosedListException
        Inherits ApplicationException
        '例外クラスのコンストラクタ（新しいメッセージを「指定する」版）
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        '例外クラスのコンストラクタ（新しいメッセージを「指定しない」版）
        Public Sub New()
            MyBase.New()
        End Sub
        '例外クラスのコンストラクタ（内部例外を指定する新しいメッセージを「指定する」版）
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Private Sub frmEditOtherDocClosedList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Data must be loaded before binding, because Set_Bindings reads Tables(0), which only
            ' exists after Fill.
            Call Set_AllData_Closed()
            Call Set_Bindings()

            If dgvList.RowCount > 0 Then dgvList.Rows(0).Selected = True

            ' Turning sorting off keeps the rows in the order the query returned them.
            For Each c As DataGridViewColumn In dgvList.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As ClosedListException
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosedList - frmEditOtherDocClosedList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    Private Sub frmEditOtherDocClosedList_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Pressing Enter moves focus like Tab; Handled stops the key's default action.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosedList - frmEditOtherDocClosedList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        ' The row check matters because Go_Form reads CurrentRow in edit mode.
        If dgvList.RowCount > 0 Then Call Go_Form(clsCommon.enmBtnEvent._Edit)
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Call Go_Form(clsCommon.enmBtnEvent._Add)
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If dgvList.RowCount > 0 Then Call Go_Form(clsCommon.enmBtnEvent._Edit)
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        Try
            If dgvList.RowCount > 0 Then
                '確認メッセージ
                If gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？", "") = True Then
                    '削除
                    mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_Closed")
                    ' Reloads so the deleted row disappears; no row is reselected afterwards.
                    Call Set_AllData_Closed()
                End If
            End If
        Catch ex As ClosedListException
            ' The message has already been shown by Set_AllData_Closed.
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosedList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            '１行も無ければ処理を抜ける
            If dgvList.RowCount = 0 Then Exit Sub

            Dim tblOption As New DataTable("table")     '印刷オプション指定用
            Dim row As DataRow = Nothing                '印刷オプション指定行

            'オプション指定用テーブルの初期化
            tblOption.Columns.Add("Form")               '印刷フォームの指定列
            tblOption.Columns.Add("DocName")            '印刷文書名称
            tblOption.Columns.Add("2")
            tblOption.Columns.Add("3")

            '印刷オプション指定行生成
            row = tblOption.NewRow
            row.Item("Form") = "E04"                    '印刷フォーム
            row.Item("DocName") = "廃業等届出書"          'Docuwork文書名称
            row.Item("2") = "廃業等届出書"                '帳票タイトル
            row.Item("3") = "E04"                       'キーＩＤ（文書名称の文字数と同じにしてください）
            '印刷オプション画面へ
            If mclsCP.OpenPrintOption(3003, row, True) Then
                ' Prints the record behind the grid's current row, found by its ID.
                mclsCP.ExecPrint(row, dgvList.CurrentRow.Cells("ID").Value, "", False, Nothing, 0)
            End If

        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosedList - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' For Add, lngID stays 0, so nothing is reselected after the refresh. For Edit, the selected
    ''' ID is passed in and then reselected. For example, editing ID 42 reloads the list and then
    ''' selects the row whose ID is 42.
    ''' </summary>
    Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)
        Dim lngID As Long

        Try
            Dim frm As New frmEditOtherDocClosed
            lngID = 0

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                lngID = dgvList.CurrentRow.Cells("ID").Value
                frm.SelectID = lngID
            End If

            frm.btnEvent = intBtnEvent
            frm.ShowDialog()

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frm.Dispose()

            Call Set_AllData_Closed()

            If lngID > 0 Then Call Set_SelectDataGridView(lngID)
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosedList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub Set_AllData_Closed()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        ' Fill opens and closes the connection itself. Clearing first stops Fill from adding the
        ' new rows on top of the old ones.
        Try
            'Connectionオブジェクトの接続文字列を設定
            cn.ConnectionString = gstrCon

            'SQL文指定
            da.SelectCommand = New OleDb.OleDbCommand(mstrClosedSQLSel & mstrClosedOrderby, cn)

            '会社パラメータ
            Dim prmcompanycd As New OleDb.OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)

            'パラメータ追加
            da.SelectCommand.Parameters.Add(prmcompanycd)

            'データをクリア
            mdsClosed.Clear()

            'データを取得
            da.Fill(mdsClosed)

        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosedList - Set_AllData_Closed", ex.StackTrace, enmErrMsg.errStop, "")
            ' Thrown without an inner exception; it only tells callers that the error has already
            ' been shown.
            Throw New ClosedListException
        Finally
            ' Runs on success and on failure, so both objects are always disposed.
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' With AutoGenerateColumns off, only the columns from the designer appear. Each one is mapped
    ''' by name to a query field.
    ''' </summary>
    Private Sub Set_Bindings()
        Try
            dgvList.AutoGenerateColumns = False

            dgvList.Columns("Title").DataPropertyName = "Title"
            dgvList.Columns("AddDate").DataPropertyName = "AddDate"
            dgvList.Columns("ID").DataPropertyName = "ID"
            dgvList.DataSource = mdsClosed.Tables(0)
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosedList - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New ClosedListException
        End Try
    End Sub

    Private Sub Set_SelectDataGridView(ByVal lngID As Long)
        Try
            ' Checks every row's ID against lngID. On a match it sets CurrentCell to column 0 so
            ' that CurrentRow moves as well, which later edit and print actions rely on. If no row
            ' matches, the selection stays as it was.
            For lngCnt As Integer = 0 To dgvList.RowCount - 1
                If dgvList.Rows(lngCnt).Cells("ID").Value = lngID Then
                    dgvList.Rows(lngCnt).Selected = True
                    dgvList.CurrentCell = dgvList.Item(0, lngCnt)
                End If
            Next
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosedList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
