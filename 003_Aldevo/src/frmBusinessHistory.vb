' Edits one company's business history: up to seven date and text pairs stored in one TB_WORK row.
' On load, the form looks for the company's highest record ID and inserts an empty row if there is
' none. It then reads the company's rows into a DataSet, binds that to the MultiRow grid and
' applies the grid template. Reads use OleDb with positional parameters, while the insert and the
' save-time update pass SqlClient parameter lists to clsDatabase. CompanyCDInfo must be set before
' the form loads, because every query filters or writes by that code.
Imports System.Data.OleDb
Imports GrapeCity.Win.MultiRow
Imports System.Data.Common
Imports Aldevo.Extensions
Imports VB = Microsoft.VisualBasic

Public Class frmBusinessHistory
    ''' <summary>
    ''' Supplies Set_DateBuilder, which shows the calendar when a date cell is clicked.
    ''' </summary>
    Private mclsCP As New clsCommonProc                                            'クラス参照
    ''' <summary>
    ''' Opens and closes the connection used by GetBusinessHistoryID.
    ''' </summary>
    Private mclsDB As New clsDatabase                                              'クラス参照
    Private mds As New DataSet                                                  '全データ格納用

    ''' <summary>
    ''' Holds the table the grid is bound to; Fill creates it as Tables(0) on first load.
    ''' </summary>
    Private mrmds As New DataSet
    ''' <summary>
    ''' Filled by the same query as mrmds, so it holds a separate copy of the rows read at load
    ''' time.
    ''' </summary>
    Private cntmds As New DataSet

    ''' <summary>
    ''' OleDb binds parameters by position, so the single ? receives mlngCompanyCD whatever the
    ''' parameter is named. The BelongCompanyCD &gt; 0 condition means a code of zero or below
    ''' returns no rows.
    ''' </summary>
    Private mstrAddAssetRecordeSQL As String = "SELECT TB_WORK.* " &
                                             "FROM TB_WORK " &
                                             "WHERE TB_WORK.BelongCompanyCD > 0 And TB_WORK.BelongCompanyCD = ?"

    ''' <summary>
    ''' Company code shared by the read, insert and update. It stays 0 unless CompanyCDInfo is set
    ''' before Load runs.
    ''' </summary>
    Private mlngCompanyCD As Long

    Public WriteOnly Property CompanyCDInfo As Long
        Set(value As Long)
            Me.mlngCompanyCD = value
        End Set
    End Property

    Private Sub frmBusinessHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' GetBusinessHistoryID(True) returns the company's highest ID, or 0 when it has no
            ' rows. A 0 therefore means a blank record must be inserted before reading, so the
            ' grid always has a row 0 to edit and save.
            Dim wID As Long = 0
            wID = GetBusinessHistoryID(True)

            If wID = 0 Then
                InsertBusinessHistory()
            End If

            ' This must follow the insert so that a newly created row is included in the read.
            Set_AllData()    '全件データセットの取得

            Me.MrowBusinessHistory.DataSource = Me.mrmds.Tables(0)

            ' The template is applied after the DataSource is set. Cell names such as Date1 and
            ' History1 used elsewhere come from this template.
            Set_TemplateControl()


            ' The grid's own Escape binding is replaced by CustomCancelAction, which only reverts
            ' an edited cell.
            Me.MrowBusinessHistory.ShortcutKeyManager.Unregister(Keys.Escape)
            Me.MrowBusinessHistory.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            ' Lets the form see Enter before the grid does, so KeyDown can turn it into a Tab.
            Me.KeyPreview = True


        Catch ex As BusinessHistoryException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmBusinessHistory - frmBusinessHistory_Load", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
        End Try
    End Sub


    Private Sub Set_AllData()
        Dim cn As New OleDbConnection
        Dim myAdapter As New OleDbDataAdapter

        Try
            cn.ConnectionString = gstrCon

            myAdapter.SelectCommand = New OleDbCommand(mstrAddAssetRecordeSQL, cn)

            ' The parameter name is only a label here; its position matches the ? in
            ' mstrAddAssetRecordeSQL.
            Dim p110BelongCompanyCD As New OleDb.OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            myAdapter.SelectCommand.Parameters.Add(p110BelongCompanyCD)

            ' DataAdapter.Fill opens the closed connection itself and closes it again, so no
            ' explicit Open is needed.
            myAdapter.Fill(mrmds)
            myAdapter.Fill(cntmds)

        Catch ex As Exception
            gErrMsg("frmBusinessHistory - Set_AllData", ex.StackTrace, enmErrMsg.errStop)
            ' Converted so that Load closes the form instead of showing an empty grid.
            Throw New BusinessHistoryException
        Finally
            cn.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    Private Sub frmBusinessHistory_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Enter キー押下時、フォーカス移動
            If e.KeyCode = Keys.Enter Then
                ' Marking the key handled stops the Enter from also reaching the focused control;
                ' the Tab that is sent moves focus to the next field.
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmBusinessHistory - frmBusinessHistory_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
            Exit Sub
        End Try
    End Sub

    Private Sub frmBusinessHistory_DataError(sender As Object, e As DataErrorEventArgs) Handles MrowBusinessHistory.DataError
        ' Shows the message of the exception the grid attached to the data error; if there is no
        ' exception, nothing is shown.
        If e.Exception IsNot Nothing Then
            gMsgbox(enmMsgbox.msgStop, e.Exception.Message, "")
        End If
    End Sub

    Private Sub Set_TemplateControl()
        Try
            Dim MultiRowTemp As New mrowBusinessHistory()
            '画面へ適用
            MrowBusinessHistory.Template = MultiRowTemp

        Catch ex As Exception
            gErrMsg("frmBusinessHistory - Set_TemplateControl", ex.StackTrace, enmErrMsg.errStop)
            Throw New BusinessHistoryException
        End Try
    End Sub
    Private Sub MrowBusinessHistory_CellClick(sender As Object, e As CellEventArgs) Handles MrowBusinessHistory.CellClick
        Try
            Dim dgv As GcMultiRow = CType(sender, GcMultiRow) '操作対象のグリッド

            '日付のセルの場合、カレンダーを表示
            Dim objColumn As String() = {"Date1", "Date2", "Date3", "Date4", "Date5", "Date6", "Date7"}
            If objColumn.Contains(e.CellName) Then
                'セルの値のセット - 年月日
                Dim Cancel As Boolean = False
                ' Cancel starts as False and is checked after this call; the cell is only put into
                ' edit mode while it is still False.
                mclsCP.Set_DateBuilder(dgv.Rows(e.RowIndex).Cells(e.CellName), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._MultiRow, Cancel, clsCommon.enmCalendarType._JpDateStr)
                If Cancel = False Then
                    ' Entering edit mode and marking the cell dirty makes the grid treat the
                    ' picked date as a change, so it is committed to the bound row.
                    dgv.BeginEdit(True)
                    dgv.NotifyCurrentCellDirty(True)
                End If
            End If

        Catch ex As Exception
            gErrMsg("frmBusinessHistory - frmBusinessHistory_CellClick", ex.StackTrace, enmErrMsg.errResumeNext)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            Dim db As New clsDatabase

            ' Only the grid's first row is written, matched by its ID. BelongCompanyCD is written
            ' back with the form's current code.
            Dim strSQL As String = "UPDATE TB_WORK SET BelongCompanyCD=@BelongCompanyCD,Date1=@Date1,History1=@History1,Date2=@Date2,History2=@History2," & vbCrLf &
        "                                          Date3=@Date3,History3=@History3,Date4=@Date4,History4=@History4,Date5=@Date5,History5=@History5," & vbCrLf &
        "                                          Date6=@Date6,History6=@History6,Date7=@Date7,History7=@History7 WHERE ID=@ID"
            Dim paramList As New List(Of SqlClient.SqlParameter)
            ' Cell values are passed as they are, so an empty cell is written as whatever null
            ' value the grid holds for it.
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = MrowBusinessHistory.Rows(0).Cells("ID").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date1", SqlDbType.DateTime)).Value = MrowBusinessHistory.Rows(0).Cells("Date1").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History1", SqlDbType.NVarChar)).Value = MrowBusinessHistory.Rows(0).Cells("History1").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date2", SqlDbType.DateTime)).Value = MrowBusinessHistory.Rows(0).Cells("Date2").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History2", SqlDbType.NVarChar)).Value = MrowBusinessHistory.Rows(0).Cells("History2").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date3", SqlDbType.DateTime)).Value = MrowBusinessHistory.Rows(0).Cells("Date3").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History3", SqlDbType.NVarChar)).Value = MrowBusinessHistory.Rows(0).Cells("History3").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date4", SqlDbType.DateTime)).Value = MrowBusinessHistory.Rows(0).Cells("Date4").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History4", SqlDbType.NVarChar)).Value = MrowBusinessHistory.Rows(0).Cells("History4").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date5", SqlDbType.DateTime)).Value = MrowBusinessHistory.Rows(0).Cells("Date5").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History5", SqlDbType.NVarChar)).Value = MrowBusinessHistory.Rows(0).Cells("History5").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date6", SqlDbType.DateTime)).Value = MrowBusinessHistory.Rows(0).Cells("Date6").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History6", SqlDbType.NVarChar)).Value = MrowBusinessHistory.Rows(0).Cells("History6").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date7", SqlDbType.DateTime)).Value = MrowBusinessHistory.Rows(0).Cells("Date7").Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History7", SqlDbType.NVarChar)).Value = MrowBusinessHistory.Rows(0).Cells("History7").Value
            db.ExecuteScalar(strSQL, paramList)

            ' The form closes only after the update returns. On an exception, the error is shown
            ' and the form stays open with the edits intact.
            Me.Close()

        Catch ex As DBConcurrencyException
            ' The concurrency case adds the shared concurrency message in front of the stack
            ' trace.
            gErrMsg("frmBusinessHistory - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
        Catch ex As Exception
            gErrMsg("frmBusinessHistory - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one record with all seven date and history pairs NULL. Its ID is taken from the next
    ''' table-wide value. Failures are reported here and rethrown as BusinessHistoryException, so
    ''' Load closes the form.
    ''' </summary>
    Private Sub InsertBusinessHistory()
        Try

            Dim db As New clsDatabase
            Dim strInsertSQL As String = "INSERT INTO TB_WORK (ID,BelongCompanyCD,Date1,History1,Date2,History2,Date3,History3,Date4,History4,Date5," & vbCrLf &
          "                                          History5,Date6,History6,Date7,History7) VALUES (@ID,@BelongCompanyCD,@Date1,@History1,@Date2,@History2,@Date3," & vbCrLf &
          "                                          @History3,@Date4,@History4,@Date5,@History5,@Date6,@History6,@Date7,@History7)"

            Dim wID As Long = 0
            ' False asks for one more than the largest ID in the whole table. For example, if the
            ' table's maximum ID is 12, the new row gets 13.
            wID = GetBusinessHistoryID(False)

            Dim paramList As New List(Of SqlClient.SqlParameter)
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = wID
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date1", SqlDbType.DateTime)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History1", SqlDbType.NVarChar)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date2", SqlDbType.DateTime)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History2", SqlDbType.NVarChar)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date3", SqlDbType.DateTime)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History3", SqlDbType.NVarChar)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date4", SqlDbType.DateTime)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History4", SqlDbType.NVarChar)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date5", SqlDbType.DateTime)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History5", SqlDbType.NVarChar)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date6", SqlDbType.DateTime)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History6", SqlDbType.NVarChar)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@Date7", SqlDbType.DateTime)).Value = DBNull.Value
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@History7", SqlDbType.NVarChar)).Value = DBNull.Value
            db.ExecuteScalar(strInsertSQL, paramList)

        Catch ex As BusinessHistoryException
            ' GetBusinessHistoryID has already shown its error, so its exception is passed on
            ' unchanged rather than reported again.
            Throw
        Catch ex As DBConcurrencyException
            gErrMsg("frmBusinessHistory - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
            Throw New BusinessHistoryException
        Catch ex As Exception
            gErrMsg("frmBusinessHistory - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
            Throw New BusinessHistoryException
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Dim ret As Boolean

            ret = gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle)
            ' Nothing has been written since load, so closing after confirmation discards any
            ' unsaved edits in the grid.
            If ret Then
                Me.Close()
            End If

        Catch ex As Exception
            gErrMsg("frmBusinessHistory - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Bound to Escape on the grid. It reverts only the cell being edited and never closes or
    ''' otherwise changes the form.
    ''' </summary>
    Private Class CustomCancelAction
        Implements IAction
        Public Sub New()
        End Sub

        Public Function CanExecute(target As GcMultiRow) As Boolean Implements IAction.CanExecute
            Return True
        End Function

        Public ReadOnly Property DisplayName As String Implements IAction.DisplayName
            Get
                ' Returns the Object.ToString result, which is this class's type name.
                Return Me.ToString()
            End Get
        End Property

        Public Sub Execute(target As GcMultiRow) Implements IAction.Execute

            ' Escape does nothing when no cell is being edited, or when the edited cell has no
            ' changes.
            If (Not target.IsCurrentCellInEditMode) Then Return
            If (target.IsCurrentCellDirty) Then
                EditingActions.CancelEdit.Execute(target)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Marks a failure that has already been reported through gErrMsg, so callers can close quietly
    ''' instead of showing a second message.
    ''' </summary>
    Private Class BusinessHistoryException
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

    Private Function GetBusinessHistoryID(flgFirst As Boolean) As Long
        Dim cmdGetID As New OleDbCommand
        Dim cnOpen As New OleDbConnection
        Dim retID As Long
        Try

            cnOpen.ConnectionString = gstrCon
            cmdGetID.Connection = cnOpen

            If flgFirst Then
                ' ISNULL turns the NULL that MAX returns over no rows into 0. For example, a
                ' company with IDs 4 and 9 returns 9, and one with no rows returns 0.
                cmdGetID.CommandText = "SELECT ISNULL(MAX(ID),0) FROM TB_WORK WHERE BelongCompanyCD=?"
                cmdGetID.Parameters.Add(New OleDbParameter("@BelongCompanyCD", mlngCompanyCD))
            Else
                cmdGetID.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_WORK"
            End If


            mclsDB.dbConnect(cnOpen)
            ' ExecuteScalar returns an Object that is implicitly converted to Long; both queries
            ' always produce one non-null value.
            retID = cmdGetID.ExecuteScalar()

        Catch ex As Exception
            gErrMsg("frmBusinessHistory - GetBusinessHistoryID", ex.StackTrace, enmErrMsg.errStop)
            retID = 0
            Throw New BusinessHistoryException
        Finally
            ' The Finally block closes and disposes the connection whether or not the query
            ' failed.
            mclsDB.dbClose(cnOpen)
            cnOpen.Dispose()
            cmdGetID.Dispose()
        End Try
        Return retID
    End Function
End Class
