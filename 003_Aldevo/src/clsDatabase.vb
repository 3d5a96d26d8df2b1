' Wraps SQL Server access in two modes. In the first, one-shot calls (GetKeyData, ExecuteScalar)
' open and close their own connection. In the second, a shared connection is held in _con, with an
' optional transaction in _trn. The shared path runs Connect, optionally BeginTransaction, then
' ExecuteSql or ExecuteScalarEx, then CommitTransaction or RollbackTransaction, and finally
' Disconnect or Dispose; both execute methods attach _trn, so their commands join any open
' transaction. Connection strings come from app.config, from GetConnectionStrings (the registry or
' gstrCon), or, for the OleDb helpers, directly from gstrCon.
Imports System.Data.SqlClient
Imports System.ComponentModel.Design
Imports Aldevo.Extensions
Imports System.Configuration
Imports Microsoft.Win32

Public Class clsDatabase
    Implements IDisposable

    ''' <summary>
    ''' Shared connection, created by Connect only when none exists and reused across
    ''' Connect/Disconnect cycles. This class only closes it and never disposes it.
    ''' </summary>
    Private _con As SqlConnection = Nothing
    ''' <summary>
    ''' Current transaction, or Nothing when none is open. Commit and Rollback reset it even when
    ''' they fail.
    ''' </summary>
    Private _trn As SqlTransaction = Nothing

    ''' <summary>
    ''' キーデータの取得
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="keyField">キーフィールド</param>
    ''' <param name="keyCode">キーコード</param>
    ''' <returns>取得データのDatatable</returns>
    ''' <remarks></remarks>
    Public Function GetKeyData(ByVal tableName As String, ByVal keyField As String, ByVal keyCode As Integer) As DataTable

        Dim tbl As New DataTable

        Using con As New SqlConnection, cmd As New SqlCommand

            SetConnection(con, cmd)

            ' tableName and keyField are placed into the SQL text as given, so they must be valid
            ' identifiers. Only keyCode is sent as a parameter.
            cmd.CommandText = "SELECT * FROM " & tableName & " WHERE " & keyField & " = @keyCode"
            cmd.Parameters.Clear()
            cmd.Parameters.Add("@keyCode", SqlDbType.Int)
            cmd.Parameters("@KeyCode").Value = keyCode

            Dim adp As New SqlDataAdapter
            adp.SelectCommand = cmd
            ' Fill opens the closed connection itself and closes it again after reading, which is
            ' why Open is never called here.
            adp.Fill(tbl)

        End Using
        Return tbl
    End Function

    ''' <summary>
    ''' SQL実行
    ''' </summary>
    ''' <param name="sql"></param>
    ''' <param name="tot"></param>
    ''' <returns></returns>
    Public Function ExecuteSql(ByVal sql As String, Optional tot As Integer = -1) As DataTable
        Dim tbl As New DataTable
        Try
            ' Uses the shared _con and _trn, so Connect must have run first. When no transaction
            ' is open, _trn is Nothing and the command runs outside one.
            Dim sqlCmd As New SqlCommand(sql, _con, _trn)
            ' -1 keeps the command's default timeout. Any value of 0 or more overrides it, and 0
            ' means wait without limit.
            If tot > -1 Then
                sqlCmd.CommandTimeout = tot
            End If
            Dim adp As New SqlDataAdapter(sqlCmd)
            adp.Fill(tbl)
            adp.Dispose()
            sqlCmd.Dispose()
        Catch ex As Exception
            ' Any failure, including a missing connection, surfaces as an Exception with the
            ' original error as InnerException.
            Throw New Exception("ExecuteSql Error", ex)
        End Try
        Return tbl
    End Function

    ''' <summary>
    ''' データベース接続文字列を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>旧asvファイルにて設定している値を、レジストリがあればそちらから優先的に返す</remarks>
    Public Function GetConnectionStrings() As String
        ' A nonempty option value only selects the registry as the source. The string itself is
        ' read from the DBConStr value under the Config key.
        If gConfigOption.strDBConStr <> "" Then                          'レジストリ値
            ' The OLE DB provider clause is removed because SqlConnection rejects the Provider
            ' keyword. Only this exact text is removed.
            Return CStr(Registry.GetValue(gRegKeyBase & "\Config\", "DBConStr", String.Empty)).Replace("Provider=SQLOLEDB;", "")
        Else
            Return gstrCon.Replace("Provider=SQLOLEDB;", "")
        End If
    End Function


    ''' <summary>
    ''' トランザクションを利用せず接続確立して処理を実行する
    ''' </summary>
    ''' <param name="strSql"></param>
    ''' <param name="sqlParameters"></param>
    Public Sub ExecuteScalar(ByVal strSql As String, ByVal sqlParameters As List(Of SqlParameter))
        ' Opens its own connection outside any shared transaction, so this statement's work is
        ' independent of _trn.
        Using con = New SqlConnection(GetConnectionStrings()) '改造箇所（接続文字）
            con.Open()
            Dim com As SqlCommand = con.CreateCommand
            com.CommandText = strSql
            ' Passing Nothing as key keeps every named parameter that has a Value.
            com.Parameters.AddParams(sqlParameters, Nothing)
            ' The first column of the first row is read but not passed back to the caller.
            Dim i As Object = com.ExecuteScalar()
            con.Close()
        End Using
    End Sub

    Public Sub ExecuteScalarEx(ByVal strSql As String, ByVal sqlParameters As List(Of SqlParameter))
        ' Needs a prior Connect. If _con is Nothing, this line throws NullReferenceException, and
        ' unlike the other shared-connection methods the error is not wrapped.
        Dim com As SqlCommand = _con.CreateCommand
        com.Transaction = _trn
        com.CommandText = strSql
        com.Parameters.AddParams(sqlParameters, Nothing)
        Dim i As Object = com.ExecuteScalar()
    End Sub

    ''' <summary>
    ''' データ操作のための接続コマンドをセットする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetConnection(ByRef con As SqlConnection, ByRef cmd As SqlCommand)

        '接続文字列(xml)
        Dim conConfig As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("Aldevo.My.MySettings.conSqlServer")
        ' Throws when app.config lacks the named connection string, leaving the caller's
        ' connection untouched.
        If conConfig Is Nothing Then Throw New Exception("接続文字列がapp.configに未登録")
        ' The connection is only configured here, not opened. GetKeyData relies on the data
        ' adapter to open it.
        con.ConnectionString = conConfig.ConnectionString
        cmd.Connection = con
    End Sub

    ''' <summary>
    ''' データベースの接続
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Connect(Optional tot As Integer = -1)
        Try
            ' _con is reused after Disconnect. Setting ConnectionString while the connection is
            ' open throws, so there must be a Disconnect between two Connect calls.
            If _con Is Nothing Then _con = New SqlConnection

            Dim ConStr As String = ""

            Dim conConfig As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("Aldevo.My.MySettings.conSqlServer")
            If conConfig Is Nothing Then Throw New Exception("接続文字列がapp.configに未登録")

            If tot > -1 Then
                ' With tot = 15, ";Connect Timeout=15" is appended, which limits how long Open
                ' waits for the server. ExecuteSql's tot, by contrast, limits each command.
                ConStr = conConfig.ConnectionString & ";Connect Timeout=" & tot.ToString
            Else
                ConStr = conConfig.ConnectionString
            End If


            _con.ConnectionString = ConStr

            _con.Open()
        Catch ex As Exception
            Throw New Exception("Connect Error", ex)
        End Try
    End Sub

    ''' <summary>
    ''' データベースの切断
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Disconnect()
        Try
            ' Closing an already closed connection does nothing. Closing rolls back any
            ' uncommitted transaction, but _trn is not reset here.
            If _con IsNot Nothing Then _con.Close()
        Catch ex As Exception
            Throw New Exception("Disconnect Error", ex)
        End Try
    End Sub

    ''' <summary>
    ''' トランザクションの開始
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub BeginTransaction()
        Try
            ' Requires an open _con. SqlConnection allows only one transaction at a time, so a
            ' second call before Commit or Rollback fails.
            _trn = _con.BeginTransaction()
        Catch ex As Exception
            Throw New Exception("BeginTransaction Error", ex)
        End Try
    End Sub

    ''' <summary>
    ''' トランザクションのコミット
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CommitTransaction()
        Try
            If _trn IsNot Nothing Then _trn.Commit()
        Catch ex As Exception
            Throw New Exception("CommitTransaction Error", ex)
        Finally
            ' Because _trn is cleared in Finally, a failed commit still drops the transaction
            ' reference, and later commands run without a transaction.
            _trn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' トランザクションのロールバック
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RollbackTransaction()
        Try
            If _trn IsNot Nothing Then _trn.Rollback()
        Catch ex As Exception
            Throw New Exception("RollbackTransaction Error", ex)
        Finally
            _trn = Nothing
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only closes the connection, so a later Connect can reopen the same object.
        Disconnect()
    End Sub

#Region "  *** DB接続・切断 ***"

    Public Sub dbConnect(ByVal objCon As System.Data.OleDb.OleDbConnection)
        Try
            ' Uses gstrCon unchanged, keeping any Provider clause, which OleDbConnection requires.
            objCon.ConnectionString = gstrCon
            '接続
            objCon.Open()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub dbClose(ByVal objCon As System.Data.OleDb.OleDbConnection)
        Try
            'コネクションを閉じる
            objCon.Close()
            ' Errors here are handed to gErrMsg with errResumeNext instead of being rethrown from
            ' this method.
            objCon.Dispose()
        Catch ex As Exception
            'エラーメッセージ (エラーハンドル用)
            Call gErrMsg("clsDataBase - dbClose", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Public Function DBCon_Check(Optional ByVal blnMessage As Boolean = True) As Boolean

        'ADO Connectionオブジェクトの生成 
        Dim obj As New System.Data.OleDb.OleDbConnection
        Try
            ' The wait cursor stays on while the test connection opens and is restored in Finally
            ' on every path.
            Cursor.Current = Cursors.WaitCursor
            dbConnect(obj)
            DBCon_Check = True

        Catch oledbExp As System.Data.OleDb.OleDbException
            ' Only OleDb failures count as a failed connection and return False. Any other
            ' exception propagates to the caller.
            If blnMessage = True Then
                Call gMsgbox(enmMsgbox.msgStop, "データベースに接続できません。", "データベース接続エラー")
            End If
            Return False
        Catch ex As Exception
            Throw ex
        Finally
            Cursor.Current = Cursors.Default
            ' The connection exists only for this check and is disposed whether the check succeeds
            ' or fails.
            obj.Dispose()
        End Try

    End Function

#End Region

End Class
