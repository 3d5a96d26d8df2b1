Imports System.Data.SqlClient
Imports Aldevo.Extensions

Public Class AldevoTests

    <Fact>
    Public Sub AddParamsReplacesDBNullByTheDefaultOfTheParameterType()
        Dim list As New List(Of SqlParameter)
        list.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = DBNull.Value
        list.AddSqlParameter(New SqlParameter("@RegistNumber1", SqlDbType.Int)).Value = DBNull.Value
        list.AddSqlParameter(New SqlParameter("@DelFlg", SqlDbType.Bit)).Value = DBNull.Value
        list.AddSqlParameter(New SqlParameter("@CorporateNM", SqlDbType.NVarChar)).Value = DBNull.Value
        list.AddSqlParameter(New SqlParameter("@RegistNumber2", SqlDbType.NVarChar)).Value = DBNull.Value
        list.AddSqlParameter(New SqlParameter("@LicenseDate", SqlDbType.DateTime)).Value = DBNull.Value
        list.AddSqlParameter(New SqlParameter("@Kana", SqlDbType.NVarChar)).Value = "ア"
        Using cmd As New SqlCommand()
            cmd.Parameters.AddParams(list)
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
        Dim other As New List(Of SqlParameter)
        other.AddSqlParameter(New SqlParameter("@LicenseDate", SqlDbType.DateTime)).Value = DBNull.Value
        Using cmd As New SqlCommand()
            cmd.Parameters.AddParams(other, -1)
            Assert.Equal(-1, cmd.Parameters("@LicenseDate").Value)
        End Using
    End Sub
End Class
