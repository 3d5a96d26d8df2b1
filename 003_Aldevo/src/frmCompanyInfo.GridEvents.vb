' Code-behind event handling for the company information form: GrapeCity MultiRow grids for trade
' performance, agent performance, business history, asset records, business codes and group
' companies, plus a DataGridView of stockholders. Date cells in four of the grids open a shared
' calendar builder (mclsCP.Set_DateBuilder), either by a click or by pressing Space while the grid
' has focus. The picked value is then pushed through the grid's own edit cycle.
' Set_TemplateControl must bind every grid to its template before the grids are used.
' SaveBusinessHistory writes the single business-history row back to TB_WORK, and the stockholder
' delete path removes a row in TB_STOCKHOLDER and then reloads the list through Set_Stock.
Imports GrapeCity.Win.MultiRow
Imports System.Math
Imports System.Data.SqlClient
Imports Aldevo.Extensions
Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    '-------------------------
    '株主を選択時の処理
    '-------------------------
    Private Sub Set_StockHolder_SelectDataGridView(ByVal lngCD As Long)
        ' Moves the grid's selection and current row to the stockholder whose StockID equals
        ' lngCD, and falls back to the first row when no row matches. Example: with rows holding
        ' StockID 5, 8 and 12, lngCD = 8 selects row index 1, while lngCD = 99 selects row 0.
        Try
            ' bolHit records whether the loop found a match, so the fallback below only runs when
            ' nothing was selected.
            Dim bolHit As Boolean = False
            '何も選択していない時
            For intCnt As Integer = 0 To dgvStockHolder.RowCount - 1
                If dgvStockHolder.Rows(intCnt).Cells("StockID").Value = lngCD Then
                    dgvStockHolder.Rows(intCnt).Selected = True
                    ' CurrentCell is set as well as Selected, because the highlight alone would
                    ' not move the current row. Reusing the existing CurrentCell.ColumnIndex keeps
                    ' the user in the same column.
                    dgvStockHolder.CurrentCell = dgvStockHolder(dgvStockHolder.CurrentCell.ColumnIndex, intCnt)
                    bolHit = True
                    ' Stops at the first match, so if StockID values repeat, only the earliest row
                    ' is chosen.
                    Exit For
                End If
            Next
            ' The fallback needs at least one row, because Rows(0) would fail on an empty grid.
            If dgvStockHolder.RowCount > 0 And bolHit = False Then
                dgvStockHolder.Rows(0).Selected = True
                dgvStockHolder.CurrentCell = dgvStockHolder(dgvStockHolder.CurrentCell.ColumnIndex, 0)
            End If
        Catch ex As Exception
            ' Exceptions are reported with their stack trace and not rethrown, so the caller
            ' carries on even if the selection was not applied.
            gErrMsg("frmCompanyInfo - Set_StockHolder_SelectDataGridView", ex.StackTrace)
        End Try
    End Sub
    '/*****************************************************************************************
    'キー操作時イベント
    '******************************************************************************************/
    Private Sub frmAddTradePerformance_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Four blocks follow the same pattern, one per grid, and each acts only when its grid has
        ' focus. Space opens the calendar on the current cell when that cell's name is in the
        ' block's list of date cells.
        Try
            'スペースキー押下時カレンダー表示
            If e.KeyCode = Keys.Space And (MrowBusinessHistory.Focused) Then
                ' The key is swallowed before the cell name is checked. As a result, Space does
                ' nothing in any cell of a focused grid, not only in the date cells.
                e.Handled = True
                e.SuppressKeyPress = True
                ' These names must match the cell names in the business-history template; any
                ' other cell is ignored.
                Dim targetNames As String() = {"txtDate1", "txtDate2", "txtDate3", "txtDate4", "txtDate5", "txtDate6", "txtDate7"}
                If targetNames.Contains(MrowBusinessHistory.CurrentCell.Name) Then
                    Dim bolCancel As Boolean = False
                    ' Opens the date builder on the grid's current cell in year-month-day mode,
                    ' with the Japanese date-string calendar. bolCancel is read afterwards to
                    ' decide whether the value is committed.
                    mclsCP.Set_DateBuilder(Me.MrowBusinessHistory.Rows(Me.MrowBusinessHistory.CurrentCell.RowIndex). _
                        Cells(MrowBusinessHistory.CurrentCell.Name), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD _
                        , clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                    ' The edit cycle is started only when bolCancel is still False after the
                    ' builder returns, so cancelling leaves the cell untouched.
                    If bolCancel = False Then
                        ' Entering edit mode and then flagging the cell dirty makes the grid treat
                        ' the new date as a user change, so its usual validation and commit steps
                        ' run on it.
                        MrowBusinessHistory.BeginEdit(True)
                        MrowBusinessHistory.NotifyCurrentCellDirty(True)
                    End If
                End If
            End If
            'スペースキー押下時カレンダー表示
            If e.KeyCode = Keys.Space And (mrowAddTradePerformance.Focused) Then
                e.Handled = True
                e.SuppressKeyPress = True
                ' Trade-performance rows have only two date cells, the start and end of a period.
                Dim targetNames As String() = {"PeriodFrom", "PeriodTo"}
                If targetNames.Contains(mrowAddTradePerformance.CurrentCell.Name) Then
                    Dim bolCancel As Boolean = False
                    mclsCP.Set_DateBuilder(Me.mrowAddTradePerformance.Rows(Me.mrowAddTradePerformance.CurrentCell.RowIndex). _
                        Cells(mrowAddTradePerformance.CurrentCell.Name), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD _
                        , clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                    If bolCancel = False Then
                        mrowAddTradePerformance.BeginEdit(True)
                        mrowAddTradePerformance.NotifyCurrentCellDirty(True)
                    End If
                End If
            End If
            'スペースキー押下時カレンダー表示
            If e.KeyCode = Keys.Space And (mrowAddAgentPerformance.Focused) Then
                e.Handled = True
                e.SuppressKeyPress = True
                ' Same period cells as the trade-performance grid, because both grids are built on
                ' matching template layouts.
                Dim targetNames As String() = {"PeriodFrom", "PeriodTo"}
                If targetNames.Contains(mrowAddAgentPerformance.CurrentCell.Name) Then
                    Dim bolCancel As Boolean = False
                    mclsCP.Set_DateBuilder(Me.mrowAddAgentPerformance.Rows(Me.mrowAddAgentPerformance.CurrentCell.RowIndex). _
                        Cells(mrowAddAgentPerformance.CurrentCell.Name), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD _
                        , clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                    If bolCancel = False Then
                        mrowAddAgentPerformance.BeginEdit(True)
                        mrowAddAgentPerformance.NotifyCurrentCellDirty(True)
                    End If
                End If
            End If
            'スペースキー押下時カレンダー表示
            If e.KeyCode = Keys.Space And (mrowGroup.Focused) Then
                e.Handled = True
                e.SuppressKeyPress = True
                ' In the group grid, only the cell named txtSubscribeDate takes the calendar.
                Dim targetNames As String() = {"txtSubscribeDate", "txtSubscribeDate"}
                If targetNames.Contains(mrowGroup.CurrentCell.Name) Then
                    Dim bolCancel As Boolean = False
                    mclsCP.Set_DateBuilder(Me.mrowGroup.Rows(Me.mrowGroup.CurrentCell.RowIndex). _
                        Cells(mrowGroup.CurrentCell.Name), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD _
                        , clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                    If bolCancel = False Then
                        mrowGroup.BeginEdit(True)
                        mrowGroup.NotifyCurrentCellDirty(True)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure in the four blocks ends up here and is only reported, so the key event
            ' still returns normally.
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_KeyDown", ex.StackTrace)
        End Try
    End Sub
    '------------------------
    '活動主要取引先
    '------------------------
    Private Sub mrowAddTradePerformance_UserDeletingRow(sender As Object, e As RowCancelEventArgs) Handles mrowAddTradePerformance.UserDeletingRow
        Try
            ' Asks for confirmation before the grid removes a trade-performance row. Answering no
            ' sets e.Cancel, which keeps the row.
            Dim mgrid As GcMultiRow = CType(sender, GcMultiRow)
            ' The prompt is shown only when rows are selected; with no selection, the deletion
            ' goes ahead without a question.
            If mgrid.SelectedRows.Count > 0 Then
                If Not (gMsgbox(enmMsgbox.msgQuestion, gstrDelete)) Then e.Cancel = True
            End If
        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_UserDeletingRow", ex.StackTrace)
        End Try
    End Sub
    '------------------------
    '主要代理実績
    '------------------------
    Private Sub mrowAddAgentPerformance_UserDeletingRow(sender As Object, e As RowCancelEventArgs) Handles mrowAddAgentPerformance.UserDeletingRow
        Try
            ' Same confirmation rule as the trade-performance grid, applied to the
            ' agent-performance grid.
            Dim mgrid As GcMultiRow = CType(sender, GcMultiRow)
            If mgrid.SelectedRows.Count > 0 Then
                If Not (gMsgbox(enmMsgbox.msgQuestion, gstrDelete)) Then e.Cancel = True
            End If
        Catch ex As Exception
            gErrMsg("frmAddAgentPerformance - frmAddAgentPerformance_UserDeletingRow", ex.StackTrace)
        End Try
    End Sub
    '-------------------------------
    '活動主要取引先データエラー発生時エラーメッセージ表示処理
    '-------------------------------
    Private Sub mrowAddTradePerformance_DataError(sender As Object, e As DataErrorEventArgs) Handles mrowAddTradePerformance.DataError
        ' Shows the grid's data error (for example, a value that cannot be converted for the cell)
        ' as a stop message. When e.Exception is Nothing, nothing is shown.
        If e.Exception IsNot Nothing Then
            Call gMsgbox(enmMsgbox.msgStop, e.Exception.Message)
        End If
    End Sub
    '-------------------------------
    '主要代理実績データエラー発生時エラーメッセージ表示処理
    '-------------------------------
    Private Sub mrowAddResume_DataError(sender As Object, e As DataErrorEventArgs) Handles mrowAddAgentPerformance.DataError
        ' Same message handling as the trade-performance grid; the method name differs but it is
        ' wired to the agent-performance grid.
        If e.Exception IsNot Nothing Then
            Call gMsgbox(enmMsgbox.msgStop, e.Exception.Message)
        End If
    End Sub
    '-------------------------------
    '事業履歴データエラー発生時エラーメッセージ表示処理
    '-------------------------------
    Private Sub frmBusinessHistory_DataError(sender As Object, e As DataErrorEventArgs) Handles MrowBusinessHistory.DataError
        ' Reports conversion or commit errors from the business-history grid in the same way.
        If e.Exception IsNot Nothing Then
            Call gMsgbox(enmMsgbox.msgStop, e.Exception.Message)
        End If
    End Sub
    '------------------------------
    '資産把握元データエラー発生時エラーメッセージ表示処理
    '------------------------------
    Private Sub mrowAddAssetRecord_DataError(sender As Object, e As DataErrorEventArgs) Handles mrowAddAssetRecord.DataError
        ' Reports data errors from the asset-record grid in the same way.
        If e.Exception IsNot Nothing Then
            Call gMsgbox(enmMsgbox.msgStop, e.Exception.Message)
        End If
    End Sub
    '-----------------------------
    'テンプレートをコントロールに紐付け
    '-----------------------------
    Private Sub Set_TemplateControl()
        ' Gives each of the six grids a fresh instance of its own template. It must run before
        ' rows are loaded, because the templates define the cell names that the other handlers and
        ' SaveBusinessHistory look up.
        Try
            '活動主要取引先
            Dim tradeperformance As New mrowAddTradePerformance()
            Me.mrowAddTradePerformance.Template = tradeperformance

            '主要代理実績
            Dim agentperformance As New mrowAddAgentPerformance()
            Me.mrowAddAgentPerformance.Template = agentperformance

            '事業履歴
            Dim BusinessHistory As New mrowBusinessHistory()
            MrowBusinessHistory.Template = BusinessHistory

            '資産把握元
            Dim assetrecord As New mrowAddAssetRecord()
            Me.mrowAddAssetRecord.Template = assetrecord

            '事業内容
            Dim BusinessCode As New mrowBusinessCode()
            ' The business-code combo cells are filled on the template before it is assigned to
            ' the grid, so the cells already hold their items when the grid takes the template.
            Set_ComboBoxCell(BusinessCode)
            mrowBusiness.Template = BusinessCode

            'グループ会社
            Dim Group As New mrowGroup()
            ' The group template receives its combo items in the same order, filled first and
            ' assigned afterwards.
            Set_ComboBoxCellGroup(Group)
            mrowGroup.Template = Group
        Catch ex As Exception
            ' A failure here is shown as a stop error and then turned into
            ' frmCompanyInfoException, so the caller can stop opening the form instead of running
            ' with unbound grids.
            gErrMsg("frmAddTradePerformance - Set_TemplateControl", ex.StackTrace, enmErrMsg.errStop)
            Throw New frmCompanyInfoException
        End Try
    End Sub
    '------------------------------
    '活動主要取引先カレンダー表示
    '------------------------------
    Private Sub mrowAddTradePerformance_CellClick(sender As Object, e As CellEventArgs) Handles mrowAddTradePerformance.CellClick
        ' A click on a period cell opens the same calendar as the Space key. Here the target cell
        ' comes from e.RowIndex and e.CellName, not from CurrentCell, so the clicked cell is used
        ' even before it becomes current.
        Try
            Dim mgrid As GcMultiRow = CType(sender, GcMultiRow)
            Dim targetNames As String() = {"PeriodFrom", "PeriodTo"}
            If targetNames.Contains(e.CellName) Then
                Dim bolCancel As Boolean = False
                mclsCP.Set_DateBuilder(mgrid.Rows(e.RowIndex).Cells(e.CellName), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                ' As with the key path, the value is committed through BeginEdit and
                ' NotifyCurrentCellDirty only when the builder was not cancelled.
                If bolCancel = False Then
                    mgrid.BeginEdit(True)
                    mgrid.NotifyCurrentCellDirty(True)
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_CellClick", ex.StackTrace)
        End Try
    End Sub
    '---------------------
    '主要代理実績カレンダー表示
    '---------------------
    Private Sub mrowAddAgentPerformance_CellClick(sender As Object, e As CellEventArgs) Handles mrowAddAgentPerformance.CellClick
        Try
            ' Click-driven calendar for the agent-performance period cells, following the same
            ' steps as the trade-performance grid.
            Dim mgrid As GcMultiRow = CType(sender, GcMultiRow)
            Dim targetNames As String() = {"PeriodFrom", "PeriodTo"}
            If targetNames.Contains(e.CellName) Then
                Dim bolCancel As Boolean = False
                mclsCP.Set_DateBuilder(mgrid.Rows(e.RowIndex).Cells(e.CellName), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                If bolCancel = False Then
                    mgrid.BeginEdit(True)
                    mgrid.NotifyCurrentCellDirty(True)
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmAddAgentPerformance - frmAddAgentPerformance_CellClick", ex.StackTrace)
        End Try
    End Sub
    '---------------------
    '事業履歴カレンダー表示
    '---------------------
    Private Sub MrowBusinessHistory_CellClick(sender As Object, e As CellEventArgs) Handles MrowBusinessHistory.CellClick
        Try
            Dim mgrid As GcMultiRow = CType(sender, GcMultiRow)
            ' The seven business-history date cells accept the calendar on click; the paired
            ' history text cells do not.
            Dim targetNames As String() = {"txtDate1", "txtDate2", "txtDate3", "txtDate4", "txtDate5", "txtDate6", "txtDate7"}
            If targetNames.Contains(e.CellName) Then
                Dim bolCancel As Boolean = False
                mclsCP.Set_DateBuilder(mgrid.Rows(e.RowIndex).Cells(e.CellName), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                If bolCancel = False Then
                    mgrid.BeginEdit(True)
                    mgrid.NotifyCurrentCellDirty(True)
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmBusinessHistory - frmBusinessHistory_CellClick", ex.StackTrace)
        End Try
    End Sub
    '----------------------------
    'グループ会社カレンダー表示処理
    '----------------------------
    Private Sub MrowGroup_CellClick(sender As Object, e As CellEventArgs) Handles mrowGroup.CellClick
        Try
            Dim mgrid As GcMultiRow = CType(sender, GcMultiRow)
            ' Only the subscription date cell in the group grid opens the calendar on click.
            Dim targetNames As String() = {"txtSubscribeDate"}
            If targetNames.Contains(e.CellName) Then
                Dim bolCancel As Boolean = False
                mclsCP.Set_DateBuilder(mgrid.Rows(e.RowIndex).Cells(e.CellName), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                If bolCancel = False Then
                    mgrid.BeginEdit(True)
                    mgrid.NotifyCurrentCellDirty(True)
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - frmCompanyInfo_CellClick", ex.StackTrace)
        End Try
    End Sub
    '-------------------------------
    '活動主要取引先デフォルト値表示処理
    '-------------------------------
    Private Sub mrowAddTradePerformance_DefaultValuesNeeded(sender As Object, e As RowEventArgs) Handles mrowAddTradePerformance.DefaultValuesNeeded
        Try

        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_DefaultValuesNeeded", ex.StackTrace)
        End Try
    End Sub
    '----------------------
    '主要代理実績デフォルト値表示処理
    '----------------------
    Private Sub mrowAddAgentPerformance_DefaultValuesNeeded(sender As Object, e As RowEventArgs) Handles mrowAddAgentPerformance.DefaultValuesNeeded
        Try

        Catch ex As Exception
            gErrMsg("frmAddAgentPerformance - frmAddAgentPerformance_DefaultValuesNeeded", ex.StackTrace)
        End Try
    End Sub
    Private Sub mrowAddTradePerformance_CellValidating(sender As Object, e As CellValidatingEventArgs) Handles mrowAddTradePerformance.CellValidating

    End Sub

    Private Sub mrowAddAgentPerformance_CellValidating(sender As Object, e As CellValidatingEventArgs) _
        Handles mrowAddAgentPerformance.CellValidating

    End Sub
    '-----------------------------
    '事業履歴保存
    '-----------------------------
    Private Sub SaveBusinessHistory()
        ' Writes the business-history grid back to the TB_WORK row named by the ID cell of the
        ' grid's first row. It sets seven date and history pairs and stamps BelongCompanyCD with
        ' mlngCompanyCD. Only row 0 is read, so the grid is expected to hold a single record.
        Dim clsDB As clsDatabase
        Try
            clsDB = New clsDatabase
            ' Each DateN/HistoryN column takes its value from the cells txtDateN/txtHistoryN. For
            ' example, the txtDate3 cell goes through @Date3 into Date3. Renaming a template cell
            ' breaks the lookup for that pair.
            Dim strSQL As String = "UPDATE TB_WORK SET BelongCompanyCD=@BelongCompanyCD,Date1=@Date1,History1=@History1,Date2=@Date2,History2=@History2,
                                          Date3=@Date3,History3=@History3,Date4=@Date4,History4=@History4,Date5=@Date5,History5=@History5,
                                          Date6=@Date6,History6=@History6,Date7=@Date7,History7=@History7 WHERE ID=@ID"
            ' Parameters go into a list and are passed together with the statement, so the cell
            ' values are never built into the SQL text.
            Dim sqlParamList As New List(Of SqlParameter)

            ' AddSqlParameter hands back the added parameter, which lets each value be assigned on
            ' the same line it is added. If the grid has no rows, Rows(0) throws at this point and
            ' the general handler below catches it.
            sqlParamList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = Me.MrowBusinessHistory.Rows(0).Cells("ID").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            ' Date cells are sent as DateTime and history cells as NVarChar, with the cell value
            ' passed as it stands.
            sqlParamList.AddSqlParameter(New SqlParameter("@Date1", SqlDbType.DateTime)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtDate1").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@History1", SqlDbType.NVarChar)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtHistory1").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@Date2", SqlDbType.DateTime)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtDate2").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@History2", SqlDbType.NVarChar)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtHistory2").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@Date3", SqlDbType.DateTime)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtDate3").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@History3", SqlDbType.NVarChar)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtHistory3").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@Date4", SqlDbType.DateTime)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtDate4").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@History4", SqlDbType.NVarChar)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtHistory4").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@Date5", SqlDbType.DateTime)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtDate5").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@History5", SqlDbType.NVarChar)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtHistory5").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@Date6", SqlDbType.DateTime)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtDate6").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@History6", SqlDbType.NVarChar)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtHistory6").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@Date7", SqlDbType.DateTime)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtDate7").Value
            sqlParamList.AddSqlParameter(New SqlParameter("@History7", SqlDbType.NVarChar)).Value = Me.MrowBusinessHistory.Rows(0).Cells("txtHistory7").Value

            ' The statement runs through ExecuteScalar, and its return value is not used.
            clsDB.ExecuteScalar(strSQL, sqlParamList)
        Catch ex As DBConcurrencyException
            ' The concurrency case is caught before the general Exception, so the error message
            ' can start with gstrDBConcurrencyException. Neither handler rethrows, so callers do
            ' not learn that the save failed.
            gErrMsg("frmCompanyInfo - SaveBusinessHistory", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - SaveBusinessHistory", ex.StackTrace, enmErrMsg.errStop)
        Finally
        End Try

    End Sub
#Region "購入株"
    '-------------------
    '(画面)購入株主追加・修正ボタンクリック処理
    '-------------------
    Private Sub cmdAddStock_Click(sender As Object, e As EventArgs) Handles cmdAddStock.Click
        ' フォーム処理を実行   
        Call Go_FormStockHolder(clsCommon.enmBtnEvent._Add)
    End Sub
    '-------------------
    '(画面)購入株主修正ボタンクリック処理
    '-------------------
    Private Sub cmdEditStock_Click(sender As Object, e As EventArgs) Handles cmdEditStock.Click
        ' フォーム処理を実行   
        Call Go_FormStockHolder(clsCommon.enmBtnEvent._Edit)
    End Sub
    '-------------------
    '(画面)購入株主削除ボタンクリック処理
    '-------------------
    Private Sub cmdDeleteStock_Click(sender As Object, e As EventArgs) Handles cmdDeleteStock.Click
        ' Deletes the current stockholder row after confirmation, then reloads the list and
        ' selects the first row.
        Try
            ' An empty grid exits at once, because no row exists to confirm or delete.
            If dgvStockHolder.RowCount < 1 Then Exit Sub
            ' The inner Try keeps a failed delete from skipping the reload below; the error is
            ' shown as a stop message and the flow continues.
            Try
                If gMsgbox(enmMsgbox.msgQuestion, "削除してもよろしいですか？", "削除の確認") = True Then
                    Dim clsDB As clsDatabase
                    clsDB = New clsDatabase
                    Dim strSQL As String = "DELETE FROM TB_STOCKHOLDER WHERE ID=@ID"
                    Dim sqlParamList As New List(Of SqlParameter)
                    ' The key comes from the StockID cell of the grid's current row, which can
                    ' differ from a row the user only highlighted.
                    sqlParamList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value =
                            dgvStockHolder.CurrentRow.Cells("StockID").Value
                    clsDB.ExecuteScalar(strSQL, sqlParamList)
                End If

            Catch ex As Exception
                gErrMsg("frmCompanyInfo - cmdDeleteStock_Click", ex.StackTrace, enmErrMsg.errStop)
            End Try
            ' Set_Stock runs in every case that gets past the empty check: after a delete, after
            ' the user declines, and after a failed delete.
            Call Set_Stock()
            ' After the reload, the first row is selected if any rows remain, instead of returning
            ' to the row that was deleted.
            If dgvStockHolder.RowCount > 0 Then dgvStockHolder.Rows(0).Selected = True
        Catch ex As Exception
            ' Errors from the reload or the re-selection are reported without the stop flag and
            ' are not rethrown.
            gErrMsg("frmCompanyInfo - cmdDeleteStaffMst_Click", ex.StackTrace)
        End Try
    End Sub
#End Region
End Class
