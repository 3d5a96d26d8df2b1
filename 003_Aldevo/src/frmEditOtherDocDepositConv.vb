' Shows the security deposit rows stored for one document in a MultiRow grid, lets the user edit
' them, and writes the changes back on save. Load reads the rows for the selected document twice:
' once into a dataset bound to the grid and once into a snapshot. Save compares the grid with the
' snapshot to choose inserts, updates and deletes. New rows get their ID from the table's current
' maximum plus one just before they are written. Space and cell clicks on the two date cells open
' the shared date builder, and Escape only cancels a dirty edit in progress.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports GrapeCity.Win.MultiRow
Imports Aldevo.Extensions


''' <summary>
''' Callers set CompanyCDInfo and SelectID before the form loads, because Load reads the rows with
''' SelectID at once.
''' </summary>
Public Class frmEditOtherDocDepositConv
    'クラスのインスタンス化
    Private mclsCP As New clsCommonProc        '共通処理クラス
    ''' <summary>
    ''' Used by GetSecurityDepositID to open and close its connection; the save handler works
    ''' through its own local instance.
    ''' </summary>
    Private mclsDB As New clsDatabase

    Private mds As New DataSet
    Private mrmds As New DataSet
    ''' <summary>
    ''' Second copy of the loaded rows. mrmds is bound to the grid and changes with edits, so save
    ''' compares the grid against this snapshot, to which save adds the ID of each row it inserts.
    ''' </summary>
    Private cntmds As New DataSet

    ''' <summary>
    ''' Source for the office combo; Set_ComboBoxCell binds it as it stands, without loading it.
    ''' </summary>
    Private mdtOfficeMst As DataTable

    ''' <summary>
    ''' OleDb binds parameters by position, so the single "?" takes the first parameter added,
    ''' whatever its name.
    ''' </summary>
    Private mstrDepositSQL As String = "SELECT TB_SecurityDeposit.* FROM TB_SecurityDeposit WHERE TB_SecurityDeposit.DocID = ?"

    Private mlngCompanyCD As Long
    Private mlngSelectID As Long

    Public Sub New()
        InitializeComponent()
    End Sub

    Public WriteOnly Property CompanyCDInfo() As Long
        Set(ByVal value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    Public WriteOnly Property SelectID() As Long
        Set(ByVal value As Long)
            mlngSelectID = value
        End Set
    End Property

    ''' <summary>
    ''' Loading, binding and template setup must run in this order, because the grid is bound to the
    ''' first table of mrmds, which only exists after Set_AllData has filled it.
    ''' </summary>
    Private Sub frmEditOtherDocDepositConv_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            'レコードの取得
            Call Set_AllData()

            dgvDepositOffice.DataSource = mrmds.Tables(0)

            Call Set_TemplateControl()

            ' Replaces the grid's own Escape handling with CustomCancelAction, so Escape cancels
            ' only a dirty edit.
            dgvDepositOffice.ShortcutKeyManager.Unregister(Keys.Escape)
            dgvDepositOffice.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            ' Lets the form's KeyDown see Space and Return before the grid handles them.
            Me.KeyPreview = True

            ' Starts on cell 4 of the first row, which KeyDown opens in date builder mode 5.
            dgvDepositOffice.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(0, 4)
        Catch ex As EditOtherDocDepositConvException
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - frmEditOtherDocDepositConv_Load", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills both datasets from separate Fill calls, so the grid table and the snapshot are
    ''' independent tables holding the same rows. Any failure is shown and rethrown as
    ''' EditOtherDocDepositConvException, so Load closes the form without a second message.
    ''' </summary>
    Private Sub Set_AllData()
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim pram As OleDbParameter


        Try
            cn.ConnectionString = gstrCon

            da.SelectCommand = New OleDbCommand(mstrDepositSQL, cn)
            pram = New OleDbParameter("@DocID", mlngSelectID)
            da.SelectCommand.Parameters.Add(pram)

            ' Each Fill opens and closes the connection itself, since the connection is not open
            ' when it is called.
            da.Fill(mrmds)
            da.Fill(cntmds)

        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - Set_AllData", ex.StackTrace, enmErrMsg.errStop)
            Throw New EditOtherDocDepositConvException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the row's office combo to the office table, storing OfficeCD and showing NM.
    ''' </summary>
    Private Sub Set_ComboBoxCell(tmp As mrowEditOtherDocDepositOffice)
        Dim combo As GrapeCity.Win.MultiRow.ComboBoxCell
        combo = tmp.Row.Cells("cmbOffice")
        combo.DataSource = mdtOfficeMst
        combo.ValueMember = "OfficeCD"

        combo.DisplayMember = "NM"
    End Sub

    ''' <summary>
    ''' Space on cell 4 opens the date builder in mode 5 and on cell 2 in mode 0, the same modes
    ''' that CellClick uses for the year and date cells. Return is turned into Tab, so Enter moves
    ''' to the next cell.
    ''' </summary>
    Private Sub frmEditOtherDocDepositConv_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                Dim sitei() As String = {"txtDepositYear", "txtDepositDate"}
                If dgvDepositOffice.CurrentCellPosition.CellIndex = 4 Or dgvDepositOffice.CurrentCellPosition.CellIndex = 2 Then
                    Dim bolCancel As Boolean = False
                    Dim editmode As Integer = 0
                    If dgvDepositOffice.CurrentCellPosition.CellIndex = 4 Then
                        editmode = 5
                    ElseIf dgvDepositOffice.CurrentCellPosition.CellIndex = 2 Then
                        editmode = 0
                    End If

                    mclsCP.Set_DateBuilder(dgvDepositOffice.Rows(dgvDepositOffice.CurrentCellPosition.RowIndex).Cells(dgvDepositOffice.CurrentCellPosition.CellIndex), editmode, clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                    ' The value is committed only when the builder was not cancelled. Beginning
                    ' the edit and marking the cell dirty makes the grid push the new value to the
                    ' bound row.
                    If Not bolCancel Then
                        dgvDepositOffice.BeginEdit(True)
                        dgvDepositOffice.NotifyCurrentCellDirty(True)
                    End If

                    ' Marking the key handled and sending Tab moves on to the next cell whether or
                    ' not the builder was cancelled.
                    e.Handled = True
                    SendKeys.Send(vbTab)
                End If

            End If
            If e.KeyCode = Keys.Return Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - frmEditOtherDocDepositConv_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when rows are selected. A "No" answer cancels the delete, so the
    ''' row stays in the grid and save leaves it in the table.
    ''' </summary>
    Private Sub dgvDepositOffice_UserDeletingRow(sender As Object, e As RowCancelEventArgs) Handles dgvDepositOffice.UserDeletingRow
        Try
            Dim gc As GrapeCity.Win.MultiRow.GcMultiRow = CType(sender, GrapeCity.Win.MultiRow.GcMultiRow)
            If gc.SelectedRows.Count > 0 Then
                If gMsgbox(enmMsgbox.msgQuestion, gstrDelete) = False Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - dgvDepositOffice_UserDeletingRow", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Shows grid data errors, such as a value the cell cannot convert, as a stop message.
    ''' </summary>
    Private Sub dgvDepositOffice_DataError(sender As Object, e As DataErrorEventArgs) Handles dgvDepositOffice.DataError
        If e.Exception IsNot Nothing Then
            gMsgbox(enmMsgbox.msgStop, e.Exception.Message)
        End If
    End Sub

    ''' <summary>
    ''' Failure is rethrown as EditOtherDocDepositConvException so Load closes the form after the
    ''' message.
    ''' </summary>
    Private Sub Set_TemplateControl()
        Try
            Dim mrowEditOtherDocDepositConv As New mrowEditOtherDocDepositConv
            Me.dgvDepositOffice.Template = mrowEditOtherDocDepositConv
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - Set_TemplateControl", ex.StackTrace, enmErrMsg.errStop)
            Throw New EditOtherDocDepositConvException
        End Try
    End Sub

    ''' <summary>
    ''' Picks the builder mode by cell name, mode 5 for txtDepositYear and mode 0 for
    ''' txtDepositDate; clicks on other cells do nothing.
    ''' </summary>
    Private Sub dgvDepositOffice_CellClick(sender As Object, e As CellEventArgs) Handles dgvDepositOffice.CellClick
        Try
            Dim gc As GrapeCity.Win.MultiRow.GcMultiRow = CType(sender, GrapeCity.Win.MultiRow.GcMultiRow)
            Dim sitei() As String = {"txtDepositYear", "txtDepositDate"}

            If sitei.Contains(e.CellName) Then
                Dim bolCancel As Boolean = False
                Dim editmode As Integer = 0
                If e.CellName = "txtDepositYear" Then
                    editmode = 5
                ElseIf e.CellName = "txtDepositDate" Then
                    editmode = 0
                End If

                mclsCP.Set_DateBuilder(gc.Rows(e.RowIndex).Cells(e.CellName), editmode, clsCommon.enmObjectType._MultiRow, bolCancel, clsCommon.enmCalendarType._JpDateStr)
                If Not bolCancel Then
                    gc.BeginEdit(True)
                    gc.NotifyCurrentCellDirty(True)
                End If
            End If

        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - dgvDepositOffice_CellClick", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Every new grid row starts with deposit type 0, so the type sent on save is not empty for a
    ''' row the user never set.
    ''' </summary>
    Private Sub mrowEditOtherDocDepositOffice_DefaultValuesNeeded(sender As Object, e As RowEventArgs) Handles dgvDepositOffice.DefaultValuesNeeded
        Try
            e.Row.Cells("rdoDepositType").Value = 0
        Catch ex As System.Exception
            Call gErrMsg("frmEditOtherDocDepositConv - frmAddAgentPerformance_DefaultValuesNeeded", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Every loop stops at Rows.Count - 2, so the last grid row is never saved, and a grid with
    ''' Count = 1 holds no row to save. The form closes only if every statement succeeds; on an
    ''' error the message is shown and the form stays open with the grid unchanged.
    ''' </summary>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            ' Local instance that hides the mclsDB field for the rest of this handler.
            Dim mclsDB = New clsDatabase


            Dim strInsertSQL As String = "INSERT INTO TB_SecurityDeposit (ID,DocID,DepositYear,DepositType,DepositNumber,DepositDate) VALUES (@ID,@DocID,@DepositYear,@DepositType,@DepositNumber,@DepositDate)"
            Dim strUpdateSQL As String = "UPDATE TB_SecurityDeposit SET DocID=@DocID,DepositYear=@DepositYear,DepositType=@DepositType,DepositNumber=@DepositNumber,DepositDate=@DepositDate WHERE ID=@ID"
            Dim strDeleteSQL As String = "DELETE FROM TB_SecurityDeposit WHERE ID = @ID"
            Dim strDeleteDocSQL As String = "DELETE FROM TB_SecurityDeposit WHERE DocID = @DocID"


            ' The grid has no row left to save but rows were loaded, so every row of the document
            ' is deleted by DocID; the same delete runs once per loaded row.
            If dgvDepositOffice.Rows.Count = 1 And cntmds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    Dim DeleteDocParams As New List(Of SqlParameter)
                    DeleteDocParams.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = mlngSelectID

                    mclsDB.ExecuteScalar(strDeleteDocSQL, DeleteDocParams)
                Next
            ElseIf cntmds.Tables(0).Rows.Count = 0 And dgvDepositOffice.Rows.Count > 1 Then
                ' IDs are fetched one row at a time, each just after the previous row was
                ' inserted. For example, with a stored maximum of 41 the first row gets 42, and
                ' once it is inserted the next call returns 43.
                For j As Integer = 0 To dgvDepositOffice.Rows.Count - 2
                    If IsDBNull(dgvDepositOffice.Rows(j).Cells("txtID").Value) Then
                        dgvDepositOffice.Rows(j).Cells("txtID").Value = GetSecurityDepositID()
                    End If

                    Dim updateParams As New List(Of SqlParameter)
                    updateParams.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("txtID").Value
                    updateParams.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = mlngSelectID
                    ' Year and date go to the database only when IsDate accepts the cell value;
                    ' otherwise DBNull is written.
                    updateParams.AddSqlParameter(New SqlParameter("@DepositYear", SqlDbType.NVarChar)).Value = IIf(IsDate(dgvDepositOffice.Rows(j).Cells("txtDepositYear").Value), dgvDepositOffice.Rows(j).Cells("txtDepositYear").Value, DBNull.Value)
                    updateParams.AddSqlParameter(New SqlParameter("@DepositType", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("rdoDepositType").Value
                    updateParams.AddSqlParameter(New SqlParameter("@DepositNumber", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("txtDepositNumber").Value
                    updateParams.AddSqlParameter(New SqlParameter("@DepositDate", SqlDbType.DateTime)).Value = IIf(IsDate(dgvDepositOffice.Rows(j).Cells("txtDepositDate").Value), dgvDepositOffice.Rows(j).Cells("txtDepositDate").Value, DBNull.Value)

                    mclsDB.ExecuteScalar(strInsertSQL, updateParams)
                    cntmds.Tables(0).Rows.Add().Item("ID") = dgvDepositOffice.Rows(j).Cells("txtID").Value
                Next

            Else
                ' Mixed case: rows whose ID is in the snapshot are updated, and all other rows are
                ' inserted.
                For k As Integer = 0 To dgvDepositOffice.Rows.Count - 2
                    If IsDBNull(dgvDepositOffice.Rows(k).Cells("txtID").Value) Then
                        dgvDepositOffice.Rows(k).Cells("txtID").Value = GetSecurityDepositID()
                    End If
                    ' Compares the ID as text in the DataTable filter. For example, ID 42 builds
                    ' the filter ID = '42'.
                    If cntmds.Tables(0).Select("ID = '" & dgvDepositOffice.Rows(k).Cells("txtID").Value & "'").Length > 0 Then
                        Dim updateParams As New List(Of SqlParameter)
                        updateParams.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvDepositOffice.Rows(k).Cells("txtID").Value
                        updateParams.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = mlngSelectID
                        updateParams.AddSqlParameter(New SqlParameter("@DepositYear", SqlDbType.NVarChar)).Value = IIf(IsDate(dgvDepositOffice.Rows(k).Cells("txtDepositYear").Value), dgvDepositOffice.Rows(k).Cells("txtDepositYear").Value, DBNull.Value)
                        updateParams.AddSqlParameter(New SqlParameter("@DepositType", SqlDbType.Int)).Value = dgvDepositOffice.Rows(k).Cells("rdoDepositType").Value
                        updateParams.AddSqlParameter(New SqlParameter("@DepositNumber", SqlDbType.Int)).Value = dgvDepositOffice.Rows(k).Cells("txtDepositNumber").Value
                        updateParams.AddSqlParameter(New SqlParameter("@DepositDate", SqlDbType.DateTime)).Value = IIf(IsDate(dgvDepositOffice.Rows(k).Cells("txtDepositDate").Value), dgvDepositOffice.Rows(k).Cells("txtDepositDate").Value, DBNull.Value)

                        mclsDB.ExecuteScalar(strUpdateSQL, updateParams)
                    Else
                        Dim insertParams As New List(Of SqlParameter)
                        insertParams.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvDepositOffice.Rows(k).Cells("txtID").Value
                        insertParams.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = mlngSelectID
                        insertParams.AddSqlParameter(New SqlParameter("@DepositYear", SqlDbType.NVarChar)).Value = IIf(IsDate(dgvDepositOffice.Rows(k).Cells("txtDepositYear").Value), dgvDepositOffice.Rows(k).Cells("txtDepositYear").Value, DBNull.Value)
                        insertParams.AddSqlParameter(New SqlParameter("@DepositType", SqlDbType.Int)).Value = dgvDepositOffice.Rows(k).Cells("rdoDepositType").Value
                        insertParams.AddSqlParameter(New SqlParameter("@DepositNumber", SqlDbType.Int)).Value = dgvDepositOffice.Rows(k).Cells("txtDepositNumber").Value
                        insertParams.AddSqlParameter(New SqlParameter("@DepositDate", SqlDbType.DateTime)).Value = IIf(IsDate(dgvDepositOffice.Rows(k).Cells("txtDepositDate").Value), dgvDepositOffice.Rows(k).Cells("txtDepositDate").Value, DBNull.Value)

                        mclsDB.ExecuteScalar(strInsertSQL, insertParams)
                        ' Adding the inserted ID to the snapshot means the delete pass below finds
                        ' it in the grid and leaves it alone.
                        cntmds.Tables(0).Rows.Add().Item("ID") = dgvDepositOffice.Rows(k).Cells("txtID").Value
                    End If
                Next

                ' Deletes each snapshot ID that matches no saved grid row. A snapshot ID is
                ' deleted only when the scan reaches the last saved row without a match. For
                ' example, with snapshot IDs 3 and 5 and one grid row holding 3, ID 5 fails at m =
                ' 0, which is the last index, so it is deleted.
                For l As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    For m As Integer = 0 To dgvDepositOffice.Rows.Count - 2
                        If cntmds.Tables(0).Rows(l)("ID") = dgvDepositOffice.Rows(m).Cells("txtID").Value Then
                            Exit For
                        ElseIf m = dgvDepositOffice.Rows.Count - 2 Then
                            Dim DeleteParams As New List(Of SqlParameter)
                            DeleteParams.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = cntmds.Tables(0).Rows(l)("ID")

                            mclsDB.ExecuteScalar(strDeleteSQL, DeleteParams)
                        End If
                    Next
                Next
            End If

            Me.Close()


        Catch ex As DBConcurrencyException
            Call gErrMsg("frmEditOtherDocDepositConv - cmdSaveClose_Click", gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop)
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving only after the user confirms; any other answer keeps the form open.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        'データを保存しないで終了するか確認
        Try
            If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
                Me.Close()
            End If
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    '<summary>
    'MAX値を取得する
    '</summary>
    '<returns>Long</returns>
    Private Function GetSecurityDepositID() As Long
        Dim oComm As New OleDbCommand
        Dim oConn As New OleDbConnection

        Try
            oConn.ConnectionString = gstrCon
            oComm.Connection = oConn
            oComm.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_SecurityDeposit"

            mclsDB.dbConnect(oConn)
            Return CType(oComm.ExecuteScalar, Long)
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositConv - GetSecurityDepositID", ex.StackTrace, enmErrMsg.errStop)
            GetSecurityDepositID = 0
            Throw New EditOtherDocDepositConvException
        Finally
            mclsDB.dbClose(oConn)
            oConn.Dispose()
            oComm.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Registered for Escape in Load.
    ''' </summary>
    Private Class CustomCancelAction
        Implements GrapeCity.Win.MultiRow.IAction

        Public Function CanExecute(ByVal target As GrapeCity.Win.MultiRow.GcMultiRow) As Boolean Implements GrapeCity.Win.MultiRow.IAction.CanExecute
            '常に実行可能な状態としています
            Return True
        End Function

        Public ReadOnly Property DisplayName() As String Implements GrapeCity.Win.MultiRow.IAction.DisplayName
            Get
                Return Me.ToString
            End Get
        End Property

        ''' <summary>
        ''' Cancels only when the current cell is being edited and has changed; in every other state
        ''' Escape does nothing.
        ''' </summary>
        Public Sub Execute(ByVal target As GrapeCity.Win.MultiRow.GcMultiRow) Implements GrapeCity.Win.MultiRow.IAction.Execute
            If target.IsCurrentCellInEditMode Then
                If target.IsCurrentCellDirty Then
                    GrapeCity.Win.MultiRow.EditingActions.CancelEdit.Execute(target)
                End If
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Signals that a failure has already been reported, so callers such as Load close without
    ''' showing another message.
    ''' </summary>
    Private Class EditOtherDocDepositConvException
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
End Class
