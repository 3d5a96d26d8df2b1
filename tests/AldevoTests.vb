' Checks that SqlParameterExtension.AddParams copies a list of 003's parameters into a command's
' Parameters and replaces some DBNull values, both without and with a caller's default. The two
' helpers build 003's own SqlParameter, SqlCommand and List(Of SqlParameter) by reflection on the
' extension's assembly, so the test holds them as Object.
Imports Aldevo.Extensions

Public Class AldevoTests

    ' 003 compiles its own System.Data.SqlClient (stubs/Data), as do 002 and 004, so these type names are
    ' ambiguous here: the tests make 003's objects through its assembly.
    Friend Shared Function New003(typeName As String, ParamArray args() As Object) As Object
        ' The True makes GetType throw when 003's assembly has no such type rather than return
        ' Nothing; args choose the constructor, here a name and an SqlDbType, or none for
        ' SqlCommand.
        Return Activator.CreateInstance(GetType(SqlParameterExtension).Assembly.GetType("System.Data.SqlClient." & typeName, True), args)
    End Function

    Friend Shared Function NewParameterList() As Object
        ' The list's element type is read from a throwaway parameter instance, since 003's
        ' SqlParameter cannot be named here.
        Return Activator.CreateInstance(GetType(List(Of )).MakeGenericType(New003("SqlParameter").GetType()))
    End Function

    <Fact>
    Public Sub AddParamsReplacesDBNullByTheDefaultOfTheParameterType()
        Dim list As Object = NewParameterList()
        SqlParameterExtension.AddSqlParameter(list, New003("SqlParameter", "@ID", SqlDbType.Int)).Value = DBNull.Value
        SqlParameterExtension.AddSqlParameter(list, New003("SqlParameter", "@RegistNumber1", SqlDbType.Int)).Value = DBNull.Value
        SqlParameterExtension.AddSqlParameter(list, New003("SqlParameter", "@DelFlg", SqlDbType.Bit)).Value = DBNull.Value
        SqlParameterExtension.AddSqlParameter(list, New003("SqlParameter", "@CorporateNM", SqlDbType.NVarChar)).Value = DBNull.Value
        SqlParameterExtension.AddSqlParameter(list, New003("SqlParameter", "@RegistNumber2", SqlDbType.NVarChar)).Value = DBNull.Value
        SqlParameterExtension.AddSqlParameter(list, New003("SqlParameter", "@LicenseDate", SqlDbType.DateTime)).Value = DBNull.Value
        SqlParameterExtension.AddSqlParameter(list, New003("SqlParameter", "@Kana", SqlDbType.NVarChar)).Value = "ア"
        Using cmd As Common.DbCommand = New003("SqlCommand")
            SqlParameterExtension.AddParams(cmd.Parameters, list)
            ' Per these asserts, DBNull becomes 0 for @ID, False for @DelFlg and "" for
            ' @CorporateNM, while @RegistNumber1, @RegistNumber2 and the DateTime @LicenseDate
            ' keep DBNull, so the replacement does not follow the type alone; a real value such as
            ' @Kana's passes unchanged.
            Assert.Equal(7, cmd.Parameters.Count)
            Assert.Equal(0, cmd.Parameters("@ID").Value)
            Assert.Equal(DBNull.Value, cmd.Parameters("@RegistNumber1").Value)
            Assert.Equal(False, cmd.Parameters("@DelFlg").Value)
            Assert.Equal("", cmd.Parameters("@CorporateNM").Value)
            Assert.Equal(DBNull.Value, cmd.Parameters("@RegistNumber2").Value)
            Assert.Equal(DBNull.Value, cmd.Parameters("@LicenseDate").Value)
            Assert.Equal("ア", cmd.Parameters("@Kana").Value)
        End Using

        ' A caller's default replaces every DBNull, whatever the type.
        Dim other As Object = NewParameterList()
        SqlParameterExtension.AddSqlParameter(other, New003("SqlParameter", "@LicenseDate", SqlDbType.DateTime)).Value = DBNull.Value
        Using cmd As Common.DbCommand = New003("SqlCommand")
            ' With -1 given, the DateTime @LicenseDate, which kept DBNull in the first command,
            ' gets the Integer -1.
            SqlParameterExtension.AddParams(cmd.Parameters, other, -1)
            Assert.Equal(-1, cmd.Parameters("@LicenseDate").Value)
        End Using
    End Sub
End Class
