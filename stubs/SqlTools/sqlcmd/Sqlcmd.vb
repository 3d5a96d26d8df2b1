' Stand-in for the SQL Server sqlcmd utility, on the SQL Server stand-in's SQLite files: runs the query
' of -Q on the server of -S (-U, -P, -d as sqlcmd). Without -d the query runs in master, which holds no
' tables; a catalog named as catalog.dbo.table is attached under its name, as SQLite reaches a schema.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Module Sqlcmd
    Function Main(args As String()) As Integer
        Dim opt As New Dictionary(Of String, String)
        For i As Integer = 0 To args.Length - 2 Step 2
            opt(args(i).Substring(1)) = args(i + 1)
        Next
        Try
            If Not SqlServerInstance.IsThisMachine(opt("S")) Then Throw New IOException("Named Pipes Provider: Could not open a connection to SQL Server [" & opt("S") & "].")
            Dim query As String = opt("Q")
            Using con As New SqliteConnection("Data Source=" & If(opt.ContainsKey("d"), SqlServerInstance.CatalogFile(opt("d")), ":memory:"))
                con.Open()
                For Each name As String In Regex.Matches(query, "\[?(\w+)\]?\.(?:dbo)?\.").Cast(Of Match).Select(Function(m) m.Groups(1).Value).Distinct()
                    Dim catalog As String = SqlServerInstance.CatalogFile(name)
                    If Not File.Exists(catalog) Then Throw New IOException("Database '" & name & "' does not exist.")
                    Using attach As New SqliteCommand("ATTACH DATABASE @file AS [" & name & "]", con)
                        attach.Parameters.AddWithValue("@file", catalog)
                        attach.ExecuteNonQuery()
                    End Using
                Next
                query = Regex.Replace(Regex.Replace(query, "(\[?\w+\]?)\.(?:dbo)?\.", "$1."), "\bdbo\.", "")
                Using cmd As New SqliteCommand(query, con)
                    Console.WriteLine("(" & cmd.ExecuteNonQuery() & " rows affected)")
                End Using
            End Using
            Return 0
        Catch ex As Exception
            Console.WriteLine("Msg 50000, Level 16, State 1, Server " & opt("S") & ", Line 1" & Environment.NewLine & ex.Message)
            Return 1
        End Try
    End Function
End Module
