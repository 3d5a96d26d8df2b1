' Lets the user edit the trade records of one company in a GcMultiRow grid and writes the changes
' back to TB_Trade_Info. On load, Set_AllData runs the same OleDb query twice: once into mrmds,
' which is bound to the grid, and once into the cntmds snapshot. Set_TemplateControl then attaches
' the grid layout. On save, the grid's data rows are compared with the snapshot. The result is a
' company-wide delete, an insert of every row, or a per-row update or insert followed by deletes
' for snapshot IDs no longer in the grid. New IDs come from GetTradeInfoID, and every statement is
' run through clsDatabase.ExecuteScalar with SqlParameter lists.
Imports Aldevo.clsCommon
Imports Aldevo.mdlMassage.enmErrMsg
Imports Aldevo.mdlMassage.enmMsgbox
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.MultiRow.EditingActions
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions.SqlParameterExtension

Public Class frmAddTradePerformance
    ''' <summary>
    ''' Used only by the cell-click handler to attach a date picker to the period cells.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    ''' <summary>
    ''' Opens and closes the connection used by GetTradeInfoID; the save handler creates its own
    ''' clsDatabase.
    ''' </summary>
    Private mclsDB As New clsDatabase
    Private mds As New DataSet
    Private mrmds As New DataSet
    ''' <summary>
    ''' Copy of the rows as loaded, filled separately from mrmds, which the grid edits. Save
    ''' compares the grid against it to choose update, insert or delete, so it must not be bound to
    ''' the grid or changed, except that save adds the ID of each row it inserts.
    ''' </summary>
    Private cntmds As New DataSet
    ''' <summary>
    ''' The single ? is an OleDb positional placeholder filled by the one parameter Set_AllData
    ''' adds. Because of "BelongCompanyCD &gt; 0", a company code of 0 loads no rows at all.
    ''' </summary>
    Private mstrAddTradePerformanceSQL As String = "SELECT TB_Trade_Info.* FROM TB_Trade_Info WHERE TB_Trade_Info.BelongCompanyCD > 0 And TB_Trade_Info.BelongCompanyCD = ?"

    ''' <summary>
    ''' Selects the rows loaded and is written as BelongCompanyCD on every insert and update. It is
    ''' also the key of the company-wide delete.
    ''' </summary>
    Private mlngCompanyCD As Long

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Must be set before the form is shown, because the Load handler reads mlngCompanyCD. If it is
    ''' left at 0, the grid opens empty.
    ''' </summary>
    Public WriteOnly Property CompanyCDInfo() As Long
        Set(value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    ''' <summary>
    ''' Thrown after gErrMsg has already reported a failure. The Load handler catches this type
    ''' separately so it can close the form without showing a second message.
    ''' </summary>
    Private Class AddTradePerformanceException
        Inherits ApplicationException

        Public Sub New()

        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' Escapeキー押下時にマルチロウイベントエラーが発生しないためユーザー定義アクションを追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Class CustomCancelAction
        Implements IAction

        ''' <summary>
        ''' Always true, so Escape is never passed on to another action.
        ''' </summary>
        Function CanExecute(target As GcMultiRow) As Boolean Implements IAction.CanExecute
            Return True
        End Function

        ''' <summary>
        ''' Escape only cancels the edit when the current cell is being edited and has unsaved
        ''' input. In every other state the key does nothing, which replaces the grid's default
        ''' Escape handling.
        ''' </summary>
        Sub Execute(target As GcMultiRow) Implements IAction.Execute
            If target.IsCurrentCellInEditMode = True Then
                If target.IsCurrentCellDirty = True Then
                    CancelEdit.Execute(target)
                End If
            End If
        End Sub

        ReadOnly Property DisplayName() As String Implements IAction.DisplayName
            Get
                Return Me.ToString()
            End Get
        End Property
    End Class

    Private Sub frmAddTradePerformance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here. Tables(0) only exists after Set_AllData has filled mrmds, and the
        ' template is applied after the data source is set.
        Try
            'データセット作成
            Call Set_AllData()
            'データソースに代入
            Me.mrowAddTradePerformance.DataSource = mrmds.Tables(0)
            'マルチロウテンプレート設定
            Call Set_TemplateControl()

            'Esc取消抑止
            Me.mrowAddTradePerformance.ShortcutKeyManager.Unregister(Keys.Escape)
            ' The default Escape binding is removed first so that only CustomCancelAction responds
            ' to the key.
            Me.mrowAddTradePerformance.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)

            'キープレビューをTrue
            Me.KeyPreview = True

        Catch ex As AddTradePerformanceException
            ' The failing helper has already shown its error, so the form simply closes.
            Me.Close()
        Catch ex As Exception
            ' Any other load failure is reported here before the form closes.
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub

    Private Sub Set_AllData()
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Try
            ' The adapter opens and closes this connection itself during Fill. The Finally block
            ' only has to dispose the objects.
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand(mstrAddTradePerformanceSQL, cn)
            Dim param1 As New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            da.SelectCommand.Parameters.Add(param1)
            ' Filling both data sets with separate queries gives the grid and the snapshot
            ' independent rows. Edits in the grid therefore never change cntmds.
            da.Fill(mrmds)
            da.Fill(cntmds)

        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - Set_AllData", ex.StackTrace)
            ' Rethrown as AddTradePerformanceException so the Load handler closes the form instead
            ' of opening it half-filled.
            Throw New AddTradePerformanceException()
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' キーイベント（マルチロウエディットモード時のEnterキー押下対応）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAddTradePerformance_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is set during load, so this form-level handler sees keys before the focused
        ' control, wherever the focus is.
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' Enter is swallowed and replaced by Tab, so it moves focus to the next cell or
                ' control instead of acting as Enter.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_KeyDown", ex.StackTrace, errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 削除時にメッセージ表示で「はい」を押した時に行を削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrowAddTradePerformance_UserDeletingRow(sender As Object, e As RowCancelEventArgs) Handles mrowAddTradePerformance.UserDeletingRow
        Dim wgc As GcMultiRow
        Try
            wgc = CType(sender, GcMultiRow)
            ' The confirmation is only asked when rows are selected. Answering no cancels the
            ' removal. Removing a row only changes the bound table; the database row is deleted at
            ' save time, when its ID is missing from the grid.
            If wgc.SelectedRows.Count > 0 Then
                If gMsgbox(msgQuestion, gstrDelete) = False Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_UserDeletingRow", ex.StackTrace, errResumeNext)
        End Try
    End Sub

    Private Sub mrowAddTradePerformance_DataError(sender As Object, e As DataErrorEventArgs) Handles mrowAddTradePerformance.DataError
        ' Shows the grid's exception message in a stop box; when the event carries no exception,
        ' nothing is shown.
        If Not (e.Exception Is Nothing) Then
            gMsgbox(msgStop, e.Exception.Message)
            Return
        End If
    End Sub

    Private Sub Set_TemplateControl()
        Try
            ' The template is an instance of the class named mrowAddTradePerformance, the same
            ' name as the grid field it is assigned to.
            Dim Temp1 As New mrowAddTradePerformance
            Me.mrowAddTradePerformance.Template = Temp1
        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - Set_TemplateControl", ex.StackTrace)
            ' A layout failure is rethrown as AddTradePerformanceException so the Load handler
            ' closes the form.
            Throw New AddTradePerformanceException()
        End Try
    End Sub

    Private Sub mrowAddTradePerformance_CellClick(sender As Object, e As CellEventArgs) Handles mrowAddTradePerformance.CellClick
        Try

            Dim wgc As GcMultiRow = CType(sender, GcMultiRow)
            Dim lstrDateBox As String() = {"PeriodFrom", "PeriodTo"}

            ' Only the two period cells get the date picker; clicks on other cells are ignored
            ' here.
            If lstrDateBox.Contains(e.CellName) Then
                Dim Flgclick As Boolean = False
                ' Flgclick starts as False and is passed with the clicked cell, a year-month-day
                ' mode and the Japanese date-string calendar type.
                mclsCP.Set_DateBuilder(DirectCast(wgc.Rows(e.RowIndex), Section).Cells.Item(e.CellName), DateBuilderModeEnum.dbmYYYYMMDD, enmObjectType._MultiRow, Flgclick, enmCalendarType._JpDateStr)
                ' If Flgclick is still False after the call, the cell is put into edit mode and
                ' flagged dirty, so the grid treats its value as changed.
                If Flgclick = False Then
                    wgc.BeginEdit(True)
                    wgc.NotifyCurrentCellDirty(True)
                End If
            End If

        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_CellClick", ex.StackTrace, errResumeNext)
        End Try
    End Sub

    Private Sub mrowAddTradePerformance_DefaultValuesNeeded(sender As Object, e As RowEventArgs) Handles mrowAddTradePerformance.DefaultValuesNeeded
        Try
        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - frmAddTradePerformance_DefaultValuesNeeded", ex.StackTrace, errResumeNext)
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            Dim clsDB As New clsDatabase
            ' Order is bracketed because it is a reserved word in SQL. The column list and VALUES
            ' list must stay in the same order when columns are added.
            Dim InsertSQL As String = "INSERT INTO TB_Trade_Info (ID,BelongCompanyCD,PeriodFrom,PeriodTo,SaleLandNumber,SaleLandPrice,SaleBuildNumber,SaleBuildPrice,
                                          SaleLandBuildNumber,SaleLandBuildPrice,PurchaseLandNumber,PurchaseLandPrice,PurchaseBuildNumber,PurchaseBuildPrice,
                                          PurchaseLandBuildNumber,PurchaseLandBuildPrice,ExchangeLandNumber,ExchangeLandPrice,ExchangeBuildNumber,ExchangeBuildPrice,
                                          ExchangeLandBuildNumber,ExchangeLandBuildPrice,[Order]) VALUES (@ID,@BelongCompanyCD,@PeriodFrom,@PeriodTo,@SaleLandNumber,@SaleLandPrice,@SaleBuildNumber,@SaleBuildPrice,
                                          @SaleLandBuildNumber,@SaleLandBuildPrice,@PurchaseLandNumber,@PurchaseLandPrice,@PurchaseBuildNumber,@PurchaseBuildPrice,
                                          @PurchaseLandBuildNumber,@PurchaseLandBuildPrice,@ExchangeLandNumber,@ExchangeLandPrice,@ExchangeBuildNumber,@ExchangeBuildPrice,
                                          @ExchangeLandBuildNumber,@ExchangeLandBuildPrice,@Order)"
            Dim UpdateSQL As String = "UPDATE TB_Trade_Info SET BelongCompanyCD=@BelongCompanyCD,PeriodFrom=@PeriodFrom,PeriodTo=@PeriodTo,SaleLandNumber=@SaleLandNumber,SaleLandPrice=@SaleLandPrice,
                                          SaleBuildNumber=@SaleBuildNumber,SaleBuildPrice=@SaleBuildPrice,SaleLandBuildNumber=@SaleLandBuildNumber,SaleLandBuildPrice=@SaleLandBuildPrice,
                                          PurchaseLandNumber=@PurchaseLandNumber,PurchaseLandPrice=@PurchaseLandPrice,PurchaseBuildNumber=@PurchaseBuildNumber,PurchaseBuildPrice=@PurchaseBuildPrice,
                                          PurchaseLandBuildNumber=@PurchaseLandBuildNumber,PurchaseLandBuildPrice=@PurchaseLandBuildPrice,ExchangeLandNumber=@ExchangeLandNumber,
                                          ExchangeLandPrice=@ExchangeLandPrice,ExchangeBuildNumber=@ExchangeBuildNumber,ExchangeBuildPrice=@ExchangeBuildPrice,ExchangeLandBuildNumber=@ExchangeLandBuildNumber,
                                          ExchangeLandBuildPrice=@ExchangeLandBuildPrice,[Order]=@Order WHERE ID=@ID"
            Dim DeleteSQL As String = "DELETE FROM TB_Trade_Info WHERE ID = @ID"
            ' Removes every row of the company, whatever its ID.
            Dim DeleteAllSQL As String = "DELETE FROM TB_Trade_Info WHERE BelongCompanyCD = @BelongCompanyCD"

            ' The code treats the last grid row as the empty new-entry row, so a count of 1 means
            ' no data rows are left. Example: the snapshot held 3 rows and the user deleted all of
            ' them, so the grid count is 1 and this branch deletes the company's rows.
            If Me.mrowAddTradePerformance.Rows.Count = 1 And cntmds.Tables(0).Rows.Count > 0 Then
                ' The same company-wide delete runs once for each snapshot row. After the first
                ' run, the statement matches no rows.
                For i = 0 To cntmds.Tables(0).Rows.Count - 1
                    Dim paramList = New List(Of SqlParameter)
                    paramList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    clsDB.ExecuteScalar(DeleteAllSQL, paramList)
                Next
            ElseIf cntmds.Tables(0).Rows.Count = 0 And Me.mrowAddTradePerformance.Rows.Count > 1 Then
                ' Rows.Count - 2 is the last data row. Example: 3 grid rows means rows 0 and 1 are
                ' saved and row 2, the new-entry row, is skipped.
                For i = 0 To Me.mrowAddTradePerformance.Rows.Count - 2
                    If IsDBNull(CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value) Then
                        ' The ID is written into the grid cell so the row keeps it. Each row is
                        ' inserted before the next ID is fetched, so MAX(ID)+1 moves on. Example:
                        ' with a table maximum of 12, the first new row gets 13 and the next gets
                        ' 14.
                        CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value = GetTradeInfoID()
                    End If

                    Dim paramList = New List(Of SqlParameter)
                    paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value
                    paramList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    ' Cell values are passed as they are, with only the SqlDbType declared for
                    ' each parameter.
                    paramList.AddSqlParameter(New SqlParameter("@PeriodFrom", SqlDbType.DateTime)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PeriodFrom").Value
                    paramList.AddSqlParameter(New SqlParameter("@PeriodTo", SqlDbType.DateTime)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PeriodTo").Value
                    paramList.AddSqlParameter(New SqlParameter("@SaleLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@SaleLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@SaleBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleBuildNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@SaleBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleBuildPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@SaleLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandBuildNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@SaleLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandBuildPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@PurchaseLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@PurchaseLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@PurchaseBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseBuildNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@PurchaseBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseBuildPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@PurchaseLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandBuildNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@PurchaseLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandBuildPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@ExchangeLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@ExchangeLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@ExchangeBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeBuildNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@ExchangeBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeBuildPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@ExchangeLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandBuildNumber").Value
                    paramList.AddSqlParameter(New SqlParameter("@ExchangeLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandBuildPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@Order", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("Order").Value
                    ' Inserts the row with the ID assigned above.
                    clsDB.ExecuteScalar(InsertSQL, paramList)
                    ' Recording the inserted ID in the snapshot matters if a later statement fails
                    ' and the form stays open. A second save then finds the ID and updates the row
                    ' instead of inserting it again.
                    cntmds.Tables(0).Rows.Add().Item("ID") = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value
                Next
            Else
                ' This is the general case: stored rows and grid rows both exist. Each data row is
                ' either updated or inserted, then stored rows missing from the grid are deleted.
                For i = 0 To Me.mrowAddTradePerformance.Rows.Count - 2
                    If IsDBNull(CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value) Then
                        ' A row added in the grid has no ID until now. Its new number cannot be in
                        ' the snapshot, so the check below sends it to the insert path.
                        CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value = GetTradeInfoID()
                    End If

                    ' An ID found in the snapshot is a stored row and is updated. An ID
                    ' just assigned above cannot be in the snapshot, so that row is inserted.
                    If cntmds.Tables(0).Select("ID = '" & CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value & "'").Length > 0 Then
                        Dim paramList = New List(Of SqlParameter)
                        paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value
                        paramList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        paramList.AddSqlParameter(New SqlParameter("@PeriodFrom", SqlDbType.DateTime)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PeriodFrom").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodTo", SqlDbType.DateTime)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PeriodTo").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@Order", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("Order").Value
                        ' Every column except ID is overwritten with the grid values, and the row
                        ' is matched by ID.
                        clsDB.ExecuteScalar(UpdateSQL, paramList)
                    Else
                        Dim paramList = New List(Of SqlParameter)
                        paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value
                        paramList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        paramList.AddSqlParameter(New SqlParameter("@PeriodFrom", SqlDbType.DateTime)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PeriodFrom").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodTo", SqlDbType.DateTime)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PeriodTo").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@SaleLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("SaleLandBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@PurchaseLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("PurchaseLandBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeLandNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeLandPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeLandBuildNumber", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandBuildNumber").Value
                        paramList.AddSqlParameter(New SqlParameter("@ExchangeLandBuildPrice", SqlDbType.Money)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ExchangeLandBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@Order", SqlDbType.Int)).Value = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("Order").Value
                        ' Inserts the new row under the ID taken from GetTradeInfoID.
                        clsDB.ExecuteScalar(InsertSQL, paramList)
                        ' The new ID is added to the snapshot so the delete pass below finds it in
                        ' the grid and leaves it. It also ensures a repeated save updates the row
                        ' rather than inserting it again.
                        cntmds.Tables(0).Rows.Add().Item("ID") = CType(Me.mrowAddTradePerformance.Rows(i), Section).Cells("ID").Value
                    End If
                Next
                ' Removes snapshot rows whose ID no longer appears in any grid data row. This is how
                ' rows the user deleted reach the database. The case with no data rows left is
                ' handled by the first branch.
                For j = 0 To cntmds.Tables(0).Rows.Count - 1
                    For k = 0 To Me.mrowAddTradePerformance.Rows.Count - 2
                        ' A match means this stored row is still in the grid, so the search stops
                        ' and the row is kept.
                        If cntmds.Tables(0).Rows(j)("ID") = CType(Me.mrowAddTradePerformance.Rows(k), Section).Cells("ID").Value Then
                            Exit For
                        End If
                        ' The delete is only reached after the last data row has been compared
                        ' without a match. Example: snapshot IDs 4, 7 and 9 (9 was just inserted)
                        ' against grid IDs 4 and 9. Then 4 matches at k=0, 9 matches at k=1, and 7
                        ' reaches k=1 without a match, so row 7 is deleted.
                        If k = Me.mrowAddTradePerformance.Rows.Count - 2 Then
                            Dim paramList = New List(Of SqlParameter)
                            paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = cntmds.Tables(0).Rows(j)("ID")

                            clsDB.ExecuteScalar(DeleteSQL, paramList)
                        End If
                    Next
                Next
            End If
            ' The form closes only after every statement has succeeded. On an exception the error
            ' is shown and the form stays open with the grid as it was.
            Me.Close()
        Catch ex As DBConcurrencyException
            ' The concurrency message text is placed before the stack trace for this exception
            ' type.
            gErrMsg("frmAddTradePerformance - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - cmdSaveClose_Click", ex.StackTrace)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            ' Asks for confirmation before closing without saving. Answering no leaves the form
            ' and its unsaved edits open.
            If gMsgbox(msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = True Then
                Me.Close()
            End If
        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - cmdCancel_Click", ex.StackTrace, errResumeNext)
        End Try
    End Sub

    Private Function GetTradeInfoID() As Long
        Dim cmd As New OleDbCommand
        Dim cn As New OleDbConnection
        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            ' The next number across the whole table, not just this company. An empty table gives
            ' 1 because ISNULL turns the NULL maximum into 0, and a maximum of 12 gives 13.
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_Trade_Info"
            mclsDB.dbConnect(cn)
            ' The Object result is returned as Long. The Finally block still runs, closing and
            ' disposing the connection before the value reaches the caller.
            Return cmd.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmAddTradePerformance - GetTradeInfoID", ex.StackTrace)
            ' Thrown so the save handler stops before a row is written without an ID.
            Throw New AddTradePerformanceException()
        Finally
            mclsDB.dbClose(cn)
            cn.Dispose()
            cmd.Dispose()
        End Try
    End Function

    Private Sub mrowAddAgentPerformance_UserDeletingRow(sender As Object, e As RowCancelEventArgs)

    End Sub

    Private Sub mrowAddResume_DataError(sender As Object, e As DataErrorEventArgs)

    End Sub

    Private Sub mrowAddAgentPerformance_DefaultValuesNeeded(sender As Object, e As RowEventArgs)

    End Sub

    Private Sub mrowAddAgentPerformance_CellClick(sender As Object, e As CellEventArgs)

    End Sub
End Class
