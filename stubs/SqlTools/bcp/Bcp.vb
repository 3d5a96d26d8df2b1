' Stand-in for the SQL Server bcp utility, on the SQL Server stand-in (stubs/Data, through its SqlClient): the
' runs that 004 frmDBBackup starts. "format nul -x" writes an XML format file of the table, "out" writes the
' rows as character data (-c, code page 932) through a format file, "in" reads them back into the table.
' Options: -c, -x, -f format file, -t field terminator, -S server, -U, -P, -d catalog, -o output file,
' -e error file, -E keep identity values. As bcp, an empty field is NULL and a NUL character is ''.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml

Module Bcp
    Private ReadOnly Ansi As Encoding = Encoding.GetEncoding(932)
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Const FormatNs As String = "http://schemas.microsoft.com/sqlserver/2004/bulkload/format"
    Private Const XsiNs As String = "http://www.w3.org/2001/XMLSchema-instance"

    Private Class Field
        Public Name, SqlType, Terminator As String
        Public Identity As Boolean
    End Class

    Function Main(args As String()) As Integer
        Dim opt As New Dictionary(Of String, String)
        ' Only c, x and E are read as flags; any other bare option, such as -T or -n, takes the
        ' next argument as its value, unlike bcp.
        For i As Integer = 3 To args.Length - 1
            Dim key As String = args(i).Substring(1, 1)
            If "cxE".Contains(key) Then
                opt(key) = ""
            ElseIf args(i).Length > 2 Then
                opt(key) = args(i).Substring(2)
            Else
                i += 1
                opt(key) = args(i)
            End If
        Next
        For Each key As String In {"f", "o", "e"}
            If opt.ContainsKey(key) Then opt(key) = LocalFile(opt(key))
        Next
        Dim log As TextWriter = If(opt.ContainsKey("o"), New StreamWriter(opt("o"), False, Ansi), Console.Out)
        If opt.ContainsKey("e") Then File.WriteAllText(opt("e"), "")
        Try
            ' -S and -d have no default here, so leaving either out throws inside the Try and
            ' returns 1, where bcp uses the local default instance and the login's default
            ' database.
            If Not SqlServerInstance.IsThisMachine(opt("S")) Then Throw New IOException("Unable to connect to server " & opt("S") & ".")
            Dim table As String = args(0).Split("."c).Last().Trim("["c, "]"c)
            Using con As New SqlConnection("Data Source=" & opt("S") & ";Initial Catalog=" & opt("d"))
                con.Open()
                If Not con.Schema().ContainsKey(table) Then Throw New InvalidDataException("Invalid object name '" & args(0) & "'.")
                Dim columns As List(Of Field) = TableColumns(con.Schema()(table), If(opt.ContainsKey("t"), opt("t"), "\t"))
                If args(1) <> "format" Then log.WriteLine("Starting copy...")
                Select Case args(1)
                    Case "format"
                        ' -x and -c make no difference here: the format file is always XML, with
                        ' every field as character data.
                        WriteFormatFile(opt("f"), columns)
                    Case "out"
                        log.WriteLine(CopyOut(con, table, ReadFormatFile(opt("f"), columns), LocalFile(args(2))) & " rows copied.")
                    Case "in"
                        log.WriteLine(CopyIn(con, table, ReadFormatFile(opt("f"), columns), LocalFile(args(2)), opt.ContainsKey("E")) & " rows copied.")
                End Select
            End Using
            Return 0
        Catch ex As Exception
            log.WriteLine("Error = " & ex.Message)
            If opt.ContainsKey("e") Then File.WriteAllText(opt("e"), "Error = " & ex.Message & Environment.NewLine, Ansi)
            Return 1
        Finally
            log.Flush()
            If log IsNot Console.Out Then log.Close()
        End Try
    End Function

    ' A file named as the programs name it under Mono with MONO_IOMAP=all (README): in a path from the root a backslash
    ' parts folders; any other path, a C:\ path too, is one file name in the working folder.
    Private Function LocalFile(name As String) As String
        Return If(name.StartsWith("/"), name.Replace("\", "/"), Path.GetFullPath(name))
    End Function

    ' The table's columns with their SQL Server types, the last one ending the row.
    Private Function TableColumns(table As SqlStandIn.TableInfo, terminator As String) As List(Of Field)
        Dim result As List(Of Field) = table.Columns.Select(Function(c) New Field With {.Name = c, .SqlType = SqlType(table.Types(c).ToUpperInvariant()),
                                                                                        .Identity = c = table.Identity, .Terminator = terminator}).ToList()
        ' The row terminator is always CR LF; a -r option is stored but not used, unlike bcp.
        result.Last().Terminator = "\r\n"
        Return result
    End Function

    Private Function SqlType(declared As String) As String
        Select Case declared.Split("("c)(0).Trim()
            Case "INT", "INTEGER" : Return "SQLINT"
            Case "BIGINT" : Return "SQLBIGINT"
            Case "SMALLINT" : Return "SQLSMALLINT"
            Case "TINYINT" : Return "SQLTINYINT"
            Case "BIT" : Return "SQLBIT"
            ' DATE and SMALLDATETIME map to SQLDATETIME and REAL to SQLFLT8, where bcp writes
            ' SQLDATE, SQLDATETIM4 and SQLFLT4.
            Case "DATETIME", "DATE", "SMALLDATETIME" : Return "SQLDATETIME"
            Case "MONEY" : Return "SQLMONEY"
            Case "DECIMAL", "NUMERIC" : Return "SQLDECIMAL"
            Case "FLOAT", "REAL" : Return "SQLFLT8"
            Case "VARCHAR", "CHAR", "TEXT" : Return "SQLVARYCHAR"
            Case Else : Return "SQLNVARCHAR"
        End Select
    End Function

    Private Sub WriteFormatFile(path As String, columns As List(Of Field))
        Using w As XmlWriter = XmlWriter.Create(path, New XmlWriterSettings With {.Indent = True, .Encoding = New UTF8Encoding(False)})
            w.WriteStartElement("BCPFORMAT", FormatNs)
            w.WriteAttributeString("xmlns", "xsi", Nothing, XsiNs)
            w.WriteStartElement("RECORD", FormatNs)
            For i As Integer = 0 To columns.Count - 1
                w.WriteStartElement("FIELD", FormatNs)
                w.WriteAttributeString("ID", (i + 1).ToString())
                w.WriteAttributeString("type", XsiNs, "CharTerm")
                w.WriteAttributeString("TERMINATOR", columns(i).Terminator)
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            w.WriteStartElement("ROW", FormatNs)
            For i As Integer = 0 To columns.Count - 1
                w.WriteStartElement("COLUMN", FormatNs)
                w.WriteAttributeString("SOURCE", (i + 1).ToString())
                w.WriteAttributeString("NAME", columns(i).Name)
                w.WriteAttributeString("type", XsiNs, columns(i).SqlType)
                w.WriteEndElement()
            Next
        End Using
    End Sub

    ' The fields in file order, each with the column it fills; identity as the table has it.
    Private Function ReadFormatFile(path As String, columns As List(Of Field)) As List(Of Field)
        Dim doc As New XmlDocument
        ' Through a stream: a path handed to Load is read as a URI, whose backslashes part folders.
        Using s As Stream = File.OpenRead(path)
            doc.Load(s)
        End Using
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("f", FormatNs)
        Dim result As New List(Of Field)
        For Each fieldNode As XmlElement In doc.SelectNodes("/f:BCPFORMAT/f:RECORD/f:FIELD", ns)
            ' A FIELD with no COLUMN for its ID leaves col as Nothing here, where bcp skips such a
            ' field.
            Dim col As XmlElement = CType(doc.SelectSingleNode("/f:BCPFORMAT/f:ROW/f:COLUMN[@SOURCE='" & fieldNode.GetAttribute("ID") & "']", ns), XmlElement)
            Dim name As String = col.GetAttribute("NAME")
            Dim tableColumn As Field = columns.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            If tableColumn Is Nothing Then Throw New InvalidDataException("Invalid column name '" & name & "'.")
            result.Add(New Field With {.Name = tableColumn.Name, .SqlType = col.GetAttribute("type", XsiNs), .Identity = tableColumn.Identity,
                                       .Terminator = fieldNode.GetAttribute("TERMINATOR").Replace("\t", vbTab).Replace("\r", vbCr).Replace("\n", vbLf)})
        Next
        Return result
    End Function

    Private Function CopyOut(con As SqlConnection, table As String, fields As List(Of Field), path As String) As Integer
        Dim rows As Integer = 0
        Using cmd As New SqlCommand("SELECT " & String.Join(", ", fields.Select(Function(f) "[" & f.Name & "]")) & " FROM [" & table & "]", con),
              rd As DbDataReader = cmd.ExecuteReader(),
              w As New StreamWriter(path, False, Ansi)
            While rd.Read()
                For i As Integer = 0 To fields.Count - 1
                    w.Write(FormatValue(rd.GetValue(i), fields(i).SqlType))
                    w.Write(fields(i).Terminator)
                Next
                rows += 1
            End While
        End Using
        Return rows
    End Function

    Private Function FormatValue(value As Object, sqlType As String) As String
        If IsDBNull(value) Then Return ""
        If TypeOf value Is String AndAlso CStr(value) = "" Then Return vbNullChar
        If TypeOf value Is Boolean Then Return If(CBool(value), "1", "0")
        If TypeOf value Is DateTime Then Return CDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
        If sqlType = "SQLMONEY" Then Return Convert.ToDecimal(value, Inv).ToString("0.0000", Inv)
        Return Convert.ToString(value, Inv)
    End Function

    ' Each field goes to its column as text, NULL or '', converted to the column's type as the server does.
    Private Function CopyIn(con As SqlConnection, table As String, fields As List(Of Field), path As String, keepIdentity As Boolean) As Integer
        Dim text As String = File.ReadAllText(path, Ansi)
        Dim targets As List(Of Field) = fields.Where(Function(f) keepIdentity OrElse Not f.Identity).ToList()
        Dim rows As Integer = 0
        Using tran As SqlTransaction = con.BeginTransaction(),
              cmd As New SqlCommand("INSERT INTO [" & table & "] (" & String.Join(", ", targets.Select(Function(f) "[" & f.Name & "]")) & ") VALUES (" &
                                    String.Join(", ", targets.Select(Function(f, i) "@p" & i)) & ")", con, tran)
            Dim pos As Integer = 0
            While pos < text.Length
                Dim values As New Dictionary(Of Field, String)
                For Each f As Field In fields
                    Dim stop_ As Integer = text.IndexOf(f.Terminator, pos, StringComparison.Ordinal)
                    If stop_ < 0 Then Throw New InvalidDataException("Unexpected EOF encountered in BCP data-file.")
                    values(f) = text.Substring(pos, stop_ - pos)
                    pos = stop_ + f.Terminator.Length
                Next
                cmd.Parameters.Clear()
                For i As Integer = 0 To targets.Count - 1
                    Dim value As String = values(targets(i))
                    ' An empty field always goes in as NULL, where bcp without -k gives the column
                    ' its default value.
                    cmd.Parameters.Add(New SqlParameter("@p" & i, If(value = "", DBNull.Value, If(value = vbNullChar, "", CObj(value)))))
                Next
                cmd.ExecuteNonQuery()
                rows += 1
            End While
            tran.Commit()
        End Using
        Return rows
    End Function
End Module
