' Stand-in for System.Data.OleDb as the code uses it against SQL Server (Provider=SQLOLEDB, the catalog Apply10) and
' Jet .mdb files (Provider=Microsoft.Jet.OLEDB.4.0): the same class names, working on SQLite files through the
' common part in StandIn.vb and SqlRewriter.vb. Only the members the code calls.
Imports System.ComponentModel
Imports System.Data.Common
Imports SqlStandIn

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits StandInConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, BeginInner())
        End Function

        ''' <summary>
        ''' The isolation level is ignored and every transaction comes from BeginInner, whereas the
        ''' library's OleDbConnection passes the requested level on to the provider.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction()
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(String.Empty, Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Friend Overrides Function MakeError(message As String, code As Integer, inner As Exception) As Exception
            Return New OleDbException(message, code, inner)
        End Function
    End Class

    Public NotInheritable Class OleDbTransaction
        Inherits StandInTransaction

        Friend Sub New(connection As OleDbConnection, inner As Mono.Data.Sqlite.SqliteTransaction)
            MyBase.New(connection, inner)
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return DirectCast(DbConnection, OleDbConnection)
            End Get
        End Property
    End Class

    Public NotInheritable Class OleDbException
        Inherits DbException

        ''' <summary>
        ''' The library's OleDbException carries an Errors collection of provider errors, but this
        ''' one has none. The error code is kept only in HResult, which ErrorCode also reports.
        ''' </summary>
        Friend Sub New(message As String, errorCode As Integer, inner As Exception)
            MyBase.New(message, inner)
            HResult = errorCode
        End Sub
    End Class

    Public NotInheritable Class OleDbCommand
        Inherits StandInCommand(Of OleDbConnection, OleDbTransaction, OleDbParameterCollection)

        Public Sub New()
            MyBase.New("", Nothing, Nothing)
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            MyBase.New(cmdText, connection, Nothing)
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            MyBase.New(cmdText, connection, transaction)
        End Sub

        Friend Overrides ReadOnly Property Positional As Boolean
            Get
                Return True
            End Get
        End Property

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(DirectCast(ExecuteDbDataReader(CommandBehavior.Default), DataTableReader))
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits StandInParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Property OleDbType As OleDbType = OleDbType.VarWChar

        Friend Overrides ReadOnly Property TypeHint As String
            Get
                Select Case OleDbType
                    Case OleDbType.Boolean : Return "bit"
                    Case OleDbType.Integer, OleDbType.BigInt, OleDbType.SmallInt : Return "int"
                    Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp : Return "datetime"
                    Case OleDbType.Currency, OleDbType.Decimal, OleDbType.Numeric : Return "money"
                    Case Else : Return Nothing
                End Select
            End Get
        End Property
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits StandInParameterCollection(Of OleDbParameter)

        Public Overloads Function Add(name As String, dataType As OleDbType) As OleDbParameter
            Return AddParameter(New OleDbParameter(name, dataType))
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return AddParameter(New OleDbParameter(name, value))
        End Function
    End Class

    ''' <summary>The rows a command read, handed out one by one.</summary>
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _rows As DataTableReader

        Friend Sub New(rows As DataTableReader)
            _rows = rows
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _rows.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _rows.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _rows.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                ' This is fixed at -1 even when the command inserted, updated or deleted rows. The
                ' library's reader reports the number of changed rows for such statements and
                ' gives -1 only for SELECT.
                Return -1
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return _rows(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return _rows(name)
            End Get
        End Property

        Public Overrides Sub Close()
            _rows.Close()
        End Sub

        Public Overrides Function Read() As Boolean
            Return _rows.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return _rows.NextResult()
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            Return _rows.GetOrdinal(name)
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Return _rows.GetName(ordinal)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return _rows.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Return _rows.GetValues(values)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _rows.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _rows.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _rows.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return _rows.GetSchemaTable()
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _rows.GetEnumerator()
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return _rows.GetBoolean(ordinal)
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return _rows.GetByte(ordinal)
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return _rows.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return _rows.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return _rows.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return _rows.GetDateTime(ordinal)
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return _rows.GetDecimal(ordinal)
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return _rows.GetDouble(ordinal)
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return _rows.GetFloat(ordinal)
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return _rows.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return _rows.GetInt16(ordinal)
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return _rows.GetInt32(ordinal)
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return _rows.GetInt64(ordinal)
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return _rows.GetString(ordinal)
        End Function
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Inherits StandInDataAdapter(Of OleDbCommand)

        Friend Builder As OleDbCommandBuilder

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Protected Overrides Function Update(dataRows() As DataRow, tableMapping As Common.DataTableMapping) As Integer
            If Builder IsNot Nothing AndAlso dataRows.Length > 0 Then Builder.MakeCommands(Me, dataRows(0).Table)
            Return MyBase.Update(dataRows, tableMapping)
        End Function

        Protected Overrides Sub OnRowUpdating(value As Common.RowUpdatingEventArgs)
            If Builder IsNot Nothing AndAlso value.StatementType = StatementType.Update Then value.Command = Builder.ChangedUpdate(value.Command, value.Row)
            MyBase.OnRowUpdating(value)
        End Sub
    End Class

    ''' <summary>
    ''' Makes the adapter's INSERT, UPDATE and DELETE from its SELECT * FROM T: UPDATE and DELETE find the row by the
    ''' table's key, so a row that is gone makes Update throw DBConcurrencyException.
    ''' </summary>
    Public NotInheritable Class OleDbCommandBuilder
        Inherits Component

        Private _made As New List(Of OleDbCommand)
        Private _table, _where As String
        Private _updated, _key As List(Of String)

        Public Sub New(adapter As OleDbDataAdapter)
            adapter.Builder = Me
        End Sub

        ''' <summary>
        ''' This is stored but never read: UPDATE and DELETE always find the row by its key columns
        ''' alone. The library's builder with CompareAllSearchableValues also compares each
        ''' searchable original value, so a column someone else changed raises
        ''' DBConcurrencyException there but is overwritten here.
        ''' </summary>
        Public Property ConflictOption As ConflictOption = ConflictOption.CompareAllSearchableValues

        Friend Sub MakeCommands(adapter As OleDbDataAdapter, table As DataTable)
            Dim sel As OleDbCommand = adapter.SelectCommand
            Dim tokens = SqlRewriter.Tokenize(sel.CommandText)
            Dim from As Integer = tokens.FindIndex(Function(x) x.Is("FROM"))
            If from < 0 OrElse from + 1 >= tokens.Count Then Throw New InvalidOperationException("Dynamic SQL generation is not supported against a SelectCommand that does not return any base table information.")
            Dim con As OleDbConnection = sel.Connection
            Dim wasClosed As Boolean = con.State = ConnectionState.Closed
            If wasClosed Then con.Open()
            Dim info As TableInfo = Nothing
            Try
                con.Schema().TryGetValue(tokens(from + 1).Name, info)
            Finally
                If wasClosed Then con.Close()
            End Try
            If info Is Nothing OrElse info.Key.Count = 0 Then
                Throw New InvalidOperationException("Dynamic SQL generation for the UpdateCommand is not supported against a SelectCommand that does not return any key column information.")
            End If
            Dim columns As List(Of String) = info.Columns.Where(Function(c) table.Columns.Contains(c)).ToList()
            Dim inserted As List(Of String) = columns.Where(Function(c) Not c.Equals(info.Identity, StringComparison.OrdinalIgnoreCase)).ToList()
            Dim updated As List(Of String) = columns.Where(Function(c) Not info.Key.Contains(c)).ToList()
            Dim where As String = String.Join(" AND ", info.Key.Select(Function(c) "[" & c & "] = ?"))
            _table = info.Name : _updated = updated : _key = info.Key : _where = where
            If adapter.InsertCommand Is Nothing OrElse _made.Contains(adapter.InsertCommand) Then
                adapter.InsertCommand = Make(sel, "INSERT INTO [" & info.Name & "] (" & String.Join(", ", inserted.Select(Function(c) "[" & c & "]")) & ") VALUES (" & String.Join(", ", inserted.Select(Function(c) "?")) & ")",
                                             inserted, Nothing)
            End If
            If adapter.UpdateCommand Is Nothing OrElse _made.Contains(adapter.UpdateCommand) Then
                adapter.UpdateCommand = MakeUpdate(sel, updated)
            End If
            If adapter.DeleteCommand Is Nothing OrElse _made.Contains(adapter.DeleteCommand) Then
                adapter.DeleteCommand = Make(sel, "DELETE FROM [" & info.Name & "] WHERE " & where, New List(Of String), info.Key)
            End If
        End Sub

        ''' <summary>
        ''' As a builder whose SetAllValues is False: the UPDATE of one row sets only the columns it changed, so a value
        ''' another screen saved meanwhile stays. The builder's own command where nothing changed.
        ''' </summary>
        Friend Function ChangedUpdate(made As IDbCommand, row As DataRow) As IDbCommand
            If Not _made.Contains(TryCast(made, OleDbCommand)) Then Return made
            Dim changed As List(Of String) = _updated.Where(Function(c) Not Equals(row(c, DataRowVersion.Original), row(c, DataRowVersion.Current))).ToList()
            If changed.Count = 0 Then Return made
            Dim cmd As OleDbCommand = MakeUpdate(DirectCast(made, OleDbCommand), changed)
            _made.Remove(cmd)
            ' the adapter has filled the parameters of its own command already; these take the row's values here
            For Each p As OleDbParameter In cmd.Parameters
                p.Value = row(p.SourceColumn, p.SourceVersion)
            Next
            Return cmd
        End Function

        ''' <summary>UPDATE of the columns given, finding the row by the table's key.</summary>
        Private Function MakeUpdate(sel As OleDbCommand, columns As List(Of String)) As OleDbCommand
            Return Make(sel, "UPDATE [" & _table & "] SET " & String.Join(", ", columns.Select(Function(c) "[" & c & "] = ?")) & " WHERE " & _where, columns, _key)
        End Function

        Private Function Make(sel As OleDbCommand, sql As String, current As List(Of String), original As List(Of String)) As OleDbCommand
            Dim cmd As New OleDbCommand(sql, sel.Connection, sel.Transaction)
            For Each c As String In current
                cmd.Parameters.Add(New OleDbParameter("@" & c, Nothing) With {.SourceColumn = c})
            Next
            If original IsNot Nothing Then
                For Each c As String In original
                    cmd.Parameters.Add(New OleDbParameter("@Original_" & c, Nothing) With {.SourceColumn = c, .SourceVersion = DataRowVersion.Original})
                Next
            End If
            _made.Add(cmd)
            Return cmd
        End Function
    End Class

End Namespace
