' Stand-in for System.Data.SqlClient as the code uses it against SQL Server (the catalog Apply10): the same class
' names, working on SQLite files through the common part in StandIn.vb and SqlRewriter.vb. Parameters are bound by
' name without regard to case; parameters the SQL does not name are left out. Only the members the code calls.
Imports System.Data.Common
Imports SqlStandIn

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlConnection
        Inherits StandInConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Shadows Function BeginTransaction() As SqlTransaction
            Return New SqlTransaction(Me, BeginInner())
        End Function

        ''' <summary>
        ''' The isolation level is ignored, unlike the library's SqlConnection, which starts the
        ''' transaction at the level asked for.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction()
        End Function

        Public Shadows Function CreateCommand() As SqlCommand
            Return New SqlCommand(String.Empty, Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Friend Overrides Function MakeError(message As String, code As Integer, inner As Exception) As Exception
            Return New SqlException(message, code, inner)
        End Function
    End Class

    Public NotInheritable Class SqlTransaction
        Inherits StandInTransaction

        Friend Sub New(connection As SqlConnection, inner As Mono.Data.Sqlite.SqliteTransaction)
            MyBase.New(connection, inner)
        End Sub
    End Class

    Public NotInheritable Class SqlException
        Inherits DbException

        ''' <summary>
        ''' Unlike the library's SqlException, this has no Number, Errors or Class. Callers get the
        ''' code only through HResult and ErrorCode.
        ''' </summary>
        Friend Sub New(message As String, errorCode As Integer, inner As Exception)
            MyBase.New(message, inner)
            HResult = errorCode
        End Sub
    End Class

    Public NotInheritable Class SqlCommand
        Inherits StandInCommand(Of SqlConnection, SqlTransaction, SqlParameterCollection)

        Public Sub New()
            MyBase.New("", Nothing, Nothing)
        End Sub

        Public Sub New(cmdText As String, connection As SqlConnection)
            MyBase.New(cmdText, connection, Nothing)
        End Sub

        Public Sub New(cmdText As String, connection As SqlConnection, transaction As SqlTransaction)
            MyBase.New(cmdText, connection, transaction)
        End Sub

        Friend Overrides ReadOnly Property Positional As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlParameter()
        End Function
    End Class

    Public NotInheritable Class SqlParameter
        Inherits StandInParameter

        Public Sub New()
        End Sub

        Public Sub New(parameterName As String, dbType As SqlDbType)
            Me.ParameterName = parameterName
            SqlDbType = dbType
        End Sub

        Public Sub New(parameterName As String, value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub

        Public Property SqlDbType As SqlDbType = SqlDbType.NVarChar
        Public Overrides Property Precision As Byte
        Public Overrides Property Scale As Byte

        Friend Overrides ReadOnly Property TypeHint As String
            Get
                Select Case SqlDbType
                    Case SqlDbType.Bit : Return "bit"
                    Case SqlDbType.Int, SqlDbType.BigInt, SqlDbType.SmallInt, SqlDbType.TinyInt : Return "int"
                    Case SqlDbType.DateTime, SqlDbType.Date, SqlDbType.SmallDateTime, SqlDbType.DateTime2 : Return "datetime"
                    Case SqlDbType.Money, SqlDbType.Decimal, SqlDbType.SmallMoney : Return "money"
                    Case SqlDbType.Float, SqlDbType.Real : Return "float"
                    Case Else : Return Nothing
                End Select
            End Get
        End Property
    End Class

    Public NotInheritable Class SqlParameterCollection
        Inherits StandInParameterCollection(Of SqlParameter)

        Public Overloads Function Add(parameterName As String, sqlDbType As SqlDbType) As SqlParameter
            Return AddParameter(New SqlParameter(parameterName, sqlDbType))
        End Function
    End Class

    Public NotInheritable Class SqlDataAdapter
        Inherits StandInDataAdapter(Of SqlCommand)

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As SqlCommand)
            Me.SelectCommand = selectCommand
        End Sub
    End Class

End Namespace
