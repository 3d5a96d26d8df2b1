' Stand-in for the SQL Server sqlcmd utility, on the SQL Server stand-in (stubs/Data, through its SqlClient):
' runs the query of -Q on the server of -S (-U, -P, -d as sqlcmd). Without -d the query runs in the catalog
' its catalog.dbo.table names give, as on SQL Server, else in master.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions

Module Sqlcmd
    Function Main(args As String()) As Integer
        Dim opt As New Dictionary(Of String, String)
        For i As Integer = 0 To args.Length - 2 Step 2
            opt(args(i).Substring(1)) = args(i + 1)
        Next
        Try
            If Not SqlServerInstance.IsThisMachine(opt("S")) Then Throw New IOException("Named Pipes Provider: Could not open a connection to SQL Server [" & opt("S") & "].")
            Dim named As Match = Regex.Match(opt("Q"), "\[?(\w+)\]?\.\[?dbo\]?\.")
            Dim catalog As String = If(opt.ContainsKey("d"), opt("d"), If(named.Success, named.Groups(1).Value, "master"))
            Using con As New SqlConnection("Data Source=" & opt("S") & ";Initial Catalog=" & catalog), cmd As New SqlCommand(opt("Q"), con)
                con.Open()
                Console.WriteLine("(" & cmd.ExecuteNonQuery() & " rows affected)")
            End Using
            Return 0
        Catch ex As Exception
            Console.WriteLine("Msg 50000, Level 16, State 1, Server " & opt("S") & ", Line 1" & Environment.NewLine & ex.Message)
            Return 1
        End Try
    End Function
End Module
