''' <summary>
''' A Windows form that lists the current company's death-notice records from TB_Death, newest
''' first, and opens frmEditOtherDocDeath to add or edit one. Set_AllData_Death refills the shared
''' DataSet mdsDeath, and Set_Bindings binds its first table to the grid once at load. Because the
''' table is refilled in place, reloads after add, edit or delete show up in the grid without
''' rebinding. Go_Form opens the detail form modally, then reloads the list and reselects the edited
''' record by ID. Load and bind failures are reported through gErrMsg and then rethrown as
''' DeathListException, which Load turns into closing the form.
''' </summary>
Public Class frmEditOtherDocDeathList

    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mdrv As DataRowView
    Private mdsDeath As New DataSet
    ''' <summary>
    ''' The single ? placeholder is positional under OLE DB, so it is filled by the one parameter
    ''' added in Set_AllData_Death, whatever that parameter's name is.
    ''' </summary>
    Private mstrDeathSQLSel As String = "SELECT * FROM TB_Death WHERE CompanyCD = ?"
    ''' <summary>
    ''' ID DESC orders records that share the same AddDate, putting higher IDs first.
    ''' </summary>
    Private mstrDeathOrderby As String = " ORDER BY AddDate DESC, ID DESC"

    ' ******************************************************************************
    '   機能: フォームLoad()イベント
    ' 
    '   返り: 
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub frmEditOtherDocDeathList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Loading must come before binding, because Set_Bindings reads mdsDeath.Tables(0),
            ' which exists only after the first Fill.
            Call Set_AllData_Death()
            Call Set_Bindings()
            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = True
            End If
            ' Header sorting is disabled so the grid keeps the AddDate/ID descending order from
            ' the SQL.
            For Each dc As DataGridViewColumn In dgvList.Columns
                dc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As DeathListException
            ' Reaching here means gErrMsg already showed the cause, so the form just closes
            ' without a second message.
            Call Me.Close()
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeathList - frmEditOtherDocDeathList_Load", ex.StackTrace)
            Call Me.Close()
        End Try
    End Sub

    ' ******************************************************************************
    '   機能: キーダウンイベント
    ' 
    '   返り: 
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub frmEditOtherDocDeathList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Marking the key handled stops the default Enter action, and sending Tab moves
                ' focus to the next control instead.
                e.Handled = True
                Call SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeathList - frmEditOtherDocDeathList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ' ******************************************************************************
    '   機能: DataGridView ダブルクリック イベント
    ' 
    '   返り: 
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        ' The row check matters because Go_Form reads CurrentRow for an edit and would fail on an
        ' empty grid.
        If dgvList.RowCount > 0 Then
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub

    ' ******************************************************************************
    '   機能: 追加ボタンクリックイベント
    ' 
    '   返り: 
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Call Go_Form(clsCommon.enmBtnEvent._Add)
    End Sub

    ' ******************************************************************************
    '   機能: 編集ボタンクリックイベント
    ' 
    '   返り: 
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If dgvList.RowCount > 0 Then
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub

    ' ******************************************************************************
    '   機能: 削除ボタンクリックイベント
    ' 
    '   返り: 
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        Try
            If dgvList.RowCount > 0 Then
                ' 削除します。よろしいですか？(Msg0015)
                If gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？") Then
                    ' Deletes the TB_Death row whose ID matches the current grid row, then
                    ' reloads. If the reload fails, its DeathListException has already been
                    ' reported and is caught and ignored below.
                    Call mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_Death")
                    Call Set_AllData_Death()
                End If
            End If
        Catch ex As DeathListException
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeathList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ' ******************************************************************************
    '   機能: 印刷ボタンクリックイベント
    ' 
    '   返り: 
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            ' With no rows there is no CurrentRow, and the print call below needs its ID.
            If dgvList.RowCount = 0 Then Exit Sub

            Dim MySTable As New DataTable("table")
            Dim MySrow As DataRow = Nothing

            ' 印刷書類を振り分ける
            MySTable.Columns.Add("Form")
            MySTable.Columns.Add("DocName")
            MySTable.Columns.Add("2")
            MySTable.Columns.Add("3")
            ' The row is built from the table's schema but never added to its Rows. Only this
            ' detached row goes on to the print calls.
            MySrow = MySTable.NewRow
            MySrow.Item("Form") = "E02"
            MySrow.Item("DocName") = "宅地建物取引主任者死亡等届出書"
            MySrow.Item("2") = "宅地建物取引主任者死亡等届出書"
            MySrow.Item("3") = "E02"

            ' ExecPrint runs only when OpenPrintOption returns True, and it receives the option
            ' row and the selected record's ID.
            If mclsCP.OpenPrintOption(3003, MySrow, True) Then
                Call mclsCP.ExecPrint(MySrow, dgvList.CurrentRow.Cells("ID").Value)
            End If

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositList - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext)

        End Try
    End Sub

    ' ******************************************************************************
    '   機能: ボタンイベント
    ' 
    '   返り: 
    '   機能: ボタンイベントフォーム表示
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub Go_Form(intBtnEvent As clsCommon.enmBtnEvent)
        Try
            Dim objForm As New frmEditOtherDocDeath
            ' lngRow stays 0 for an add, which skips reselection later. For an edit it holds the
            ' record ID, so editing ID 42 reselects the row whose ID is 42 after the reload.
            Dim lngRow As Long = 0

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                lngRow = dgvList.CurrentRow.Cells("ID").Value
                objForm.SelectID = lngRow
            End If
            objForm.btnEvent = intBtnEvent
            ' ShowDialog blocks until the detail form closes, so the reload below sees whatever it
            ' saved.
            objForm.ShowDialog()

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly here.
            Call objForm.Dispose()

            ' The reload runs after every dialog, including an add or a cancel, so the grid always
            ' matches the table.
            Call Set_AllData_Death()
            If lngRow > 0 Then
                Call Set_SelectDataGridView(lngRow)
            End If
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeathList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ' ******************************************************************************
    '   機能: 死亡届出書データを取得する
    ' 
    '   返り: なし
    '   機能: 死亡届出書テーブルから会社コードで抽出し、死亡届出書データセットに結果セットを返す。
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub Set_AllData_Death()
        Dim objCon As New OleDb.OleDbConnection
        Dim objDA As New OleDb.OleDbDataAdapter
        Dim objPa As OleDb.OleDbParameter

        Try
            objCon.ConnectionString = gstrCon
            objDA.SelectCommand = New OleDb.OleDbCommand(mstrDeathSQLSel & mstrDeathOrderby, objCon)

            ' Only the value counts, which is the current company code; the name is just a label
            ' for the positional placeholder.
            objPa = New OleDb.OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
            objDA.SelectCommand.Parameters.Add(objPa)

            ' Clear empties the rows but keeps the tables, so repeated fills do not pile up rows
            ' and the grid stays bound to the same Tables(0).
            Call mdsDeath.Clear()
            ' Fill opens and closes the connection itself. On the first call it creates the table
            ' the grid later binds to.
            Call objDA.Fill(mdsDeath)
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeathList - Set_AllData_Death", ex.StackTrace)
            ' The cause is reported here first, so callers catching DeathListException know the
            ' message was already shown.
            Throw New DeathListException
        Finally
            ' Runs on both success and failure, releasing the connection and the adapter.
            Call objCon.Dispose()
            Call objDA.Dispose()
        End Try

    End Sub

    ' ******************************************************************************
    '   機能: データバインド
    ' 
    '   返り: なし
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub Set_Bindings()

        Try
            ' Turning off column generation means only the designer's columns appear, each mapped
            ' by name to the same-named field.
            dgvList.AutoGenerateColumns = False

            dgvList.Columns("Title").DataPropertyName = "Title"
            dgvList.Columns("AddDate").DataPropertyName = "AddDate"
            dgvList.Columns("ID").DataPropertyName = "ID"
            dgvList.DataSource = mdsDeath.Tables(0)

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeathList - Set_Binding", ex.StackTrace)
            Throw New DeathListException
        End Try
    End Sub

    ' ******************************************************************************
    '   機能: DataGridView行選択
    ' 
    '   返り: なし
    '   機能: データグリッドビュー上の行を選択する
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub Set_SelectDataGridView(lngID As Long)
        Try
            With dgvList
                ' Scans every row for a matching ID. If none matches, for example when the record
                ' was deleted in the dialog, the selection stays as the reload left it.
                For i As Integer = 0 To .RowCount - 1
                    If .Rows(i).Cells("ID").Value = lngID Then
                        .Rows(i).Selected = True
                        ' Setting CurrentCell moves CurrentRow as well as the highlight, and Edit,
                        ' Delete and Print all read CurrentRow.
                        .CurrentCell = .Item(0, i)
                    End If
                Next
            End With
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeathList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ' ******************************************************************************
    '   機能: 閉じるボタンクリックイベント
    ' 
    '   返り: なし
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Call Me.Close()
    End Sub

    ' ******************************************************************************
    '   機能: 内部エラー例外クラス
    ' 
    '   返り: なし
    '   機能: 
    ' 
    '   備考: 
    ' ******************************************************************************
    Private Class DeathListException
        Inherits ApplicationException
        ''' <summary>
        ''' Its constructors only pass through to ApplicationException. This form throws it with no
        ''' message, purely as a signal that gErrMsg already reported the cause.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
End Class
