Imports System.IO

Public Class DBBackUpTests

    <Fact>
    Public Sub XmlFunctionsReadsTheTablesOfABackUpTableFile()
        Dim path = IO.Path.GetTempFileName()
        Try
            File.WriteAllText(path, "<?xml version=""1.0""?><db><table name=""TB_CompanyInfo""><type>1</type></table>" &
                                    "<table name=""TB_OfficeMst""><type>2</type></table></db>")
            Dim xml As New DBBackUp.XMLFunc.XmlFunctions
            xml.OpenXMLDoc(path)
            Dim tables = xml.GetFiles()
            Assert.Equal(2, tables.Count)
            Assert.Equal("TB_CompanyInfo", tables(0).Table)
            Assert.Equal("1", tables(0).Type)
            Assert.Equal("TB_OfficeMst", tables(1).Table)
            Assert.Equal("2", tables(1).Type)
            ' GetNodeVal reads the attribute of the last node selected.
            xml.XMLSNode("db/table")
            Assert.Equal("TB_OfficeMst", xml.GetNodeVal("name"))
        Finally
            File.Delete(path)
        End Try
    End Sub
End Class
