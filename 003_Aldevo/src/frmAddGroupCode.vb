' Loads the MB_Group table into an editable grid and writes the user's changes back when the form
' is saved. On load, Set_AllData fills two separate datasets from the same query: mds is bound to
' the grid and takes the user's edits, while mdbs keeps the rows as they were read. The save
' handler compares the grid against that snapshot to decide which rows to delete, insert or
' update. GetGroupID supplies the next free ID or Code for blank cells. Load failures raise
' GroupCodeException, which closes the form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions

''' <summary>
''' frmAddGroupCode
''' </summary>
''' <remarks></remarks>
Public Class frmAddGroupCode
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase  'データベースアクセス用
    ''' <summary>
    ''' Bound to the grid at load, so user edits change this copy.
    ''' </summary>
    Private mds As New DataSet             'データセット
    ''' <summary>
    ''' Untouched copy of the table as loaded, used by the save handler as the baseline for deciding
    ''' update versus insert and for finding deleted rows.
    ''' </summary>
    Private mdbs As New DataSet            'データセット
    Private mstrCpmpanyInfoSQL As String = "SELECT * " & "From MB_Group"
    Private mstrCpmpanyInfoOrderby As String = " ORDER BY" & " MB_Group." 'データ
    ''' <summary>
    ''' Cleared only once the grid has been bound without error.
    ''' </summary>
    Private mblnLoad As Boolean = True             'ロード正常終了フラグ
    Private mstrCorporateNM As String = String.Empty
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAddGroupCode_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            Call Set_AllData()  'データセットしたデータをグリッドセルに格納
            ' Set before DataSource is assigned, so the grid shows the table's data only in its
            ' existing columns.
            dgvGroupCode.AutoGenerateColumns = False    '自動でレイアウトを生成しない。
            dgvGroupCode.DataSource = mds.Tables(0)
            For Each objCol As DataGridViewColumn In dgvGroupCode.Columns
                objCol.SortMode = DataGridViewColumnSortMode.NotSortable  'ソートさせない
            Next
            ' Reached only when loading and binding both succeeded.
            mblnLoad = False
        Catch exGc As GroupCodeException
            ' Set_AllData has already reported the error before throwing, so the form just closes
            ' here.
            Me.Close()

        Catch ex As Exception         'エラーをキャッチした場合
            gErrMsg("frmAddGroupCode - frmAddGroupCode_Load", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()

        End Try
    End Sub
    ''' <summary>
    ''' データベースからグリッドにデータを移し替える
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()
        Dim dbConnect As New OleDbConnection
        Dim dbAdapter As New OleDbDataAdapter

        Try
            dbConnect.ConnectionString = gstrCon
            dbAdapter.SelectCommand = New OleDbCommand(mstrCpmpanyInfoSQL & mstrCpmpanyInfoOrderby &
                                                       "Code", dbConnect)
            ' Filling both datasets from one query gives two independent tables, so later grid
            ' edits to mds leave mdbs as it was loaded.
            dbAdapter.Fill(mds)
            dbAdapter.Fill(mdbs)

        Catch ex As Exception         'エラーをキャッチした場合
            'ファンクション名を編集しエラーログを出力し、終了メッセージを表示
            gErrMsg("frmAddGroupCode - Set_AllData", ex.StackTrace, enmErrMsg.errStop)
            ' Rethrown as GroupCodeException so the load handler closes the form without reporting
            ' the error a second time.
            Throw(New GroupCodeException)
        Finally
            dbConnect.Dispose()            'オブジェクトを破棄
            dbAdapter.Dispose()            'オブジェクトを破棄
        End Try
    End Sub
    ''' <summary>
    ''' 新規または、更新したデータを登録またはチェックし,登録,登録しない場合,登録先を指定し、登録する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSaveClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveClose.Click

        Try
            Dim info As clsDatabase = New clsDatabase
            Dim strSqlAddDB As String = "INSERT INTO MB_Group (Code,Name) " &
                                "VALUES (@Code,@Name)"
            Dim strSqlModDB As String = "UPDATE MB_Group SET " &
                            "Code=@Code,Name=@Name " &
                            "WHERE ID=@ID"
            Dim strSqlDelDB As String = "DELETE FROM MB_Group " &
                        "WHERE ID=@ID"
            Dim strSqlDelDB2 As String = "DELETE FROM MB_Group " &
                        "WHERE ID=@ID"

            ' The loops below stop at Count - 2 and so leave out the grid's last row. A count of 1
            ' therefore means the grid holds no data rows, and every row read at load is deleted.
            If dgvGroupCode.Rows.Count = 1 And mdbs.Tables(0).Rows.Count > 0 Then
                For row As Integer = 0 To mdbs.Tables(0).Rows.Count - 1
                    Dim Param As New List(Of SqlParameter)
                    Param.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mdbs.Tables(0).Rows(row)("ID")
                    info.ExecuteScalar(strSqlDelDB2, Param)
                Next
            ElseIf mdbs.Tables(0).Rows.Count = 0 And dgvGroupCode.Rows.Count > 1 Then
                For row As Integer = 0 To dgvGroupCode.Rows.Count - 2
                    If IsNothing(dgvGroupCode.Rows(row).Cells("Code").Value) OrElse IsDBNull(dgvGroupCode.Rows(row).Cells("Code").Value) Then
                        dgvGroupCode.Rows(row).Cells("Code").Value = GetGroupID("Code")
                    End If
                    Dim Param As New List(Of SqlParameter)
                    Param.AddSqlParameter(New SqlParameter("@Code", SqlDbType.Int)).Value = dgvGroupCode.Rows(row).Cells("Code").Value
                    Param.AddSqlParameter(New SqlParameter("@Name", SqlDbType.NVarChar)).Value = dgvGroupCode.Rows(row).Cells("GroupName").Value
                    info.ExecuteScalar(strSqlAddDB, Param)
                Next
            Else
                For row As Integer = 0 To dgvGroupCode.Rows.Count - 2
                    ' A row added in the grid has no ID yet; it gets MAX(ID)+1 so it can be
                    ' compared with the snapshot below.
                    If IsDBNull(dgvGroupCode.Rows(row).Cells("ID").Value) Then
                        dgvGroupCode.Rows(row).Cells("ID").Value = GetGroupID("ID")
                    End If
                    If IsNothing(dgvGroupCode.Rows(row).Cells("Code").Value) OrElse IsDBNull(dgvGroupCode.Rows(row).Cells("Code").Value) Then
                        dgvGroupCode.Rows(row).Cells("Code").Value = GetGroupID("Code")
                    End If
                    ' The filter is built from the cell value, e.g. ID 5 gives "ID = '5'". A match
                    ' means the row existed at load and is updated; otherwise it is inserted, and
                    ' the INSERT does not pass the ID.
                    If mdbs.Tables(0).Select("ID = '" & dgvGroupCode.Rows(row).Cells("ID").Value & "'").Length > 0 Then
                        Dim Param As New List(Of SqlParameter)
                        Param.AddSqlParameter(New SqlParameter("@Code", SqlDbType.Int)).Value = dgvGroupCode.Rows(row).Cells("Code").Value
                        Param.AddSqlParameter(New SqlParameter("@Name", SqlDbType.NVarChar)).Value = dgvGroupCode.Rows(row).Cells("GroupName").Value
                        Param.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvGroupCode.Rows(row).Cells("ID").Value
                        info.ExecuteScalar(strSqlModDB, Param)
                    Else
                        Dim Param As New List(Of SqlParameter)
                        Param.AddSqlParameter(New SqlParameter("@Code", SqlDbType.Int)).Value = dgvGroupCode.Rows(row).Cells("Code").Value
                        Param.AddSqlParameter(New SqlParameter("@Name", SqlDbType.NVarChar)).Value = dgvGroupCode.Rows(row).Cells("GroupName").Value
                        info.ExecuteScalar(strSqlAddDB, Param)
                    End If
                Next
                ' Deletes snapshot rows whose ID no longer appears in the grid. For example, with
                ' snapshot IDs {1,2,3} and grid IDs {1,3}, ID 2 matches neither grid row, so on
                ' the last row it is deleted. IDs 1 and 3 hit Exit For first.
                For ColI As Integer = 0 To mdbs.Tables(0).Rows.Count - 1
                    For row As Integer = 0 To dgvGroupCode.Rows.Count - 2
                        If mdbs.Tables(0).Rows(ColI)("ID") = dgvGroupCode.Rows(row).Cells("ID").Value Then Exit For
                        If row = dgvGroupCode.Rows.Count - 2 Then
                            Dim Param As New List(Of SqlParameter)
                            Param.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mdbs.Tables(0).Rows(ColI)("ID")
                            info.ExecuteScalar(strSqlDelDB, Param)
                        End If
                    Next
                Next
            End If
        Catch ex As DBConcurrencyException
            gErrMsg("frmAddGroupCode - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
        Catch ex As Exception         'エラーをキャッチした場合
            'ファンクション名を編集しエラーログを出力し、終了メッセージを表示
            gErrMsg("frmAddGroupCode - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
        Finally
            ' Runs after success or failure, so the form always closes once Save has been clicked.
            Me.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Returns the column's current maximum plus one, or 1 when the table is empty; for example,
    ''' with a largest Code of 7 it returns 8. The column name is concatenated into the SQL text and
    ''' is read fresh from the database on each call.
    ''' </summary>
    Private Function GetGroupID(strSql As String) As Long
        Dim dbCommand As New OleDbCommand
        Dim dbConnect As New OleDbConnection
        Dim gCode As Long
        Try
            dbConnect.ConnectionString = gstrCon
            dbCommand.Connection = dbConnect
            'Group_ID取得用SQL
            'ただし、MB_Groupテーブルで修正となる可能性あり(15/07/10)

            'データベースオープン()
            dbCommand.CommandText = "SELECT ISNULL(MAX(" + strSql + "),0)+1 FROM MB_Group"
            'コネクトのオープン
            mclsDB.dbConnect(dbConnect)

            ' The scalar result is converted implicitly to Long.
            gCode = dbCommand.ExecuteScalar()

        Catch ex As Exception         'エラーをキャッチした場合
            'ファンクション名を編集しエラーログを出力し、終了メッセージを表示
            gErrMsg("frmAddGroupCode - GetGroupID", ex.StackTrace, enmErrMsg.errStop)
            gCode = 0
            ' The error is already reported, so callers see only a GroupCodeException and a return
            ' value is never produced.
            Throw(New GroupCodeException)
        Finally
            ' Runs on success and failure, so the connection opened by dbConnect is always closed
            ' and disposed.
            mclsDB.dbClose(dbConnect)            'データベースクローズ
            dbConnect.Dispose()            'オブジェクト破棄
            dbCommand.Dispose()            'オブジェクト破棄
        End Try

        Return gCode
    End Function
    ''' <summary>
    ''' キャンセル処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        'MsgBoxを表示する(応答=はいの場合)
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose,
                    gstrCancelCloseTitle) = True Then
            'DataGridViewのキャンセルを行う
            MBGROUPBindingSource.CancelEdit()

            'フォームを閉じる
            Me.Close()
        End If
    End Sub
#Region "イベント"
    ''' <summary>
    ''' セル選択イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>

    Private Sub dgvGroupCode_CellClick(sender As Object,
                                  e As DataGridViewCellEventArgs)
        Try
            Dim objSender As DataGridView = CType(sender, DataGridView)
            Dim strHiraganaColumns As String() = {"GroupName"}

            'ヘッダーとかの上で押された時は何もいない
            If e.ColumnIndex > -1 And e.RowIndex > -1 Then
                ' Only the GroupName column switches the grid's input mode to hiragana; clicks on
                ' any other cell turn the IME off.
                If strHiraganaColumns.Contains(objSender.Columns(e.ColumnIndex).Name) Then
                    'ひらがな入力に設定する
                    objSender.ImeMode = ImeMode.Hiragana
                Else
                    objSender.ImeMode = ImeMode.Off
                End If
            End If
        Catch ex As Exception         'エラーをキャッチした場合
            'ファンクション名を編集しエラーログを出力し、終了メッセージを表示
            gErrMsg("frmAddGroupCode - dgvGroupCode_CellClick", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

#End Region
End Class
'''
''' 独自例外の定義クラスGroupCodeException
'''
Public Class GroupCodeException
    Inherits System.ApplicationException
    '''
    ''' コンストラクタ
    '''
    Public Sub New()
        ' Set_AllData and GetGroupID throw this parameterless form after reporting the error, and
        ' the load handler catches it by its type.
        MyBase.New()
    End Sub

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(message As String, innerException As Exception)
        MyBase.New(message, innerException)
    End Sub
End Class
