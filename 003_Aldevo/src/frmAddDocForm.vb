' Edits the TB_Doc table in a grid. Rows are read twice into two DataSets: one is bound to dgvDoc
' for editing, and the other is kept untouched as a snapshot of what the database held. Pressing
' Enter inside the search panel re-reads both sets filtered by group ID, so the snapshot keeps
' matching the rows on screen. On save, grid rows are compared with the snapshot by ID to choose
' inserts, updates and deletes, and the form then closes whether or not the writes succeeded. Read
' errors are reported inside the reader, which then throws GroupCodeException so the Load handler
' closes the form.
Imports Aldevo.Extensions

Public Class frmAddDocForm
    Private mclsCP As clsCommonProc = New clsCommonProc
    Private mclsDB As clsDatabase = New clsDatabase
    ''' <summary>
    ''' Grid-bound copy of TB_Doc that the user edits directly.
    ''' </summary>
    Private mds As DataSet = New DataSet
    ''' <summary>
    ''' Filled by the same query as mds but never bound, so at save time it still holds the rows as
    ''' they were read and serves as the baseline for the comparison.
    ''' </summary>
    Private mdbs As DataSet = New DataSet
    ''' <summary>
    ''' Set_SerachData resets this and may append a GroupID filter, so it describes the rows
    ''' currently loaded.
    ''' </summary>
    Private mstrDocSQL As String = "SELECT * From TB_Doc"
    Private mstrDocOrderby As String = " ORDER BY TB_Doc."
    Private mblnLoad As Boolean = True
    Private mstrCorporateNM As String = String.Empty
    Private Class DocException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub
        '引数message:例外情報のメッセージ
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        '引数message:例外情報のメッセージ
        '引数innerExcepton:元の例外情報
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
    Private Sub frmAddDocForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' Must run before binding, because mds.Tables(0) exists only after the fill.
            Call Set_AllData()

            Me.KeyPreview = True
            ' The designer's columns are used as they are, so no extra columns appear for the
            ' other table fields.
            Me.dgvDoc.AutoGenerateColumns = False
            Me.dgvDoc.DataSource = mds.Tables(0)
            Me.mblnLoad = False

        Catch GroupCodeEx As GroupCodeException
            ' Set_AllData has already shown its error before throwing GroupCodeException, so the
            ' form closes without a second message.
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmAddDocForm - frmAddDocForm_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub
    Private Sub Set_AllData()
        Dim dbcon As New System.Data.OleDb.OleDbConnection
        Dim dbDa As New System.Data.OleDb.OleDbDataAdapter

        Try
            dbcon.ConnectionString = gstrCon
            dbDa.SelectCommand = New System.Data.OleDb.OleDbCommand(mstrDocSQL, dbcon)
            ' The query runs twice to give two separate tables: edits to mds do not reach mdbs,
            ' which is what the save comparison relies on.
            dbDa.Fill(Me.mds)
            dbDa.Fill(Me.mdbs)
        Catch ex As Exception
            Call gErrMsg("frmAddCityCode - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            ' Turns any read failure into GroupCodeException so the Load handler can tell it apart
            ' and close the form.
            Throw New GroupCodeException
        Finally
            dbcon.Dispose()
            dbDa.Dispose()
        End Try
    End Sub
    Private Sub frmAddDocForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter in a search-panel control runs the search first. In every case the key is
            ' marked handled and replaced by a Tab, so focus moves on to the next control.
            If e.KeyCode = Keys.Enter Then
                If Me.ActiveControl.Parent.Name = panSearch.Name Then
                    Call Set_SerachData()
                End If
                e.Handled = True
                System.Windows.Forms.SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmAddDocForm - frmAddDocForm_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            Dim sql As String
            Dim sqlUpdate As String
            Dim sqlDelete As String
            Dim cmdParams As List(Of SqlClient.SqlParameter)

            Try
                Dim db As New Aldevo.clsDatabase
                sql = "INSERT INTO TB_Doc "
                sql &= "(GroupID,DocName,Form,Invisible,OldForm) "
                sql &= "VALUES (@GroupID,@DocName,@Form,@Invisible,@OldForm)"

                sqlUpdate = "UPDATE TB_Doc "
                sqlUpdate &= "SET GroupID=@GroupID,DocName=@DocName,Form=@Form,Invisible=@Invisible,OldForm=@OldForm "
                sqlUpdate &= "WHERE ID=@ID"

                sqlDelete = "DELETE FROM TB_Doc WHERE ID=@ID"

                'Deleteの処理
                If dgvDoc.Rows.Count = 1 And mdbs.Tables(0).Rows.Count > 0 Then
                    ' The grid holds only its trailing new-entry row, so the user removed every
                    ' row, and each snapshot row is deleted by its ID.
                    For i As Integer = 0 To mdbs.Tables(0).Rows.Count - 1
                        cmdParams = New List(Of SqlClient.SqlParameter)
                        cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mdbs.Tables(0).Rows(i).Item("ID")
                        db.ExecuteScalar(sqlDelete, cmdParams)
                    Next
                    'Insertの処理
                ElseIf mdbs.Tables(0).Rows.Count = 0 And dgvDoc.Rows.Count > 1 Then
                    ' The snapshot was empty, so every grid row is new. The loop stops at Count -
                    ' 2 to skip the trailing new-entry row.
                    For i As Integer = 0 To dgvDoc.Rows.Count - 2
                        cmdParams = New List(Of SqlClient.SqlParameter)
                        cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@GroupID", SqlDbType.Int)).Value = dgvDoc.Rows(i).Cells("GroupID").Value
                        cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@DocName", SqlDbType.Text)).Value = dgvDoc.Rows(i).Cells("DocName").Value
                        cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@Form", SqlDbType.NVarChar)).Value = dgvDoc.Rows(i).Cells("Form").Value
                        cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@Invisible", SqlDbType.Bit)).Value = dgvDoc.Rows(i).Cells("Invisible").Value
                        cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@OldForm", SqlDbType.Text)).Value = dgvDoc.Rows(i).Cells("OldForm").Value
                        db.ExecuteScalar(sql, cmdParams)
                    Next
                Else
                    'Insert or Updateの処理
                    'マスタ画面.ID(dgvDoc.Rows(i).Cells("ID").Value)がデータベース.ID(mdbs.Tables(0).Rows(j).Item("ID"))になければInsert処理
                    'あればUpdate処理
                    For i As Integer = 0 To dgvDoc.Rows.Count - 2
                        ' A grid row whose ID is found in the snapshot is updated, and any other
                        ' row is inserted. For example, with snapshot IDs 1, 2 and 3 and grid rows
                        ' with IDs 1 and 3 plus one row without an ID, rows 1 and 3 are updated
                        ' and the third row is inserted.
                        If mdbs.Tables(0).Select("ID = '" & mclsCP.gvarNullToZero(dgvDoc.Rows(i).Cells("ID").Value) & "'").Length > 0 Then
                            cmdParams = New List(Of SqlClient.SqlParameter)
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@GroupID", SqlDbType.Int)).Value = dgvDoc.Rows(i).Cells("GroupID").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@DocName", SqlDbType.Text)).Value = dgvDoc.Rows(i).Cells("DocName").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@Form", SqlDbType.NVarChar)).Value = dgvDoc.Rows(i).Cells("Form").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@Invisible", SqlDbType.Bit)).Value = dgvDoc.Rows(i).Cells("Invisible").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@OldForm", SqlDbType.Text)).Value = dgvDoc.Rows(i).Cells("OldForm").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = dgvDoc.Rows(i).Cells("ID").Value
                            db.ExecuteScalar(sqlUpdate, cmdParams)
                        Else
                            cmdParams = New List(Of SqlClient.SqlParameter)
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@GroupID", SqlDbType.Int)).Value = dgvDoc.Rows(i).Cells("GroupID").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@DocName", SqlDbType.Text)).Value = dgvDoc.Rows(i).Cells("DocName").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@Form", SqlDbType.NVarChar)).Value = dgvDoc.Rows(i).Cells("Form").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@Invisible", SqlDbType.Bit)).Value = dgvDoc.Rows(i).Cells("Invisible").Value
                            cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@OldForm", SqlDbType.Text)).Value = dgvDoc.Rows(i).Cells("OldForm").Value
                            db.ExecuteScalar(sql, cmdParams)
                        End If
                    Next
                    'データベースの件数分ループ
                    For j As Integer = 0 To mdbs.Tables(0).Rows.Count - 1
                        'データベースのCode＝マスタ画面のCodeとなるまで繰り返す
                        'Deleteの処理
                        If True Then
                        End If
                        ' A snapshot row is deleted only when the scan reaches the last data row
                        ' without finding its ID. In the example above, ID 2 matches no grid row
                        ' and is deleted, while IDs 1 and 3 leave through Exit For.
                        For i As Integer = 0 To dgvDoc.Rows.Count - 2
                            If mdbs.Tables(0).Rows(j).Item("ID") = mclsCP.gvarNullToZero(dgvDoc.Rows(i).Cells("ID").Value) Then
                                Exit For
                            ElseIf i = dgvDoc.Rows.Count - 2 Then
                                cmdParams = New List(Of SqlClient.SqlParameter)
                                cmdParams.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mdbs.Tables(0).Rows(j).Item("ID")
                                db.ExecuteScalar(sqlDelete, cmdParams)
                            End If
                        Next
                    Next
                End If

            Catch DBCEX As DBConcurrencyException
                ' Concurrency failures get the shared concurrency message in front of the stack
                ' trace. Writes already executed before the failure are not undone here.
                Call gErrMsg("frmAddDocForm - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & DBCEX.StackTrace, enmErrMsg.errStop, "")
            Catch ex As Exception
                Call gErrMsg("frmAddDocForm - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
            End Try
        Finally
            ' Runs after success and after a reported failure alike, so a failed save still closes
            ' the form.
            Me.Close()
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = True Then
            ' Pending edits are abandoned and nothing is written to TB_Doc.
            Me.TBCityBindingSource.CancelEdit()

            Me.Close()
        End If
    End Sub
    Private Sub dgvDoc_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvDoc.DataError
        If (Not (e.Exception) Is Nothing) Then
            ' Shows the grid's input error, shortening the column reference in the message to just
            ' ID.
            Call gMsgbox(enmMsgbox.msgStop, Replace(e.Exception.Message, "列 'ID'", "ID"), "")
        End If
    End Sub
    Private Sub Set_SerachData()
        Dim dbcon As New System.Data.OleDb.OleDbConnection
        Dim dbDa As New System.Data.OleDb.OleDbDataAdapter

        ' The reset keeps filters from piling up, which would otherwise give "WHERE GroupID = 1
        ' WHERE GroupID = 2" on a second search.
        mstrDocSQL = "SELECT * From TB_Doc"
        ' Both sets are emptied so the fill replaces their rows rather than adding to them,
        ' keeping the snapshot equal to the grid's starting rows.
        mds.Clear()
        mdbs.Clear()

        Try
            If txtGroupID.Text = String.Empty Then
                mstrDocSQL = "SELECT * From TB_Doc"
            Else
                Dim test As Long
                ' Numeric text goes in unquoted, so "12" gives WHERE GroupID = 12. Other text is
                ' quoted with apostrophes doubled, so A'B gives WHERE GroupID = 'A''B'.
                If Long.TryParse(Me.txtGroupID.Text, test) Then 'TryParseを使う
                    mstrDocSQL &= " WHERE GroupID = " & test
                Else
                    mstrDocSQL &= " WHERE GroupID = '" & Replace(Me.txtGroupID.Text, "'", "''") & "'"
                End If
            End If
            dbcon.ConnectionString = gstrCon
            dbDa.SelectCommand = New System.Data.OleDb.OleDbCommand(mstrDocSQL, dbcon)
            dbDa.Fill(Me.mds)
            dbDa.Fill(Me.mdbs)
        Catch ex As Exception
            Call gErrMsg("frmAddDocForm - Set_SerachData", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub dgvDoc_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDoc.CellClick
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            'セルのコンボボックスに該当する列名を記載してください
            Dim columnNames() As String = New String() {"CityName"}

            'イベントのハンドル部分を記載します
            '列番号=-1,行番号=-1の入力が発生するケースを回避しています
            If e.ColumnIndex > -1 And e.RowIndex > -1 Then
                'イベント処理
                'クリックしたセルの場所がコンボボックス列と一致している場合にIMEモードをオンに
                If columnNames.Contains(dgv.Columns(e.ColumnIndex).Name) Then
                    ' Hiragana input is switched on only for columns listed in columnNames, and
                    ' turned off elsewhere. Header clicks report -1 indexes and leave the mode
                    ' unchanged.
                    dgv.ImeMode = ImeMode.Hiragana
                Else
                    dgv.ImeMode = ImeMode.Off
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("frmAddDocForm - dgvDoc_CellClick", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub frmAddDocForm_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        ' Makes the OldForm column visible. Nothing in this form hides it again.
        Me.dgvDoc.Columns("OldForm").Visible = True
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            '選択行のデータ取得
            Dim dr(dgvDoc.SelectedRows.Count - 1) As DataRow
            Dim aryIndex(dgvDoc.SelectedRows.Count - 1) As Integer
            Dim i As Integer = 0
            '選択行のインデックスを取得
            For i = 0 To dgvDoc.SelectedRows.Count - 1
                ' SelectedRows need not follow grid order, so the indexes are collected and then
                ' sorted. That way rows print top to bottom: selecting rows 5 and 2 prints 2, then
                ' 5.
                aryIndex(i) = dgvDoc.SelectedRows(i).Index
            Next i
            '配列を行の順番にソート
            Array.Sort(aryIndex)

            '選択行分のみDataRow単位で印刷する
            For i = 0 To dgvDoc.SelectedRows.Count - 1
                'DataGridを並び替えている場合でも、正常に選択行を取得出来るようにした
                dr(i) = CType(dgvDoc.Rows(aryIndex(i)).DataBoundItem, DataRowView).Row

                ' Each selected row gets its own ExecPrint call, with the underlying DataRow taken
                ' from DataBoundItem, so the print uses the bound data rather than the cell text.
                Call mclsCP.ExecPrint(dr(i), 0, "", False, Nothing, 0)
            Next i
        Catch ex As Exception
            Call gErrMsg("frmAddDocForm - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
End Class
