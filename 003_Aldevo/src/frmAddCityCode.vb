' Edits the TB_City table through a grid. The rows are read twice into two data sets: one is bound
' to the grid and the other is kept as the baseline. The save compares the grid with that baseline
' and issues INSERT, UPDATE and DELETE statements. Load fills both sets with every city ordered by
' CityCode, while the search reloads both with the rows of one PrefCode, so a later save is
' compared only against that subset. Reads use OleDb with gstrCon, and the save uses clsDatabase
' with SqlClient parameters inside a transaction scope.
Imports Aldevo.Extensions

Public Class frmAddCityCode

#Region " Member "
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' Rows shown and edited in dgvCity; the grid is bound to its first table.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Baseline copy of the rows last read. The save uses it to tell existing codes (UPDATE) from
    ''' new ones (INSERT) and to find codes removed from the grid (DELETE).
    ''' </summary>
    Private mdbs As New DataSet
    ''' <summary>
    ''' Base query. Set_SerachData rewrites it with a WHERE clause, and Set_AllData appends the
    ''' ORDER BY to it.
    ''' </summary>
    Private mstrCpmpanyInfoSQL As String = "SELECT * From TB_City"
    ''' <summary>
    ''' Ends with "TB_City.", so the caller must append a column name, as Set_AllData does with
    ''' CityCode.
    ''' </summary>
    Private mstrCpmpanyInfoOrderby As String = " ORDER BY TB_City."
    Private mblnLoad As Boolean = True
    Private mstrCorporateNM As String = String.Empty
#End Region
#Region " Subクラス "

    ''' <summary>
    ''' Form-local exception type whose three constructors pass message and inner exception straight
    ''' to ApplicationException.
    ''' </summary>
    Private Class CityException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.new(message, innerException)
        End Sub
    End Class
#End Region

    Private Sub frmAddCityCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Set_AllData must run first, because mds.Tables(0) only exists after the fill. If the
            ' fill fails, it logs the error itself and throws GroupCodeException, which is caught
            ' below and only closes the form.
            Call Set_AllData()
            ' KeyPreview lets frmCity_KeyDown see Enter before the focused control does.
            Me.KeyPreview = True
            ' Only the columns defined on the grid are shown; the other fields of TB_City do not
            ' add columns.
            dgvCity.AutoGenerateColumns = False
            dgvCity.DataSource = mds.Tables(0)
            For Each dc As DataGridViewColumn In dgvCity.Columns
                dc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next dc
            mblnLoad = False
        Catch ex As GroupCodeException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmAddCityCode - frmAddCityCode_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub
    Private Sub Set_AllData()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Try
            cn.ConnectionString = gstrCon
            ' For example, the command becomes "SELECT * From TB_City ORDER BY TB_City.CityCode".
            da.SelectCommand = New OleDb.OleDbCommand(mstrCpmpanyInfoSQL & mstrCpmpanyInfoOrderby & "CityCode", cn)
            da.Fill(mds)
            ' The same command is filled twice, so mds and mdbs start with identical rows. Only
            ' mds is edited through the grid.
            da.Fill(mdbs)
        Catch ex As Exception
            gErrMsg("frmAddCityCode - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New GroupCodeException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub
    Private Sub frmCity_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter inside the search panel reloads the grid before focus moves on. If there
                ' is no active control, the exception is logged and the key is not handled.
                If Me.ActiveControl.Parent.Name = panSearch.Name Then
                    Call Set_SerachData()
                End If
                ' Enter is always swallowed and replaced by a Tab, so focus moves to the next
                ' control instead of the grid committing a row.
                e.Handled = True
                'Tabキーを自動で送る処理（SendKeysのTabのこと）
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmAddCityCode - frmCity_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        ' Every statement below joins this scope. It is completed only after the last one, so a
        ' failure rolls back the rows already written when Finally disposes it.
        Dim Tscope As New Transactions.TransactionScope()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim sql As New clsDatabase
            'INSERT用SQL
            Dim mstrInsert As String = "INSERT INTO TB_City (PrefCode,CityCode,CityName) VALUES (@PrefCode,@CityCode,@CityName)"
            Dim mstrUpdate As String = "UPDATE TB_City SET PrefCode=@PrefCode,CityName=@CityName WHERE CityCode=@CityCode"
            Dim mstrDelete As String = "DELETE FROM TB_City WHERE CityCode=@CityCode"

            ' The last grid row is treated as the blank new-row entry, so Rows.Count = 1 means no
            ' data rows. With no data rows, every baseline row is deleted.
            If dgvCity.Rows.Count = 1 And mdbs.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To mdbs.Tables(0).Rows.Count - 1
                    Dim parameters As New List(Of SqlClient.SqlParameter)
                    parameters.AddSqlParameter(New SqlClient.SqlParameter("@CityCode", SqlDbType.Int)).Value = mdbs.Tables(0).Rows(i).Item("CityCode")
                    sql.ExecuteScalar(mstrDelete, parameters)
                Next
            ElseIf mdbs.Tables(0).Rows.Count = 0 And dgvCity.Rows.Count > 1 Then
                For i As Integer = 0 To dgvCity.Rows.Count - 2
                    Dim parameters As New List(Of SqlClient.SqlParameter)
                    parameters.AddSqlParameter(New SqlClient.SqlParameter("@PrefCode", SqlDbType.Int)).Value = dgvCity.Rows(i).Cells("PrefCode").Value
                    parameters.AddSqlParameter(New SqlClient.SqlParameter("@CityCode", SqlDbType.Int)).Value = dgvCity.Rows(i).Cells("CityCode").Value
                    parameters.AddSqlParameter(New SqlClient.SqlParameter("@CityName", SqlDbType.NVarChar)).Value = dgvCity.Rows(i).Cells("CityName").Value
                    sql.ExecuteScalar(mstrInsert, parameters)
                Next
            Else
                For Ro As Integer = 0 To dgvCity.Rows.Count - 2
                    ' A row whose CityCode is in the baseline is updated, and a row whose code is
                    ' not there is inserted. A row whose CityCode was changed in the grid is
                    ' therefore inserted under the new code.
                    If mdbs.Tables(0).Select("CityCode = '" & dgvCity.Rows(Ro).Cells("CityCode").Value & "'").Length > 0 Then
                        Dim parameters As New List(Of SqlClient.SqlParameter)
                        parameters.AddSqlParameter(New SqlClient.SqlParameter("@PrefCode", SqlDbType.Int)).Value = dgvCity.Rows(Ro).Cells("PrefCode").Value
                        parameters.AddSqlParameter(New SqlClient.SqlParameter("@CityCode", SqlDbType.Int)).Value = dgvCity.Rows(Ro).Cells("CityCode").Value
                        parameters.AddSqlParameter(New SqlClient.SqlParameter("@CityName", SqlDbType.NVarChar)).Value = dgvCity.Rows(Ro).Cells("CityName").Value
                        sql.ExecuteScalar(mstrUpdate, parameters)
                    Else
                        Dim parameters As New List(Of SqlClient.SqlParameter)
                        parameters.AddSqlParameter(New SqlClient.SqlParameter("@PrefCode", SqlDbType.Int)).Value = dgvCity.Rows(Ro).Cells("PrefCode").Value
                        parameters.AddSqlParameter(New SqlClient.SqlParameter("@CityCode", SqlDbType.Int)).Value = dgvCity.Rows(Ro).Cells("CityCode").Value
                        parameters.AddSqlParameter(New SqlClient.SqlParameter("@CityName", SqlDbType.NVarChar)).Value = dgvCity.Rows(Ro).Cells("CityName").Value
                        sql.ExecuteScalar(mstrInsert, parameters)
                    End If
                Next
                ' Each baseline code is searched for among the grid's data rows. If the scan
                ' reaches the last data row without a match, that code is deleted. For example,
                ' with a baseline of {101, 102} and grid rows 101 and 103, 101 matches at j = 0,
                ' while 102 fails at j = 0 and j = 1 (= Count - 2) and is deleted.
                For i As Integer = 0 To mdbs.Tables(0).Rows.Count - 1
                    For j As Integer = 0 To dgvCity.Rows.Count - 2
                        If mdbs.Tables(0).Rows(i).Item("CityCode") = dgvCity.Rows(j).Cells("CityCode").Value Then
                            Exit For
                        ElseIf j = dgvCity.Rows.Count - 2 Then
                            Dim parameters As New List(Of SqlClient.SqlParameter)
                            parameters.AddSqlParameter(New SqlClient.SqlParameter("@CityCode", SqlDbType.Int)).Value = mdbs.Tables(0).Rows(i).Item("CityCode")
                            sql.ExecuteScalar(mstrDelete, parameters)
                        End If
                    Next
                Next
            End If
            ' Complete is reached only after every statement succeeded. The form closes only then;
            ' on any exception it stays open after the message.
            Tscope.Complete()
            Me.Close()
        Catch ex As System.Data.DBConcurrencyException
            gErrMsg("frmAddCityCode - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        Catch ex As Exception
            gErrMsg("frmAddCityCode - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        Finally
            Me.Cursor = Cursors.Default
            ' A failed save leaves the form open with the edits, and nothing of it written.
            Tscope.Dispose()
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            ' Drops the binding source's pending edit before closing; nothing is written to the
            ' database.
            TBCityBindingSource.CancelEdit()
            Me.Close()
        End If
    End Sub
    Private Sub DdgvCity_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvCity.DataError
        If e.Exception Is Nothing Then
            ' nothing
        Else
            ' Shows the grid's conversion error, with the column reference in the message replaced
            ' by the CityCode column's display label.
            gMsgbox(enmMsgbox.msgStop, Replace(e.Exception.Message, "列 'CityCode'", "市区町村コード"), "")
        End If
    End Sub
    Private Sub Set_SerachData()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim prefParam As Object = Nothing
        mstrCpmpanyInfoSQL = "SELECT * From TB_City"
        ' Clear removes the rows but keeps the tables, so the grid's binding to mds.Tables(0)
        ' stays valid and the new rows refill it.
        mds.Clear()
        mdbs.Clear()
        Try
            If txtPrefCD.Text = String.Empty Then
                mstrCpmpanyInfoSQL = "SELECT * From TB_City"
            Else
                Dim l As Long
                ' Numeric input is embedded as a number; for example, "13" gives "WHERE PrefCode =
                ' 13". Other text is sent as a parameter, and an empty box reloads all rows
                ' without ORDER BY.
                If Long.TryParse(txtPrefCD.Text, l) Then
                    mstrCpmpanyInfoSQL = mstrCpmpanyInfoSQL & " WHERE PrefCode = " & l.ToString()
                Else
                    mstrCpmpanyInfoSQL = mstrCpmpanyInfoSQL & " WHERE PrefCode = ?"
                    prefParam = txtPrefCD.Text
                End If
            End If
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand(mstrCpmpanyInfoSQL, cn)
            If prefParam IsNot Nothing Then
                ' OleDb binds "?" markers by position, so the parameter name does not match
                ' anything in the query.
                da.SelectCommand.Parameters.AddWithValue("@PrefCode", prefParam)
            End If
            da.Fill(mds)
            ' The baseline is refilled with the same filtered rows, so a save after a search can
            ' delete only codes of that PrefCode.
            da.Fill(mdbs)
        Catch ex As Exception
            gErrMsg("frmAddCityCode - Set_SerachData", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    Private Sub dgvCity_CellClick(sender As Object,
    e As DataGridViewCellEventArgs) Handles dgvCity.CellClick
        'セルをクリックした時
        Try
            Dim clickedGrid As DataGridView = DirectCast(sender, DataGridView)
            Dim hiraganaColumnNameArray() As String = {
            "CityName"
            }
            ' Header clicks (index -1) leave the IME mode unchanged.
            If e.ColumnIndex > -1 And e.RowIndex > -1 Then
                If hiraganaColumnNameArray.Contains(clickedGrid.Columns(e.ColumnIndex).Name) Then
                    ' CityName is typed in hiragana, and every other column switches the IME off.
                    clickedGrid.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                Else
                    clickedGrid.ImeMode = System.Windows.Forms.ImeMode.Off
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmAddCityCode - dgvCity_CellClick", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
End Class
