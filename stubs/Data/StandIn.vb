' Stand-in for Microsoft SQL Server (the catalog Apply10, reached through OLE DB Provider=SQLOLEDB and through
' System.Data.SqlClient) and for the Jet .mdb files (Provider=Microsoft.Jet.OLEDB.4.0): the part that our own
' System.Data.OleDb and System.Data.SqlClient classes (OleDb.vb, SqlClient.vb) share. Each catalog is one SQLite
' file <DataFolder>\<catalog>.db and each .mdb path is opened as a SQLite file, through Mono.Data.Sqlite.
' SqlRewriter.vb turns the code's T-SQL into SQLite and converts values to the columns' types.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.SqlStandIn

    Public Module StandInSettings
        ''' <summary>
        ''' Folder of the catalog files: the environment variable ALDEVO_DB_DIR, otherwise
        ''' "Aldevo/Databases" under the user's local application data folder.
        ''' </summary>
        Public ReadOnly Property DataFolder As String
            Get
                Dim dir As String = Environment.GetEnvironmentVariable("ALDEVO_DB_DIR")
                If String.IsNullOrEmpty(dir) Then
                    dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Aldevo", "Databases")
                End If
                Return dir
            End Get
        End Property

        ' OLE DB HRESULTs that the code and its callers see.
        Public Const E_FAIL As Integer = -2147467259
        Public Const DB_E_ERRORSINCOMMAND As Integer = -2147217900
        Public Const DB_E_CANTCONVERTVALUE As Integer = -2147217913
        Public Const DB_E_ERRORSOCCURRED As Integer = -2147217887
        Public Const DB_E_INTEGRITYVIOLATION As Integer = -2147217873
        Public Const DB_E_PARAMNOTOPTIONAL As Integer = -2147217904
    End Module

    ''' <summary>A column, key and identity list of one table, read from the SQLite file.</summary>
    Public Class TableInfo
        Public Name As String
        Public Columns As New List(Of String)
        Public Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Key As New List(Of String)
        Public Identity As String
    End Class

    ''' <summary>An error of the database that the connection turns into its provider's exception.</summary>
    Public Class StandInError
        Inherits Exception
        Public ReadOnly Code As Integer
        Public Sub New(message As String, code As Integer)
            MyBase.New(message)
            Me.Code = code
        End Sub
    End Class

    Public MustInherit Class StandInConnection
        Inherits DbConnection

        Private Shared ReadOnly Schemas As New Dictionary(Of String, Dictionary(Of String, TableInfo))
        Private Shared ReadOnly CreateLock As New Object
        Private _connectionString As String = ""
        Private _catalog As String = ""
        Friend Inner As SqliteConnection
        Friend FilePath As String
        Private _enlisted As Boolean

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(IsNumericFunction))
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is open.")
                _connectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return _catalog
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                ' DataSource returns the file path here, which is Nothing until the first Open. In
                ' contrast, SqlConnection returns the connection string's Data Source even while
                ' the connection is closed.
                Return FilePath
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' The version is a fixed string that does not depend on any file. SqlConnection
                ' reports the version of the server it is connected to, and throws while the
                ' connection is closed.
                Return "10.50.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The exception the provider throws: OleDbException or SqlException.</summary>
        Friend MustOverride Function MakeError(message As String, code As Integer, inner As Exception) As Exception

        Public Overrides Sub ChangeDatabase(databaseName As String)
            ' This stub always throws NotSupportedException. SqlConnection and OleDbConnection
            ' instead switch the open connection to the named database.
            Throw New NotSupportedException()
        End Sub

        Public Overrides Sub Open()
            If Inner IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim b As New DbConnectionStringBuilder() With {.ConnectionString = _connectionString}
            Dim provider As String = Setting(b, "Provider")
            Dim source As String = Setting(b, "Data Source")
            Dim isJet As Boolean = provider.StartsWith("Microsoft.Jet", StringComparison.OrdinalIgnoreCase)
            If isJet Then
                FilePath = LocalPath(source)
                _catalog = Path.GetFileNameWithoutExtension(FilePath)
                If Not File.Exists(FilePath) Then Throw MakeError("Could not find file '" & source & "'.", E_FAIL, Nothing)
            Else
                _catalog = Setting(b, "Initial Catalog")
                If _catalog = "" Then _catalog = Setting(b, "Database")
                If _catalog = "" Then _catalog = "master"
                FilePath = Path.Combine(DataFolder, _catalog & ".db")
                CreateCatalog()
            End If
            Try
                Dim ambient As Transactions.Transaction = Transactions.Transaction.Current
                If ambient IsNot Nothing Then
                    _enlisted = True
                    Inner = ScopeEnlistment.Connection(ambient, FilePath, isJet)
                    Return
                End If
                _enlisted = False
                Inner = OpenFile(FilePath, isJet)
            Catch ex As SqliteException
                Inner = Nothing
                Throw MakeError(ex.Message, E_FAIL, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Enlist=N: TransactionScope is handled by ScopeEnlistment, not by Mono.Data.Sqlite. A catalog is kept in WAL
        ''' mode (Mono.Data.Sqlite would set the rollback journal at each open): there a transaction that has read does
        ''' not hold off another connection's write, as on SQL Server, where the code relies on it. An .mdb file keeps
        ''' its mode.
        ''' </summary>
        Friend Shared Function OpenFile(file As String, isJet As Boolean) As SqliteConnection
            Dim con As New SqliteConnection("Data Source=" & file & ";FailIfMissing=True;Enlist=N;Journal Mode=" & If(isJet, "Default", "WAL"))
            con.Open()
            Return con
        End Function

        Public Overrides Sub Close()
            If Inner IsNot Nothing AndAlso Not _enlisted Then Inner.Dispose()
            Inner = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Protected Function BeginInner() As SqliteTransaction
            If Inner Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            ' A deferred BEGIN, so a transaction that only reads does not block the other connections' writes.
            Return Inner.BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Private Shared Function Setting(b As DbConnectionStringBuilder, key As String) As String
            Dim value As Object = Nothing
            If b.TryGetValue(key, value) Then Return CStr(value).Trim()
            Return ""
        End Function

        ''' <summary>The code's Windows paths (C:\x\y.mdb) on this machine: backslashes become slashes.</summary>
        Friend Shared Function LocalPath(p As String) As String
            If Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\"c, "/"c)
            Return p
        End Function

        ''' <summary>
        ''' A missing catalog is made from the script &lt;catalog&gt;.sql beside the program; without a script the
        ''' catalog stays missing and opening it fails as on a server without that database.
        ''' </summary>
        Private Sub CreateCatalog()
            SyncLock CreateLock
                If File.Exists(FilePath) Then Return
                Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, _catalog & ".sql")
                If Not File.Exists(script) Then
                    Throw MakeError("Cannot open database """ & _catalog & """ requested by the login. The login failed.", E_FAIL, Nothing)
                End If
                Directory.CreateDirectory(DataFolder)
                Dim temp As String = FilePath & "." & Guid.NewGuid().ToString("N") & ".tmp"
                Using con As New SqliteConnection("Data Source=" & temp & ";Enlist=N;Journal Mode=WAL")
                    con.Open()
                    Using cmd As SqliteCommand = con.CreateCommand()
                        Using trn As SqliteTransaction = con.BeginTransaction()
                            cmd.CommandText = File.ReadAllText(script)
                            cmd.ExecuteNonQuery()
                            trn.Commit()
                        End Using
                    End Using
                End Using
                SqliteConnection.ClearAllPools()
                If File.Exists(FilePath) Then File.Delete(temp) Else File.Move(temp, FilePath)
            End SyncLock
        End Sub

        ''' <summary>The tables of the open file by name (any case), read once per file and after DDL.</summary>
        Friend Function Schema() As Dictionary(Of String, TableInfo)
            SyncLock Schemas
                Dim tables As Dictionary(Of String, TableInfo) = Nothing
                If Schemas.TryGetValue(FilePath, tables) Then Return tables
                tables = New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
                Dim names As New List(Of String)
                Using cmd As SqliteCommand = Inner.CreateCommand()
                    cmd.CommandText = "SELECT name FROM main.sqlite_master WHERE type='table'"
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        While r.Read()
                            names.Add(r.GetString(0))
                        End While
                    End Using
                    For Each name As String In names
                        Dim t As New TableInfo With {.Name = name}
                        cmd.CommandText = "PRAGMA main.table_info([" & name & "])"
                        Using r As SqliteDataReader = cmd.ExecuteReader()
                            While r.Read()
                                Dim col As String = r.GetString(1)
                                t.Columns.Add(col)
                                t.Types(col) = If(r.IsDBNull(2), "", r.GetString(2))
                                If r.GetInt64(5) > 0 Then t.Key.Add(col)
                            End While
                        End Using
                        If t.Key.Count = 1 AndAlso t.Types(t.Key(0)).Equals("INTEGER", StringComparison.OrdinalIgnoreCase) Then t.Identity = t.Key(0)
                        tables(name) = t
                    Next
                End Using
                Schemas(FilePath) = tables
                Return tables
            End SyncLock
        End Function

        Friend Sub SchemaChanged()
            SyncLock Schemas
                Schemas.Remove(FilePath)
            End SyncLock
        End Sub

        ''' <summary>
        ''' SQL Server's catalog views sys.tables, sys.columns and sys.extended_properties, as tables of an attached
        ''' in-memory database "sys", filled from the file's tables and its table StandIn_Comments.
        ''' </summary>
        Friend Sub AttachSys()
            Using cmd As SqliteCommand = Inner.CreateCommand()
                cmd.CommandText = "SELECT count(*) FROM pragma_database_list WHERE name = 'sys'"
                If CLng(cmd.ExecuteScalar()) = 0 Then
                    cmd.CommandText = "ATTACH DATABASE ':memory:' AS sys"
                    cmd.ExecuteNonQuery()
                End If
                ' Filled again for each query, so they show the tables as they are now.
                cmd.CommandText = "CREATE TABLE IF NOT EXISTS sys.tables(object_id int, name nvarchar COLLATE RTRIM);" &
                    "CREATE TABLE IF NOT EXISTS sys.columns(object_id int, column_id int, name nvarchar COLLATE RTRIM);" &
                    "CREATE TABLE IF NOT EXISTS sys.extended_properties(major_id int, minor_id int, name nvarchar, value nvarchar);" &
                    "DELETE FROM sys.tables; DELETE FROM sys.columns; DELETE FROM sys.extended_properties;" &
                    "INSERT INTO sys.tables SELECT rowid, name FROM main.sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%' AND name <> 'StandIn_Comments';" &
                    "INSERT INTO sys.columns SELECT t.object_id, c.cid + 1, c.name FROM sys.tables t, pragma_table_info(t.name, 'main') c;"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "SELECT count(*) FROM main.sqlite_master WHERE name = 'StandIn_Comments'"
                If CLng(cmd.ExecuteScalar()) > 0 Then
                    cmd.CommandText = "INSERT INTO sys.extended_properties SELECT t.object_id, IFNULL(c.column_id, 0), 'MS_Description', m.Comment " &
                        "FROM main.StandIn_Comments m JOIN sys.tables t ON t.name = m.TableName " &
                        "LEFT JOIN sys.columns c ON c.object_id = t.object_id AND c.name = m.ColumnName " &
                        "WHERE m.ColumnName IS NULL OR c.column_id IS NOT NULL"
                    cmd.ExecuteNonQuery()
                End If
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The connections opened inside one TransactionScope share one SQLite connection and transaction per file,
    ''' committed or rolled back with the scope, as SQL Server enlists them in one distributed transaction.
    ''' </summary>
    Friend Class ScopeEnlistment
        Implements Transactions.IEnlistmentNotification

        Private Shared ReadOnly Open As New Dictionary(Of String, ScopeEnlistment)
        Private ReadOnly _key As String
        Private ReadOnly _connection As SqliteConnection
        Private ReadOnly _transaction As SqliteTransaction

        Private Sub New(key As String, file As String, isJet As Boolean)
            _key = key
            _connection = StandInConnection.OpenFile(file, isJet)
            _transaction = _connection.BeginTransaction(IsolationLevel.ReadCommitted)
        End Sub

        Friend Shared Function Connection(ambient As Transactions.Transaction, file As String, isJet As Boolean) As SqliteConnection
            Dim key As String = ambient.TransactionInformation.LocalIdentifier & "|" & file
            SyncLock Open
                Dim e As ScopeEnlistment = Nothing
                If Not Open.TryGetValue(key, e) Then
                    e = New ScopeEnlistment(key, file, isJet)
                    ambient.EnlistVolatile(e, Transactions.EnlistmentOptions.None)
                    Open(key) = e
                End If
                Return e._connection
            End SyncLock
        End Function

        Private Sub Finish(commit As Boolean, enlistment As Transactions.Enlistment)
            SyncLock Open
                ' Mono's TransactionScope may report the outcome more than once.
                If Open.Remove(_key) Then
                    If commit Then _transaction.Commit() Else _transaction.Rollback()
                    _connection.Dispose()
                End If
            End SyncLock
            enlistment.Done()
        End Sub

        Public Sub Prepare(preparingEnlistment As Transactions.PreparingEnlistment) Implements Transactions.IEnlistmentNotification.Prepare
            preparingEnlistment.Prepared()
        End Sub

        Public Sub Commit(enlistment As Transactions.Enlistment) Implements Transactions.IEnlistmentNotification.Commit
            Finish(True, enlistment)
        End Sub

        Public Sub Rollback(enlistment As Transactions.Enlistment) Implements Transactions.IEnlistmentNotification.Rollback
            Finish(False, enlistment)
        End Sub

        Public Sub InDoubt(enlistment As Transactions.Enlistment) Implements Transactions.IEnlistmentNotification.InDoubt
            Finish(False, enlistment)
        End Sub
    End Class

    Public MustInherit Class StandInTransaction
        Inherits DbTransaction

        Friend ReadOnly Inner As SqliteTransaction
        Private ReadOnly _connection As StandInConnection

        Protected Sub New(connection As StandInConnection, inner As SqliteTransaction)
            _connection = connection
            Me.Inner = inner
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                ' The level is fixed at ReadCommitted, whatever level was requested when the
                ' transaction began. SqlTransaction and OleDbTransaction report the level the
                ' transaction was started with.
                Return IsolationLevel.ReadCommitted
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Public MustInherit Class StandInParameter
        Inherits DbParameter

        Private _value As Object
        Public Overrides Property DbType As DbType = DbType.Object
        ''' <summary>
        ''' Direction is stored, but Run never writes any value back into a parameter. SqlClient and
        ''' OleDb fill Output, InputOutput and ReturnValue parameters after the command runs.
        ''' </summary>
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Friend Parent As Object

        Public Overrides Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                ' Setting Value leaves DbType at Object in this stub. SqlParameter and
                ' OleDbParameter infer DbType from the type of the value.
                _value = value
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub

        ''' <summary>The SQL type the parameter was declared with ("datetime", "int", ...), used where no column tells.</summary>
        Friend MustOverride ReadOnly Property TypeHint As String
    End Class

    Public MustInherit Class StandInParameterCollection
        Inherits DbParameterCollection

        Protected ReadOnly Items As New List(Of StandInParameter)

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return Items
            End Get
        End Property

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Function AddParameter(Of T As StandInParameter)(p As T) As T
            If p.Parent IsNot Nothing AndAlso p.Parent IsNot Me Then
                Throw New ArgumentException("The " & p.GetType().Name & " is already contained by another " & Me.GetType().Name & ".")
            End If
            p.Parent = Me
            Items.Add(p)
            Return p
        End Function

        Public Overrides Function Add(value As Object) As Integer
            AddParameter(DirectCast(value, StandInParameter))
            Return Items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            For Each p As StandInParameter In Items
                p.Parent = Nothing
            Next
            Items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return Items.Contains(TryCast(value, StandInParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(Items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return Items.IndexOf(TryCast(value, StandInParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return Items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            Dim p As StandInParameter = DirectCast(value, StandInParameter)
            AddParameter(p)
            Items.RemoveAt(Items.Count - 1)
            Items.Insert(index, p)
        End Sub

        Public Overrides Sub Remove(value As Object)
            RemoveAt(IndexOf(value))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            Items(index).Parent = Nothing
            Items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return Items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Dim i As Integer = IndexOf(parameterName)
            If i < 0 Then Throw New IndexOutOfRangeException("An " & Me.GetType().Name.Replace("Collection", "") & " with ParameterName '" & parameterName & "' is not contained by this " & Me.GetType().Name & ".")
            Return Items(i)
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            Items(index) = DirectCast(value, StandInParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            Items(IndexOf(parameterName)) = DirectCast(value, StandInParameter)
        End Sub

        Friend Function ByPosition(index As Integer) As StandInParameter
            Return If(index < Items.Count, Items(index), Nothing)
        End Function

        Friend Function ByName(name As String) As StandInParameter
            ' SqlClient declares each parameter by its name in the statement, so blanks after it don't count.
            Dim i As Integer = Items.FindIndex(Function(p) String.Equals(p.ParameterName.TrimEnd(), name, StringComparison.OrdinalIgnoreCase))
            Return If(i < 0, Nothing, Items(i))
        End Function
    End Class

    ''' <summary>The typed members of OleDbParameterCollection and SqlParameterCollection.</summary>
    Public MustInherit Class StandInParameterCollection(Of P As StandInParameter)
        Inherits StandInParameterCollection

        Public Shadows Function Add(value As P) As P
            Return AddParameter(value)
        End Function

        Default Public Shadows Property Item(index As Integer) As P
            Get
                Return DirectCast(GetParameter(index), P)
            End Get
            Set(value As P)
                SetParameter(index, value)
            End Set
        End Property

        Default Public Shadows Property Item(parameterName As String) As P
            Get
                Return DirectCast(GetParameter(parameterName), P)
            End Get
            Set(value As P)
                SetParameter(parameterName, value)
            End Set
        End Property
    End Class

    ''' <summary>The typed members of OleDbCommand and SqlCommand.</summary>
    Public MustInherit Class StandInCommand(Of TConnection As StandInConnection, TTransaction As StandInTransaction, TParameters As {StandInParameterCollection, New})
        Inherits StandInCommand

        Private ReadOnly _parameters As New TParameters

        Protected Sub New(cmdText As String, connection As TConnection, transaction As TTransaction)
            CommandText = cmdText
            DbConnection = connection
            DbTransaction = transaction
        End Sub

        Public Shadows Property Connection As TConnection
            Get
                Return DirectCast(DbConnection, TConnection)
            End Get
            Set(value As TConnection)
                DbConnection = value
            End Set
        End Property

        Public Shadows Property Transaction As TTransaction
            Get
                Return DirectCast(DbTransaction, TTransaction)
            End Get
            Set(value As TTransaction)
                DbTransaction = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As TParameters
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property
    End Class

    ''' <summary>The typed members of OleDbDataAdapter and SqlDataAdapter.</summary>
    Public MustInherit Class StandInDataAdapter(Of TCommand As StandInCommand)
        Inherits DbDataAdapter

        Public Shadows Property SelectCommand As TCommand
            Get
                Return DirectCast(MyBase.SelectCommand, TCommand)
            End Get
            Set(value As TCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As TCommand
            Get
                Return DirectCast(MyBase.InsertCommand, TCommand)
            End Get
            Set(value As TCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As TCommand
            Get
                Return DirectCast(MyBase.UpdateCommand, TCommand)
            End Get
            Set(value As TCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As TCommand
            Get
                Return DirectCast(MyBase.DeleteCommand, TCommand)
            End Get
            Set(value As TCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

    Public MustInherit Class StandInCommand
        Inherits DbCommand

        Private _connection As StandInConnection
        Private _transaction As DbTransaction

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        ' None: the adapter runs its commands through ExecuteNonQuery and counts the rows they touch.
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = DirectCast(value, StandInConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = value
            End Set
        End Property

        ''' <summary>True for OleDb (? bound by position), False for SqlClient (@name bound by name).</summary>
        Friend MustOverride ReadOnly Property Positional As Boolean

        Friend ReadOnly Property StandInParameters As StandInParameterCollection
            Get
                Return DirectCast(DbParameterCollection, StandInParameterCollection)
            End Get
        End Property

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim affected As Integer
            Run(affected)
            Return affected
        End Function

        ''' <summary>The first column of the first row; Nothing when there is no row.</summary>
        Public Overrides Function ExecuteScalar() As Object
            Dim t As DataTable = Run(0)
            If t Is Nothing OrElse t.Rows.Count = 0 OrElse t.Columns.Count = 0 Then Return Nothing
            Return t.Rows(0)(0)
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            ' The reader holds only the last query's rows, all read before it is returned.
            ' SqlClient and OleDb readers stream the rows and expose each result set through
            ' NextResult. Flags such as SingleRow or SchemaOnly are ignored here.
            Dim t As DataTable = If(Run(0), New DataTable())
            ' The connection is closed before the reader is returned. SqlClient and OleDb close it
            ' only when the reader itself is closed.
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then _connection.Close()
            Return t.CreateDataReader()
        End Function

        ''' <summary>Runs every statement of the text; returns the rows of the last query.</summary>
        Private Function Run(ByRef affected As Integer) As DataTable
            If _connection Is Nothing OrElse _connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            End If
            Dim result As DataTable = Nothing
            Dim position As Integer = 0
            affected = -1
            Try
                For Each st As Statement In SqlRewriter.Translate(CommandText, _connection)
                    Using cmd As SqliteCommand = _connection.Inner.CreateCommand()
                        cmd.CommandText = st.Sql
                        cmd.CommandTimeout = CommandTimeout
                        For i As Integer = 0 To st.Params.Count - 1
                            Dim p As StandInParameter
                            If Positional Then
                                p = StandInParameters.ByPosition(position)
                                position += 1
                                If p Is Nothing Then Throw New StandInError("No value given for one or more required parameters.", DB_E_PARAMNOTOPTIONAL)
                            Else
                                p = StandInParameters.ByName(st.Params(i).Name)
                                If p Is Nothing Then Throw New StandInError("Must declare the scalar variable """ & st.Params(i).Name & """.", DB_E_ERRORSINCOMMAND)
                            End If
                            If p.Value Is Nothing Then Throw New StandInError("The parameterized query expects the parameter '" & p.ParameterName & "', which was not supplied.", DB_E_PARAMNOTOPTIONAL)
                            Dim type As String = If(st.Params(i).ColumnType, p.TypeHint)
                            cmd.Parameters.Add(New SqliteParameter("@p" & i, SqlRewriter.ToColumnValue(p.Value, type, True)))
                        Next
                        If st.NeedsSys Then _connection.AttachSys()
                        If st.IsQuery Then
                            Using r As SqliteDataReader = cmd.ExecuteReader()
                                result = SqlRewriter.Materialize(r, st.DateAliases, st.TextAliases)
                            End Using
                        Else
                            Dim n As Integer = cmd.ExecuteNonQuery()
                            If st.ChangesSchema Then
                                ' DDL counts no rows, as on SQL Server.
                                _connection.SchemaChanged()
                            Else
                                affected = If(affected < 0, 0, affected) + Math.Max(n, 0)
                            End If
                        End If
                    End Using
                Next
            Catch ex As StandInError
                Throw _connection.MakeError(ex.Message, ex.Code, ex)
            Catch ex As SqliteException
                Throw _connection.MakeError(ex.Message, DB_E_ERRORSINCOMMAND, ex)
            End Try
            Return result
        End Function
    End Class

    ''' <summary>SQL Server's ISNUMERIC: 1 when the text converts to a number, else 0.</summary>
    <SqliteFunction(Name:="ISNUMERIC", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class IsNumericFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            Dim v As Object = args(0)
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            If TypeOf v Is Long OrElse TypeOf v Is Double Then Return 1
            Dim d As Decimal
            Return If(Decimal.TryParse(CStr(v).Trim(), Globalization.NumberStyles.Number Or Globalization.NumberStyles.AllowCurrencySymbol Or Globalization.NumberStyles.AllowExponent, Globalization.CultureInfo.InvariantCulture, d), 1, 0)
        End Function
    End Class

End Namespace
