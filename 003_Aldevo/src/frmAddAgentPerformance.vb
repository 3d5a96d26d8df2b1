' Loads the TB_MediationInfo rows of one company code into a GcMultiRow grid, lets the user edit
' them, and writes the changes back on Save & Close. The caller sets CompanyCDInfo before the form
' loads. Load then fills two datasets from one query: one is bound to the grid, and the other is
' kept as the list of stored IDs. On save, the grid is compared with that list to choose between
' INSERT, UPDATE and DELETE, and new IDs come from MAX(ID)+1 in the table. Failures are reported
' through gErrMsg, and AddAgentPerformanceException tells Load that a failure was already
' reported.
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports Aldevo.Extensions

Public Class frmAddAgentPerformance

    ''' <summary>
    ''' Used only for the date builder on the two period cells. Database writes on save go through a
    ''' separate clsDatabase created inside cmdSaveClose_Click.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    ''' <summary>
    ''' Used only by GetMediationInfoID to open and close its own connection.
    ''' </summary>
    Private mclsDB As New clsDatabase

    ''' <summary>データセット</summary>
    Private mds As New DataSet

    ''' <summary>リピーター用データセット</summary>
    Private mrmds As New DataSet

    ''' <summary>
    ''' Snapshot of the stored rows, taken at load and extended by each row inserted on save. It is
    ''' never bound to the grid and is only compared against on save.
    ''' </summary>
    Private cntmds As New DataSet

    ''' <summary>SQL</summary>
    Private mstrAddAgentPerformanceSQL As String = "SELECT TB_MediationInfo.* FROM TB_MediationInfo WHERE TB_MediationInfo.BelongCompanyCD > 0 " &
        "And TB_MediationInfo.BelongCompanyCD = ?"

    ''' <summary>担当者看板（会社コード)</summary>
    Private mlngCompanyCD As Long

    ''' <summary>
    ''' Must be set before the form loads, because Load reads mlngCompanyCD to run the query. If it
    ''' is left at 0, the query's BelongCompanyCD &gt; 0 filter returns no rows, and every row saved
    ''' is written with BelongCompanyCD 0.
    ''' </summary>
    Public WriteOnly Property CompanyCDInfo As Long
        Set(ByVal Value As Long)
            mlngCompanyCD = Value
        End Set
    End Property

    Private Sub frmAddAgentPerformance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The order matters: the data is filled first, then bound as DataSource, then the template
        ' is set, and only then are the grid's shortcut keys changed.
        Try
            Call Set_AllData()
            ' mrmds.Tables(0) exists only after Set_AllData has filled it, so this line cannot
            ' move above the fill.
            mrowAddAgentPerformance.DataSource = mrmds.Tables(0)
            Call Set_TemplateControl()
            ' The grid's own Escape action is removed and replaced by CustomCancelAction, which
            ' only cancels a dirty edit in progress.
            Call Me.mrowAddAgentPerformance.ShortcutKeyManager.Unregister(System.Windows.Forms.Keys.Escape)
            Call Me.mrowAddAgentPerformance.ShortcutKeyManager.Register(New CustomCancelAction, System.Windows.Forms.Keys.Escape)
            ' Lets the form's KeyDown handler see Enter before the focused control does, so Enter
            ' can be turned into Tab.
            Me.KeyPreview = True
        Catch ex As AddAgentPerformanceException
            ' Set_AllData and Set_TemplateControl already showed the error before throwing this
            ' type, so the form only closes here.
            Close()
        Catch ex2 As Exception
            ' Any other failure was not reported yet, so it is shown here before the form closes.
            Call gErrMsg("frmAddAgentPerformance - frmAddAgentPerformance_Load", ex2.StackTrace, enmErrMsg.errStop, "")
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills two datasets from the same query. mrmds is bound to the grid and takes the edits,
    ''' while cntmds keeps the stored rows (as loaded, plus rows inserted since) so the save can tell inserts, updates and
    ''' deletes apart. Failures are reported here and rethrown as AddAgentPerformanceException.
    ''' </summary>
    Private Sub Set_AllData()
        ' Local connection and adapter. The Finally block disposes both whether the fill succeeds
        ' or fails.
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        Try
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand(mstrAddAgentPerformanceSQL, cn)
            ' OleDb binds parameters by position, so this single parameter fills the single ? in
            ' the query whatever its name is.
            Dim BelongCompanyCD As New OleDb.OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            da.SelectCommand.Parameters.Add(BelongCompanyCD)
            ' The same query runs twice. Each dataset gets its own Tables(0), so edits to the
            ' grid's table never change cntmds.
            da.Fill(mrmds)
            ' cntmds must hold the same IDs as the grid at load time. Otherwise the save would
            ' insert stored rows again or miss deletes.
            da.Fill(cntmds)
        Catch ex As Exception
            Call gErrMsg("frmAddAgentPerformance - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddAgentPerformanceException
        Finally
            ' DataAdapter.Fill opens and closes a closed connection itself, so nothing here opens
            ' cn. Disposing it is enough.
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    Private Sub frmAddAgentPerformance_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            '   Enterキーの場合
            If e.KeyCode = Keys.Enter Then
                ' Marking the key handled stops the default Enter behaviour. The Tab that is sent
                ' then moves focus to the next control.
                e.Handled = True
                '   Tabキーの送信
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmAddAgentPerformance - frmAddAgentPerformance_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when rows are selected. Answering no cancels the delete.
    ''' Otherwise the row leaves the grid, and if it was stored, the save deletes it from
    ''' the table.
    ''' </summary>
    Private Sub mrowAddAgentPerformance_UserDeletingRow(sender As Object, e As RowCancelEventArgs) Handles mrowAddAgentPerformance.UserDeletingRow
        Dim mr As GcMultiRow
        Try
            ' The sender is the grid that raised the event. Its SelectedRows decide whether the
            ' confirmation is shown at all.
            mr = DirectCast(sender, GcMultiRow)
            '   選択行がある場合
            If mr.SelectedRows.Count > 0 Then
                '   削除確認表示
                If Not gMsgbox(enmMsgbox.msgQuestion, gstrDelete, "") Then
                    '   キャンセル
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("frmAddAgentPerformance - frmAddAgentPerformance_UserDeletingRow", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the message of a binding or validation exception raised by the grid. When e.Exception
    ''' is Nothing, nothing is shown.
    ''' </summary>
    Private Sub mrowAddResume_DataError(sender As Object, e As DataErrorEventArgs) Handles mrowAddAgentPerformance.DataError
        '   例外が発生している場合
        If Not e.Exception Is Nothing Then
            '   例外のメッセージ表示
            Call gMsgbox(enmMsgbox.msgStop, e.Exception.Message, "")
        End If
    End Sub

    Private Sub Set_TemplateControl()
        Try
            ' Builds a fresh template instance and assigns it after the grid is already bound. On
            ' failure the error is reported here and rethrown so Load closes the form.
            Dim t As New mrowAddAgentPerformance
            mrowAddAgentPerformance.Template = t
        Catch ex As Exception
            Call gErrMsg("frmAddAgentPerformance - Set_TemplateControl", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddAgentPerformanceException
        End Try
    End Sub

    Private Sub mrowAddAgentPerformance_CellClick(sender As Object, e As CellEventArgs) Handles mrowAddAgentPerformance.CellClick
        Try
            Dim mr As GcMultiRow = CType(sender, GcMultiRow)
            ' Only the two period cells open the date builder. Clicks on any other cell do nothing
            ' here.
            If {"PeriodFrom", "PeriodTo"}.Contains(e.CellName) Then
                Dim isContinue As Boolean = False
                ' isContinue starts False, and the result is read only through this argument after
                ' the call.
                Call mclsCP.Set_DateBuilder(CType(mr.Rows(e.RowIndex), Section).Cells(e.CellName), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._MultiRow, isContinue, clsCommon.enmCalendarType._JpDateStr)
                ' When isContinue is still False, the grid enters edit mode with the text selected
                ' and marks the cell dirty, so the picked date is committed to the bound row.
                If Not isContinue Then
                    mr.BeginEdit(True)
                    mr.NotifyCurrentCellDirty(True)
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("frmAddAgentPerformance - frmAddAgentPerformance_CellClick", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub mrowAddAgentPerformance_DefaultValuesNeeded(sender As Object, e As RowEventArgs) Handles mrowAddAgentPerformance.DefaultValuesNeeded
        Try
        Catch ex As Exception
            Call gErrMsg("frmAddAgentPerformance - frmAddAgentPerformance_DefaultValuesNeeded", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Chooses one of three paths. The last grid row is treated as the blank new-row line, so
    ''' Rows.Count = 1 means no data rows and loops stop at Count - 2. Path one: an empty grid with
    ''' stored rows deletes the whole company. Path two: nothing stored inserts every row. Path
    ''' three: any other case updates or inserts each row, then deletes stored IDs that are gone.
    ''' The form closes only if every statement succeeds.
    ''' </summary>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            ' Every INSERT, UPDATE and DELETE on save goes through this one instance, with its
            ' SqlClient parameter lists.
            Dim dba As New clsDatabase

            ' Lists 26 columns, the same ones the UPDATE sets. Order is bracketed because ORDER is
            ' a reserved word in SQL.
            Dim strAddSQL As String = "INSERT INTO TB_MediationInfo (ID,BelongCompanyCD,PeriodFrom,PeriodTo,
                                          LandNumberTrade,LandNumberExchange,LandNumberLendBorrow,LandPrice,LandFeeTrade,LandFeeExchange,LandFeeLendBorrow,
                                          BuildNumberTrade,BuildNumberExchange,BuildNumberLendBorrow,BuildPrice,BuildFeeTrade,BuildFeeExchange,BuildFeeLendBorrow,
                                          LandBuildNumberTrade,LandBuildNumberExchange,LandBuildNumberLendBorrow,LandBuildPrice,LandBuildFeeTrade,LandBuildFeeExchange,
                                          LandBuildFeeLendBorrow,[Order]) VALUES (@ID,@BelongCompanyCD,@PeriodFrom,@PeriodTo,
                                          @LandNumberTrade,@LandNumberExchange,@LandNumberLendBorrow,@LandPrice,@LandFeeTrade,@LandFeeExchange,
                                          @LandFeeLendBorrow,@BuildNumberTrade,@BuildNumberExchange,@BuildNumberLendBorrow,@BuildPrice,@BuildFeeTrade,@BuildFeeExchange,
                                          @BuildFeeLendBorrow,@LandBuildNumberTrade,@LandBuildNumberExchange,@LandBuildNumberLendBorrow,@LandBuildPrice,
                                          @LandBuildFeeTrade,@LandBuildFeeExchange,@LandBuildFeeLendBorrow,@Order)"

            ' Sets ID to the value it is matched on, so the key is unchanged, and every other
            ' column is overwritten from the grid row.
            Dim strUpdateSQL As String = "UPDATE TB_MediationInfo SET ID=@ID,BelongCompanyCD=@BelongCompanyCD,PeriodFrom=@PeriodFrom,PeriodTo=@PeriodTo,LandNumberTrade=@LandNumberTrade,
                                          LandNumberExchange=@LandNumberExchange,LandNumberLendBorrow=@LandNumberLendBorrow,LandPrice=@LandPrice,LandFeeTrade=@LandFeeTrade,
                                          LandFeeExchange=@LandFeeExchange,LandFeeLendBorrow=@LandFeeLendBorrow,BuildNumberTrade=@BuildNumberTrade,
                                          BuildNumberExchange=@BuildNumberExchange,BuildNumberLendBorrow=@BuildNumberLendBorrow,BuildPrice=@BuildPrice,BuildFeeTrade=@BuildFeeTrade,
                                          BuildFeeExchange=@BuildFeeExchange,BuildFeeLendBorrow=@BuildFeeLendBorrow,LandBuildNumberTrade=@LandBuildNumberTrade,
                                          LandBuildNumberExchange=@LandBuildNumberExchange,LandBuildNumberLendBorrow=@LandBuildNumberLendBorrow,LandBuildPrice=@LandBuildPrice,
                                          LandBuildFeeTrade=@LandBuildFeeTrade,LandBuildFeeExchange=@LandBuildFeeExchange,LandBuildFeeLendBorrow=@LandBuildFeeLendBorrow,[Order]=@Order
                                          WHERE ID=@ID"

            Dim strDeleteSQL As String = "DELETE FROM TB_MediationInfo WHERE ID = @ID"

            ' Removes every row of the company in one statement. Path one relies on this when the
            ' grid has been emptied.
            Dim strDeleteCompanyCDSQL As String = "DELETE FROM TB_MediationInfo WHERE BelongCompanyCD = @BelongCompanyCD"

            ' Example: three stored rows with all data rows deleted from the grid leaves only the
            ' new row, so Rows.Count = 1 and cntmds holds 3 rows, and this path runs.
            If mrowAddAgentPerformance.Rows.Count = 1 And cntmds.Tables(0).Rows.Count > 0 Then
                ' The loop runs once per stored row, but each pass issues the same company-wide
                ' DELETE. The first pass removes them all, and later passes match nothing.
                For i As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    Dim List As New List(Of SqlClient.SqlParameter)
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    dba.ExecuteScalar(strDeleteCompanyCDSQL, List)
                Next
            ElseIf cntmds.Tables(0).Rows.Count = 0 And mrowAddAgentPerformance.Rows.Count > 1 Then
                ' Stops at Count - 2 so the blank new-row line is never saved.
                For i As Integer = 0 To mrowAddAgentPerformance.Rows.Count - 2
                    ' A row typed into the grid has no ID yet. The ID is fetched and written into
                    ' the cell, and then used for the INSERT and for cntmds.
                    If IsDBNull(CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value) Then
                        CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value = GetMediationInfoID()
                    End If
                    Dim List As New List(Of SqlClient.SqlParameter)
                    List.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value
                    ' The company code always comes from the form field, not from the grid, so
                    ' every row saved belongs to the company given through CompanyCDInfo.
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    ' The period cells filled by the date builder are sent as DateTime. A DBNull
                    ' cell is passed as it is.
                    List.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFrom", SqlDbType.DateTime)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("PeriodFrom").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@PeriodTo", SqlDbType.DateTime)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("PeriodTo").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberTrade").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberExchange").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberLendBorrow").Value
                    ' Price and fee cells are sent as Money, and count cells as Int.
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandPrice").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeTrade").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeExchange").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeLendBorrow").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberTrade").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberExchange").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberLendBorrow").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BuildPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildPrice").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeTrade").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeExchange").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeLendBorrow").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberTrade").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberExchange").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberLendBorrow").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildPrice").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeTrade").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeExchange").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeLendBorrow").Value
                    List.AddSqlParameter(New SqlClient.SqlParameter("@Order", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("Order").Value
                    ' The insert happens before the next row's ID is fetched, so MAX(ID)+1 moves
                    ' forward. For example, a table whose maximum ID is 41 gives 42 to the first
                    ' new row and 43 to the second.
                    dba.ExecuteScalar(strAddSQL, List)
                    ' Adds a row to cntmds that holds only the new ID. If a later statement fails
                    ' and the form stays open, a second save then updates this row instead of
                    ' inserting it again.
                    cntmds.Tables(0).Rows.Add().Item("ID") = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value
                Next
            Else
                ' Mixed case: rows whose ID was stored are updated and the rest inserted,
                ' then stored IDs that no longer appear in the grid are deleted. An empty grid
                ' with nothing stored also ends up here, and both loops run zero times.
                For i As Integer = 0 To mrowAddAgentPerformance.Rows.Count - 2
                    If IsDBNull(CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value) Then
                        ' The same ID assignment as in path two. Because each insert follows its
                        ' own fetch, new rows in this loop also get consecutive IDs.
                        CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value = GetMediationInfoID()
                    End If
                    ' Update or insert is decided against cntmds (the load plus rows inserted since),
                    ' not against the current table.
                    If cntmds.Tables(0).Select("ID = '" & CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value & "'").Length > 0 Then
                        ' The filter compares against the ID as text. For example, a grid ID of 42
                        ' builds the filter ID = '42', and one match or more means the row was
                        ' stored, so it is updated.
                        Dim List As New List(Of SqlClient.SqlParameter)
                        List.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        List.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFrom", SqlDbType.DateTime)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("PeriodFrom").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@PeriodTo", SqlDbType.DateTime)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("PeriodTo").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandPrice").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildPrice").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildPrice").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@Order", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("Order").Value
                        ' An update changes only the row with this ID. Its BelongCompanyCD is
                        ' rewritten to the form's company code.
                        dba.ExecuteScalar(strUpdateSQL, List)
                    Else
                        ' No stored row has this ID, so the row is inserted with the ID it was
                        ' just given.
                        Dim List As New List(Of SqlClient.SqlParameter)
                        List.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        List.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFrom", SqlDbType.DateTime)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("PeriodFrom").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@PeriodTo", SqlDbType.DateTime)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("PeriodTo").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandNumberLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandPrice").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandFeeLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildNumberLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildPrice").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@BuildFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("BuildFeeLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberTrade", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberExchange", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildNumberLendBorrow", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildNumberLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildPrice", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildPrice").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeTrade", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeTrade").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeExchange", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeExchange").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@LandBuildFeeLendBorrow", SqlDbType.Money)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("LandBuildFeeLendBorrow").Value
                        List.AddSqlParameter(New SqlClient.SqlParameter("@Order", SqlDbType.Int)).Value = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("Order").Value
                        dba.ExecuteScalar(strAddSQL, List)
                        ' Same bookkeeping as in path two. The new ID now counts as stored for any
                        ' later save from this form.
                        cntmds.Tables(0).Rows.Add().Item("ID") = CType(mrowAddAgentPerformance.Rows(i), Section).Cells("ID").Value
                    End If
                Next

                ' Deletes each stored row whose ID matches no saved grid row. A match
                ' exits the scan early, and the delete fires only when the scan reaches the last
                ' saved row without a match.
                For i As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    For j As Integer = 0 To mrowAddAgentPerformance.Rows.Count - 2
                        ' cntmds includes the IDs inserted just above, and each of them matches
                        ' its own grid row, so new rows are never deleted.
                        If cntmds.Tables(0).Rows(i)("ID") = CType(mrowAddAgentPerformance.Rows(j), Section).Cells("ID").Value Then
                            Exit For
                        ElseIf j = mrowAddAgentPerformance.Rows.Count - 2 Then
                            Dim List As New List(Of SqlClient.SqlParameter)
                            ' The row is deleted by ID only. Its entry stays in cntmds.
                            List.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = cntmds.Tables(0).Rows(i)("ID")
                            dba.ExecuteScalar(strDeleteSQL, List)
                        End If
                    Next
                Next
            End If

            ' Reached only when every statement succeeded. On any exception the form stays open
            ' with the user's edits.
            Me.Close()
            '   DBの同時実行例外が発生した場合
        Catch ex As DBConcurrencyException
            '   エラーメッセージの表示
            Call gErrMsg("frmAddAgentPerformance - cmdSaveClose_Click", gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop, "")
        Catch ex2 As Exception
            ' An AddAgentPerformanceException thrown by GetMediationInfoID also lands here. That
            ' failure is then reported twice, once inside GetMediationInfoID and once here.
            Call gErrMsg("frmAddAgentPerformance - cmdSaveClose_Click", ex2.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            ' Closes without writing anything, and only if the user confirms the question.
            If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
                Close()
            End If
        Catch ex As Exception
            Call gErrMsg("frmAddAgentPerformance - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the next free ID as the largest ID in the whole table plus one, across all
    ''' companies, read on its own connection.
    ''' </summary>
    Private Function GetMediationInfoID() As Long
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection
        Dim max As Long

        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            ' ISNULL makes an empty table give 1. A table whose maximum ID is 41 gives 42.
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_MediationInfo"
            ' The connection is opened through clsDatabase and closed in Finally, whether the
            ' query succeeds or fails.
            mclsDB.dbConnect(cn)
            max = CLng(cmd.ExecuteScalar())
        Catch ex As Exception
            Call gErrMsg("frmAddAgentPerformance - GetMediationInfoID", ex.StackTrace, enmErrMsg.errStop, "")
            ' The throw on the next line ends the call, so callers get the exception rather than
            ' this 0.
            GetMediationInfoID = 0
            Throw New AddAgentPerformanceException
        Finally
            mclsDB.dbClose(cn)
            cn.Dispose()
            cmd.Dispose()
        End Try

        GetMediationInfoID = max
    End Function

    ''' <summary>
    ''' Replaces the grid's Escape handling. Escape has an effect only while a cell is being edited
    ''' and its value has changed.
    ''' </summary>
    Private Class CustomCancelAction
        Implements IAction

        ''' <summary>
        ''' Always reports that it can run, so the grid always passes Escape to Execute.
        ''' </summary>
        Public Function CanExecute(ByVal target As GcMultiRow) As Boolean Implements IAction.CanExecute
            Return True
        End Function

        Public ReadOnly Property DisplayName As String Implements IAction.DisplayName
            Get
                ' Object.ToString returns the type's name, which serves as the action's display
                ' name.
                Return Me.ToString
            End Get
        End Property

        Public Sub Execute(ByVal target As GcMultiRow) Implements IAction.Execute
            ' Outside edit mode, or with an unchanged value, Escape does nothing.
            If target.IsCurrentCellInEditMode Then
                If target.IsCurrentCellDirty Then
                    ' Cancels the pending edit, and the cell goes back to the value it had before
                    ' editing began.
                    EditingActions.CancelEdit.Execute(target)
                End If
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Marks a failure that was already shown to the user, so Load can close the form without a
    ''' second message.
    ''' </summary>
    Private Class AddAgentPerformanceException
        Inherits ApplicationException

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
