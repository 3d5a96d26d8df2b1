' Lists the current company's TB_SecurityInfo rows in dgvList, newest first, and lets the user
' add, edit, delete or print them. Set_AllData_Deposit refills the shared DataSet mdsDeath, and
' Set_Bindings binds its first table to the grid once at load. Because the grid stays bound to
' that same table, later refills after a delete, or after the frmEditOtherDocDeposit dialog
' closes, update the grid without rebinding. Go_Form keeps the edited row's ID so that
' Set_SelectDataGridView can reselect that row after the reload. The helpers report their own
' errors and then throw DepositListException, which Load answers by closing the form.
Imports System.Data.OleDb
Imports Aldevo.clsCommon

''' ------------------------------------------------------------------------
''' <summary>
'''     営業保証金供託済届出書 リスト画面クラス
''' </summary>
''' <remarks>
'''     <para>作成情報：2016/11/15</para>
''' </remarks>
''' <histry>
'''     02:000:2016/12/17 編集画面追加
''' </histry>
''' ------------------------------------------------------------------------
Public Class frmEditOtherDocDepositList

    ''' <summary>
    ''' Helper used for the three deletes and for the print option and print calls below.
    ''' </summary>
    Private mclsCP As New clsCommonProc     '共通処理クラス
    Private mclsDB As New clsDatabase       '共通DBクラス

    Private mdrv As DataRowView             '参照されたデータビュー

    'データセット
    Private mdsDeath As New DataSet
    ''' <summary>
    ''' The single ? is filled by the one parameter that Set_AllData_Deposit adds, and
    ''' mstrDeathOrderby is appended directly after this text.
    ''' </summary>
    Private mstrDeathSQLSel As String = "SELECT * FROM TB_SecurityInfo WHERE CompanyCD = ?"
    ''' <summary>
    ''' Newest AddDate comes first, and ID descending breaks ties. For example, two rows with the
    ''' same date and IDs 7 and 9 list 9 first, so row 0 is always the most recent entry.
    ''' </summary>
    Private mstrDeathOrderby As String = " ORDER BY AddDate DESC, ID DESC"

    '例外クラス
    Private Class DepositListException
        Inherits ApplicationException
        ''' <summary>
        ''' Tells the caller that a helper has already reported its error through gErrMsg, so the
        ''' caller can stop without showing a second message.
        ''' </summary>
        Sub New()
        End Sub

        Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Sub New(ByVal message As String, _
            ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     フォームロード時処理 </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------
    Private Sub frmEditOtherDocDepositList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Filling must come before binding, because Set_Bindings reads mdsDeath.Tables(0), which
        ' exists only after the first Fill.
        Try

            '全データ設定
            Set_AllData_Deposit()

            'データバインド
            Set_Bindings()

            '先頭行を選択状態にする（リストが0件のときは処理しない）
            If (dgvList.RowCount > 0) Then
                ' Given the sort order, this highlights the newest record.
                dgvList.Rows(0).Selected = True
            End If

            '列範囲のソートを停止する
            For Each col As DataGridViewColumn In dgvList.Columns
                ' Blocks header-click sorting, so the grid keeps the query's date order.
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch oExcept As DepositListException
            ' The helper already showed the error, so the form only closes.
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositList - frmEditOtherDocDepositList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try

    End Sub

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     キーダウン処理 </summary>
    ''' <param name="sender">呼出し先</param>
    ''' <param name="e">キー</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------
    Private Sub frmEditOtherDocDepositList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try

            ' Turns Enter into Tab so that pressing Enter moves focus to the next control. Setting
            ' Handled keeps the Enter key from being processed further.
            If (e.KeyCode = Keys.Enter) Then
                e.Handled = True
                System.Windows.Forms.SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositList - frmEditOtherDocDepositList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    '' ------------------------------------------------------------------------
    ''' <summary>
    '''     リスト行の選択時処理 </summary>
    ''' <param name="sender">呼出し先</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    ''' <histry>
    '''     02:2016/12/17 編集画面追加
    ''' </histry>
    ''' ------------------------------------------------------------------------
    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        ' Go_Form reads CurrentRow for an edit, so an empty grid must not reach it.
        If dgvList.RowCount > 0 Then
            Go_Form(enmBtnEvent._Edit)
        End If
    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    '''     追加ボタン </summary>
    ''' <param name="sender">呼出し先</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    ''' <histry>
    '''     02:2016/12/17 編集画面追加
    ''' </histry>
    ''' ------------------------------------------------------------------------
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Adding needs no selected row, so there is no row-count guard.
        Go_Form(enmBtnEvent._Add)
    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    '''     編集ボタン </summary>
    ''' <param name="sender">呼出し先</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    ''' <histry>
    '''     02:2016/12/17 編集画面追加
    ''' </histry>
    ''' ------------------------------------------------------------------------
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If dgvList.RowCount > 0 Then
            Go_Form(enmBtnEvent._Edit)
        End If
    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    '''     削除ボタン </summary>
    ''' <param name="sender">呼出し先</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    ''' <histry>
    '''     02:2016/12/17 編集画面追加
    ''' </histry>
    ''' ------------------------------------------------------------------------
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click

        Try
            ' Nothing is deleted when the list is empty, or when gMsgbox returns False.
            If dgvList.RowCount > 0 Then

                '削除処理
                If (gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？", "")) Then
                    '※情報テーブル、各種届出書情報、届出地情報をいっぺんに削除する。
                    mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_SecurityInfo")           '情報テーブル
                    ' All three deletes use the same ID value: the info row is matched by its ID
                    ' column, and its deposit and office rows by DocID.
                    mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "DocID", "TB_SecurityDeposit")     '営業保証金供託明細テーブル
                    mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "DocID", "TB_SecurityOffice")      '事務所テーブル

                    '全データ設定
                    Set_AllData_Deposit()
                End If
            End If
        Catch oExcept As DepositListException
            ' Set_AllData_Deposit has already shown the error.
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    '''     印刷ボタン </summary>
    ''' <param name="sender">呼出し先</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    ''' <histry>
    '''     02:2016/12/17 編集画面追加
    ''' </histry>
    ''' ------------------------------------------------------------------------
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        Try
            ' Printing needs a current row, so an empty list ends here.
            If (dgvList.RowCount = 0) Then Exit Sub

            Dim datTable As New DataTable("table")
            Dim datRow As DataRow = Nothing

            ' The print data is one row built from this four-column schema, and only that row is
            ' handed to the print calls.
            datTable.Columns.Add("Form")
            datTable.Columns.Add("DocName")

            datTable.Columns.Add("2")
            datTable.Columns.Add("3")

            datRow = datTable.NewRow
            datRow.Item("Form") = "E06"
            datRow.Item("DocName") = "営業保証金供託済届出書"
            datRow.Item("2") = "営業保証金供託済届出書"
            datRow.Item("3") = "E06"

            'オプション画面
            If Not (mclsCP.OpenPrintOption(3003L, datRow, True)) Then
                ' A False result from the option dialog ends printing without calling ExecPrint.
                Exit Sub
            End If

            ' Prints for the value in the current row's DocID cell.
            mclsCP.ExecPrint(datRow, dgvList.CurrentRow.Cells("DocID").Value, "", False, Nothing, 0L)

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositList - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    '''     編集画面起動処理
    ''' </summary>
    ''' <param name="intBtnEvent">enmBtnEvent
    ''' enmBtnEvent._Add:追加
    ''' enmBtnEvent._Edit:編集
    ''' </param>
    ''' <remarks></remarks>
    ''' <histry>
    '''     02:2016/12/17 編集画面追加
    ''' </histry>
    ''' ------------------------------------------------------------------------
    Private Sub Go_Form(intBtnEvent As enmBtnEvent)

        Try
            ' 画面インスタンス作成
            Dim objForm As New frmEditOtherDocDeposit
            ' For an add, this stays 0, so no row is reselected and the reload's selection stays.
            Dim lngId As Long = 0 '選択を保持する変数

            '編集の場合は選択行のID値を保持する
            If intBtnEvent = enmBtnEvent._Edit Then
                ' The ID is read before the dialog and the reload, because the reload can move or
                ' replace CurrentRow.
                lngId = dgvList.CurrentRow.Cells("ID").Value
                objForm.SelectID = lngId
            End If

            ' フォームのプロパティに反映
            objForm.btnEvent = intBtnEvent

            ' 編集画面へ遷移
            objForm.ShowDialog()
            ' ShowDialog blocks until the edit form closes, so the reload below sees its changes.
            ' The form is disposed explicitly because ShowDialog does not dispose it on close.
            objForm.Dispose()

            '全データ再取得
            Set_AllData_Deposit()

            'データバインドした後、追加、編集どちらかして、フォーカス設定（編集データの場合はIDで選択）
            If (lngId > 0) Then Set_SelectDataGridView(lngId)

        Catch ex As Exception
            ' Any failure is reported, and the list form stays open.
            gErrMsg("frmEditOtherDocDepositList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     全データ設定 </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------
    Private Sub Set_AllData_Deposit()

        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim cmdPrm As OleDbParameter

        Try

            cn.ConnectionString = gstrCon
            ' OleDb binds parameters by position, not by name, so this one parameter fills the
            ' single ? whatever its name.
            da.SelectCommand = New OleDbCommand(mstrDeathSQLSel & mstrDeathOrderby, cn)
            cmdPrm = New OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(cmdPrm)

            ' Clear removes the rows but keeps the table object that dgvList is bound to. Fill
            ' then refills that table in place, instead of appending a second copy of every row.
            mdsDeath.Clear()
            ' Fill opens the closed connection itself and closes it again afterwards.
            da.Fill(mdsDeath)

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositList - Set_AllData_Deposit", ex.StackTrace, enmErrMsg.errStop, "")
            ' Load closes the form on this exception, and cmdDelete_Click stays silent on it.
            ' Go_Form catches it as a general Exception.
            Throw New DepositListException
        Finally
            ' Runs on success and on failure, so the connection and adapter are released either
            ' way.
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     データバインド処理 </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------
    Private Sub Set_Bindings()

        Try

            ' With automatic columns off, only the designer's Title, AddDate and ID columns show,
            ' each mapped to a field of the SELECT * result.
            dgvList.AutoGenerateColumns = False
            dgvList.Columns("Title").DataPropertyName = "Title"
            dgvList.Columns("AddDate").DataPropertyName = "AddDate"
            dgvList.Columns("ID").DataPropertyName = "ID"
            ' Binding the table itself lets later Clear and Fill calls on mdsDeath reach the grid
            ' without rebinding.
            dgvList.DataSource = mdsDeath.Tables(0)

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositList - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New DepositListException
        End Try

    End Sub


    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     （新規追加・編集）後のデータ選択処理 </summary>
    ''' <remarks>
    ''' <para>機能：</para>
    ''' </remarks>
    ''' --------------------------------------------------------------------
    Private Sub Set_SelectDataGridView(lngID As Long)

        Try
            ' The loop has no Exit For, so if two rows shared an ID the last one would win. If no
            ' row matches, the selection stays as the reload left it. For example, an edited ID 42
            ' that moves from row 3 to row 0 after the reload is found at row 0.
            For i As Integer = 0 To dgvList.RowCount - 1 Step 1
                '入力されたID値と一致すれば、その行にフォーカスを置く
                If dgvList.Rows(i).Cells("ID").Value = lngID Then
                    dgvList.Rows(i).Selected = True
                    ' CurrentCell is set as well, because Selected alone does not move CurrentRow,
                    ' which edit, delete and print read.
                    dgvList.CurrentCell = dgvList(0, i)
                End If
            Next

        Catch ex As Exception
            ' Errors here are reported, and the list stays open with the reloaded data.
            gErrMsg("frmEditOtherDocDepositList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     キャンセルボタン </summary>
    ''' <remarks>
    ''' <para>機能：</para>
    ''' </remarks>
    ''' --------------------------------------------------------------------
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closes the list form.
        Me.Close()
    End Sub
End Class
