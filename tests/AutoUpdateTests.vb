Public Class AutoUpdateTests

    <Fact>
    Public Sub NullAndEmptyHelpersMapValuesAsTheUpdaterReadsThem()
        Dim p As New AutoUpdate.clsPublic
        Assert.Equal(DBNull.Value, p.gvarEmptyToNull(""))
        Assert.Equal("x", p.gvarEmptyToNull("x"))
        Assert.Equal(0, p.gvarEmptyToZero(""))
        Assert.Equal("", p.gvarNullToEmpty(DBNull.Value))
        Assert.Equal(0, p.gvarNullToZero(DBNull.Value))
        Assert.Equal(5, p.gvarNullToZero(5))
        Assert.Equal("", p.gvarZeroToEmpty(0))
        Assert.Equal("", p.gvarZeroToEmpty(DBNull.Value))
        Assert.Equal(3, p.gvarZeroToEmpty(3))
    End Sub
End Class
