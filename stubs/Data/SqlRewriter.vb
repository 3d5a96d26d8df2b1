' Stand-in for Microsoft SQL Server (see StandIn.vb): turns the T-SQL that the code sends into SQLite and the values
' it sends into the form the columns store, and reads results back with the CLR types SQL Server gives.
' Rewrites: ISNULL(a,b), string +, DATEADD, RIGHT and CONVERT, 'True'/'False' and -1 against bit columns, date
' literals and parameters (one stored form, yyyy-MM-dd HH:mm:ss), SET IDENTITY_INSERT, several statements in one
' command, [catalog].[dbo]. prefixes and the DDL of CREATE TABLE ... IDENTITY, ALTER TABLE ADD / ALTER COLUMN.
' Table lock hints (WITH (UPDLOCK, HOLDLOCK)) are dropped.
Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.SqlStandIn

    ''' <summary>One SQLite statement made from the command text, with its parameters in order.</summary>
    Public Class Statement
        Public Sql As String
        Public Params As New List(Of ParamRef)
        Public IsQuery As Boolean
        Public ChangesSchema As Boolean
        Public NeedsSys As Boolean
        Public DateAliases As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>Aliases of string concatenations: text even when the query returns no row.</summary>
        Public TextAliases As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    End Class

    Public Class ParamRef
        ''' <summary>The name written in the SQL (@x), or "?".</summary>
        Public Name As String
        ''' <summary>Declared type of the column the value goes to or is compared with; Nothing when unknown.</summary>
        Public ColumnType As String
    End Class

    Friend Class Token
        ''' <summary>w word, s string, n number, p parameter, o operator or punctuation.</summary>
        Public Kind As Char
        Public Text As String
        Public Sub New(kind As Char, text As String)
            Me.Kind = kind
            Me.Text = text
        End Sub
        ''' <summary>A word without its brackets or quotes.</summary>
        Public ReadOnly Property Name As String
            Get
                If Kind = "w"c AndAlso Text.Length > 1 AndAlso (Text(0) = "["c OrElse Text(0) = """"c) Then Return Text.Substring(1, Text.Length - 2)
                Return Text
            End Get
        End Property
        Public Function [Is](ParamArray words() As String) As Boolean
            For Each w As String In words
                If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function
    End Class

    Public Module SqlRewriter

        Public Const StoredDate As String = "yyyy-MM-dd HH:mm:ss"
        Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        ''' <summary>SQL Server's date literals ('yyyyMMdd', 'yyyy-MM-dd', 'yyyy/MM/dd', with or without time): its own Gregorian calendar.</summary>
        Private ReadOnly SqlDates As String() = (From d In {"yyyyMMdd", "yyyy-M-d", "yyyy/M/d"} From t In {"", " H:m", " H:m:s.FFF"} Select d & t).ToArray()
        Private ReadOnly Comparisons As String() = {"=", "<>", "!=", "<", ">", "<=", ">="}
        Private ReadOnly NotAliases As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "WHERE", "ON", "LEFT", "RIGHT", "INNER", "OUTER", "JOIN", "ORDER", "GROUP", "SET", "VALUES", "AS", "SELECT",
            "HAVING", "UNION", "CROSS", "FULL", "WITH", "FROM"}

#Region "Translate"

        Friend Function Translate(sql As String, con As StandInConnection) As List(Of Statement)
            Dim result As New List(Of Statement)
            Dim tokens As List(Of Token) = Tokenize(sql)
            Dim part As New List(Of Token)
            For i As Integer = 0 To tokens.Count
                If i = tokens.Count OrElse (tokens(i).Kind = "o"c AndAlso tokens(i).Text = ";") Then
                    Dim st As Statement = TranslateStatement(part, con)
                    If st IsNot Nothing Then result.Add(st)
                    part = New List(Of Token)
                Else
                    part.Add(tokens(i))
                End If
            Next
            Return result
        End Function

        Private Function TranslateStatement(t As List(Of Token), con As StandInConnection) As Statement
            If t.Count = 0 Then Return Nothing
            ' SQLite takes explicit values for an identity key without being asked.
            If t.Count > 1 AndAlso t(0).Is("SET") AndAlso t(1).Is("IDENTITY_INSERT") Then Return Nothing
            Dim st As New Statement With {.IsQuery = t(0).Is("SELECT"), .ChangesSchema = t(0).Is("CREATE", "ALTER", "DROP")}
            DropPrefixes(t)
            DropLockHints(t)
            If t(0).Is("CREATE") AndAlso t.Count > 1 AndAlso t(1).Is("TABLE") Then
                RewriteColumnDefinitions(t, 3)
            ElseIf t(0).Is("ALTER") AndAlso t.Count > 4 AndAlso t(3).Is("ADD") Then
                t.Insert(4, New Token("w"c, "COLUMN"))
                RewriteColumnDefinitions(t, 5)
            ElseIf t(0).Is("ALTER") AndAlso t.Count > 5 AndAlso t(3).Is("ALTER") AndAlso t(4).Is("COLUMN") Then
                st.Sql = AlterColumn(t, con)
                Return st
            End If
            t = RewriteCalls(t, st)
            ConcatStrings(t, con, st)
            ConvertValues(t, st, con)
            For i As Integer = 0 To t.Count - 2
                If t(i).Kind = "w"c AndAlso t(i).Is("sys") AndAlso t(i + 1).Text = "." Then st.NeedsSys = True
            Next
            st.Sql = Join(t)
            Return st
        End Function

        Friend Function Tokenize(sql As String) As List(Of Token)
            Dim list As New List(Of Token)
            Dim i As Integer = 0
            Dim n As Integer = sql.Length
            While i < n
                Dim c As Char = sql(i)
                Dim start As Integer = i
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                    While i < n AndAlso sql(i) <> vbLf
                        i += 1
                    End While
                ElseIf c = "'"c Then
                    i += 1
                    While i < n
                        If sql(i) = "'"c Then
                            If i + 1 < n AndAlso sql(i + 1) = "'"c Then i += 2 Else Exit While
                        Else
                            i += 1
                        End If
                    End While
                    i += 1
                    list.Add(New Token("s"c, sql.Substring(start, Math.Min(i, n) - start)))
                ElseIf c = "["c OrElse c = """"c Then
                    Dim close As Char = If(c = "["c, "]"c, """"c)
                    i = sql.IndexOf(close, i + 1)
                    If i < 0 Then i = n - 1
                    i += 1
                    list.Add(New Token("w"c, sql.Substring(start, i - start)))
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c)
                        i += 1
                    End While
                    list.Add(New Token("n"c, sql.Substring(start, i - start)))
                ElseIf c = "?"c Then
                    i += 1
                    list.Add(New Token("p"c, "?"))
                ElseIf c = "@"c OrElse IsWordChar(c) Then
                    i += 1
                    While i < n AndAlso IsWordChar(sql(i))
                        i += 1
                    End While
                    list.Add(New Token(If(c = "@"c, "p"c, "w"c), sql.Substring(start, i - start)))
                Else
                    Dim two As String = If(i + 1 < n, sql.Substring(i, 2), "")
                    If two = "<>" OrElse two = "!=" OrElse two = "<=" OrElse two = ">=" OrElse two = "||" Then
                        i += 2
                    Else
                        i += 1
                    End If
                    list.Add(New Token("o"c, sql.Substring(start, i - start)))
                End If
            End While
            Return list
        End Function

        Private Function IsWordChar(c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse AscW(c) > 127
        End Function

        Private Function Join(t As List(Of Token)) As String
            Dim sb As New StringBuilder
            For Each tok As Token In t
                If sb.Length > 0 Then sb.Append(" "c)
                sb.Append(tok.Text)
            Next
            Return sb.ToString()
        End Function

        ''' <summary>[Apply10].[dbo].[T] and dbo.T become T: one catalog is one file.</summary>
        Private Sub DropPrefixes(t As List(Of Token))
            For i As Integer = t.Count - 3 To 0 Step -1
                If i + 2 < t.Count AndAlso t(i).Kind = "w"c AndAlso t(i).Name.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso t(i + 1).Text = "." Then
                    t.RemoveRange(i, 2)
                    If i >= 2 AndAlso t(i - 1).Text = "." AndAlso t(i - 2).Kind = "w"c Then t.RemoveRange(i - 2, 2)
                End If
            Next
        End Sub

        ''' <summary>Table hints WITH (UPDLOCK, HOLDLOCK) go: SQLite runs one writer at a time.</summary>
        Private Sub DropLockHints(t As List(Of Token))
            For i As Integer = t.Count - 3 To 0 Step -1
                If t(i).Is("WITH") AndAlso t(i + 1).Text = "(" AndAlso t(i + 2).Is("UPDLOCK", "HOLDLOCK", "ROWLOCK", "NOLOCK", "TABLOCK", "TABLOCKX", "XLOCK") Then t.RemoveRange(i, Closing(t, i + 1) - i + 1)
            Next
        End Sub

        ''' <summary>Finds the index of the parenthesis closing the one at index open.</summary>
        Private Function Closing(t As List(Of Token), open As Integer) As Integer
            Dim depth As Integer = 0
            For i As Integer = open To t.Count - 1
                If t(i).Kind = "o"c Then
                    If t(i).Text = "(" Then depth += 1
                    If t(i).Text = ")" Then depth -= 1
                    If depth = 0 Then Return i
                End If
            Next
            Return t.Count - 1
        End Function

        ''' <summary>Splits the tokens between open and close at their top-level commas.</summary>
        Private Function Arguments(t As List(Of Token), open As Integer, close As Integer) As List(Of List(Of Token))
            Dim args As New List(Of List(Of Token))
            Dim cur As New List(Of Token)
            Dim depth As Integer = 0
            For i As Integer = open + 1 To close - 1
                If t(i).Text = "(" Then depth += 1
                If t(i).Text = ")" Then depth -= 1
                If depth = 0 AndAlso t(i).Kind = "o"c AndAlso t(i).Text = "," Then
                    args.Add(cur)
                    cur = New List(Of Token)
                Else
                    cur.Add(t(i))
                End If
            Next
            args.Add(cur)
            Return args
        End Function

#End Region

#Region "DDL"

        ''' <summary>
        ''' Column definitions of CREATE TABLE (the list in parentheses from index start) or ALTER TABLE ADD (one
        ''' definition from index start): IDENTITY columns become SQLite's autoincrement key, bracketed type names and
        ''' (max) lose their decoration, text columns compare as SQL Server does (trailing blanks ignored), and a
        ''' NOT NULL column added without a default gets one.
        ''' </summary>
        Private Sub RewriteColumnDefinitions(t As List(Of Token), start As Integer)
            If start >= t.Count Then Return
            Dim defs As List(Of List(Of Token))
            Dim isCreate As Boolean = t(start).Text = "("
            If isCreate Then
                defs = Arguments(t, start, Closing(t, start))
            Else
                defs = New List(Of List(Of Token)) From {t.GetRange(start, t.Count - start)}
            End If
            Dim identity As String = Nothing
            Dim output As New List(Of List(Of Token))
            For Each d As List(Of Token) In defs
                If d.Count < 2 Then
                    output.Add(d)
                    Continue For
                End If
                d(1) = New Token("w"c, d(1).Name)
                Dim idIndex As Integer = d.FindIndex(Function(x) x.Is("IDENTITY"))
                If idIndex > 0 Then
                    identity = d(0).Name
                    ' The IDENTITY seed and increment are dropped, and SQLite's autoincrement
                    ' starts at 1 and steps by 1. So IDENTITY(100,5) numbers rows 1, 2, 3 here but
                    ' 100, 105, 110 on SQL Server.
                    output.Add(New List(Of Token) From {d(0), New Token("w"c, "INTEGER PRIMARY KEY AUTOINCREMENT")})
                    Continue For
                End If
                d.RemoveAll(Function(x) x.Is("CLUSTERED", "NONCLUSTERED"))
                If d(0).Is("CONSTRAINT", "PRIMARY") Then
                    output.Add(d)
                    Continue For
                End If
                Dim typeEnd As Integer = 1
                If d.Count > 2 AndAlso d(2).Text = "(" Then
                    typeEnd = Closing(d, 2)
                    If d(3).Is("max") Then
                        d.RemoveRange(2, typeEnd - 1)
                        typeEnd = 1
                    End If
                End If
                If d(1).Name.ToLowerInvariant().Contains("char") OrElse d(1).Is("text", "ntext") Then
                    d.Insert(typeEnd + 1, New Token("w"c, "COLLATE RTRIM"))
                End If
                Dim notNull As Integer = d.FindIndex(Function(x) x.Is("NOT"))
                If Not isCreate AndAlso notNull > 0 AndAlso Not d.Exists(Function(x) x.Is("DEFAULT")) Then
                    ' SQL Server refuses to add a NOT NULL column without a default to a table
                    ' that has rows. Here the column gets DEFAULT '' (character types) or DEFAULT
                    ' 0 (all others), and the statement succeeds.
                    d.Insert(notNull, New Token("w"c, If(d(1).Name.ToLowerInvariant().Contains("char"), "DEFAULT ''", "DEFAULT 0")))
                End If
                output.Add(d)
            Next
            ' The primary key constraint on the identity column is the autoincrement key already.
            output.RemoveAll(Function(d) d.Count > 0 AndAlso d(0).Is("CONSTRAINT", "PRIMARY") AndAlso identity IsNot Nothing AndAlso d.Exists(Function(x) x.Name.Equals(identity, StringComparison.OrdinalIgnoreCase)))
            Dim body As New List(Of Token)
            For Each d As List(Of Token) In output
                If body.Count > 0 Then body.Add(New Token("o"c, ","))
                body.AddRange(d)
            Next
            If isCreate Then
                Dim close As Integer = Closing(t, start)
                t.RemoveRange(start + 1, close - start - 1)
                t.InsertRange(start + 1, body)
            Else
                t.RemoveRange(start, t.Count - start)
                t.AddRange(body)
            End If
        End Sub

        ''' <summary>
        ''' ALTER TABLE T ALTER COLUMN C type(n): SQLite cannot change a column's type, so the table is made again with
        ''' the new type and its rows copied over, in one batch.
        ''' </summary>
        Private Function AlterColumn(t As List(Of Token), con As StandInConnection) As String
            Dim table As String = t(2).Name
            Dim column As String = t(5).Name
            Dim newType As String = Join(t.GetRange(6, t.Count - 6)).Replace(" ", "")
            Dim info As TableInfo = Nothing
            If Not con.Schema().TryGetValue(table, info) Then Throw New StandInError("Cannot find the object """ & table & """.", DB_E_ERRORSINCOMMAND)
            Dim sql As String = Nothing
            Using cmd As SqliteCommand = con.Inner.CreateCommand()
                cmd.CommandText = "SELECT sql FROM main.sqlite_master WHERE type='table' AND name = @n"
                cmd.Parameters.AddWithValue("@n", info.Name)
                sql = CStr(cmd.ExecuteScalar())
            End Using
            Dim def As List(Of Token) = Tokenize(sql)
            Dim open As Integer = def.FindIndex(Function(x) x.Text = "(")
            Dim columns As List(Of List(Of Token)) = Arguments(def, open, Closing(def, open))
            For Each c As List(Of Token) In columns
                If c.Count > 1 AndAlso c(0).Name.Equals(column, StringComparison.OrdinalIgnoreCase) Then
                    Dim typeEnd As Integer = If(c.Count > 2 AndAlso c(2).Text = "(", Closing(c, 2), 1)
                    c.RemoveRange(1, typeEnd)
                    c.Insert(1, New Token("w"c, newType))
                End If
            Next
            Dim body As New List(Of Token)
            For Each c As List(Of Token) In columns
                If body.Count > 0 Then body.Add(New Token("o"c, ","))
                body.AddRange(c)
            Next
            Dim list As String = String.Join(",", info.Columns.Select(Function(c) "[" & c & "]"))
            ' DROP TABLE also drops the table's indexes and triggers, and the copy made here
            ' declares none. Unlike SQL Server's ALTER COLUMN, the altered table keeps only what
            ' its CREATE TABLE text held.
            Return "SAVEPOINT StandIn_Alter; CREATE TABLE [StandIn_Alter] (" & Join(body) & ");" &
                "INSERT INTO [StandIn_Alter] (" & list & ") SELECT " & list & " FROM [" & info.Name & "];" &
                "DROP TABLE [" & info.Name & "];" &
                "ALTER TABLE [StandIn_Alter] RENAME TO [" & info.Name & "]; RELEASE StandIn_Alter"
        End Function

#End Region

#Region "Expressions"

        ''' <summary>
        ''' ISNULL(a,b) to IFNULL; DATEADD(part,n,d) to datetime(d, 'n parts'); CONVERT(type,d,12) to the yymmdd text;
        ''' RIGHT(s,n) to substr(s,-n). Nested calls are rewritten from the inside.
        ''' </summary>
        Private Function RewriteCalls(t As List(Of Token), st As Statement) As List(Of Token)
            Dim output As New List(Of Token)
            Dim i As Integer = 0
            While i < t.Count
                Dim tok As Token = t(i)
                If tok.Kind = "w"c AndAlso i + 1 < t.Count AndAlso t(i + 1).Text = "(" AndAlso tok.Is("ISNULL", "DATEADD", "CONVERT", "RIGHT") Then
                    Dim close As Integer = Closing(t, i + 1)
                    Dim args As List(Of List(Of Token)) = Arguments(t, i + 1, close)
                    For a As Integer = 0 To args.Count - 1
                        args(a) = RewriteCalls(args(a), st)
                    Next
                    Dim repl As String
                    If tok.Is("ISNULL") Then
                        ' IFNULL returns the replacement unchanged, whereas SQL Server's ISNULL
                        ' gives the type of its first argument. So ISNULL(c, 'abcd') on a
                        ' varchar(2) column c that is NULL yields 'ab' there but 'abcd' here.
                        repl = "IFNULL(" & String.Join(",", args.Select(Function(a) Join(a))) & ")"
                    ElseIf tok.Is("DATEADD") AndAlso args.Count = 3 Then
                        repl = "datetime(" & Join(args(2)) & ", (" & Join(args(1)) & ") || ' " & DatePart(args(0)(0).Name) & "')"
                        If close + 2 < t.Count AndAlso t(close + 1).Is("AS") Then st.DateAliases.Add(t(close + 2).Name)
                    ElseIf tok.Is("CONVERT") AndAlso args.Count = 3 AndAlso args(2)(0).Text = "12" Then
                        repl = "substr(strftime('%Y%m%d', " & Join(args(1)) & "), 3)"
                    ElseIf tok.Is("CONVERT") AndAlso args.Count >= 2 Then
                        ' Any style other than 12 is dropped. CONVERT(varchar(10), d, 103), which
                        ' SQL Server formats as dd/mm/yyyy, gives the stored yyyy-MM-dd HH:mm:ss
                        ' text here, since SQLite's CAST also ignores the length.
                        repl = "CAST(" & Join(args(1)) & " AS " & Join(args(0)) & ")"
                    ElseIf tok.Is("RIGHT") AndAlso args.Count = 2 Then
                        ' With n = 0 this becomes substr(s, 0), which SQLite answers with the
                        ' whole string, where SQL Server's RIGHT(s, 0) gives an empty string.
                        repl = "substr(" & Join(args(0)) & ", -(" & Join(args(1)) & "))"
                    Else
                        repl = Nothing
                    End If
                    If repl IsNot Nothing Then
                        output.AddRange(Tokenize(repl))
                        i = close + 1
                        Continue While
                    End If
                End If
                output.Add(tok)
                i += 1
            End While
            Return output
        End Function

        Private Function DatePart(part As String) As String
            Select Case part.ToLowerInvariant()
                Case "year", "yy", "yyyy" : Return "years"
                Case "month", "mm", "m" : Return "months"
                Case "hour", "hh" : Return "hours"
                Case "minute", "mi", "n" : Return "minutes"
                Case "second", "ss", "s" : Return "seconds"
                ' Every part not listed (week, quarter, dayofyear, weekday, millisecond and their
                ' abbreviations) is taken as days. So DATEADD(wk, 2, d) adds 2 days here where SQL
                ' Server adds 14.
                Case Else : Return "days"
            End Select
        End Function

        ''' <summary>Start index of the operand that ends at index last.</summary>
        Private Function OperandStart(t As List(Of Token), last As Integer) As Integer
            Dim i As Integer = last
            If t(i).Text = ")" Then
                Dim depth As Integer = 0
                For i = last To 0 Step -1
                    If t(i).Text = ")" Then depth += 1
                    If t(i).Text = "(" Then depth -= 1
                    If depth = 0 Then Exit For
                Next
                If i > 0 AndAlso t(i - 1).Kind = "w"c Then i -= 1
            End If
            While i >= 2 AndAlso t(i - 1).Text = "." AndAlso t(i - 2).Kind = "w"c
                i -= 2
            End While
            Return i
        End Function

        ''' <summary>End index of the operand that starts at index first.</summary>
        Private Function OperandEnd(t As List(Of Token), first As Integer) As Integer
            Dim i As Integer = first
            If t(i).Kind = "w"c AndAlso i + 1 < t.Count AndAlso t(i + 1).Text = "(" Then i += 1
            If t(i).Text = "(" Then i = Closing(t, i)
            While i + 2 < t.Count AndAlso t(i + 1).Text = "." AndAlso t(i + 2).Kind = "w"c
                i += 2
            End While
            Return i
        End Function

        ''' <summary>
        ''' A chain a + b + c where one operand is text (a literal, IFNULL(x,'...'), CAST(x AS VARCHAR), a text
        ''' column) is SQL Server's string concatenation: SQLite's is ||.
        ''' </summary>
        Private Sub ConcatStrings(t As List(Of Token), con As StandInConnection, st As Statement)
            Dim done As New HashSet(Of Integer)
            For i As Integer = 1 To t.Count - 2
                If t(i).Kind <> "o"c OrElse t(i).Text <> "+" OrElse done.Contains(i) Then Continue For
                Dim pluses As New List(Of Integer)
                Dim operands As New List(Of (Integer, Integer))
                Dim s As Integer = OperandStart(t, i - 1)
                operands.Add((s, i - 1))
                Dim j As Integer = s - 1
                While j >= 1 AndAlso t(j).Text = "+"
                    pluses.Add(j)
                    Dim s2 As Integer = OperandStart(t, j - 1)
                    operands.Add((s2, j - 1))
                    j = s2 - 1
                End While
                j = i
                While j < t.Count - 1 AndAlso t(j).Text = "+"
                    pluses.Add(j)
                    Dim e As Integer = OperandEnd(t, j + 1)
                    operands.Add((j + 1, e))
                    j = e + 1
                End While
                done.UnionWith(pluses)
                ' When no operand is recognised as text, for example @a + @b with two string
                ' parameters, the + stays and SQLite adds numerically. Then '1' + '2' gives 3 here
                ' and '12' on SQL Server.
                If operands.Exists(Function(o) IsText(t, o.Item1, o.Item2, con)) Then
                    For Each p As Integer In pluses
                        t(p) = New Token("o"c, "||")
                    Next
                    ' Only the brackets around the chain itself: (a + b) AS x, not LEN(a + b) AS x.
                    Dim b As Integer = operands.Min(Function(o) o.Item1) - 1
                    While b >= 0 AndAlso t(b).Text = "(" AndAlso (b = 0 OrElse t(b - 1).Kind <> "w"c OrElse t(b - 1).Is("SELECT", "DISTINCT")) AndAlso j < t.Count - 1 AndAlso t(j).Text = ")"
                        b -= 1
                        j += 1
                    End While
                    If j < t.Count - 1 AndAlso t(j).Is("AS") Then st.TextAliases.Add(t(j + 1).Name)
                End If
            Next
        End Sub

        Private Function IsText(t As List(Of Token), first As Integer, last As Integer, con As StandInConnection) As Boolean
            If first = last Then
                If t(first).Kind = "s"c Then Return True
                Return t(first).Kind = "w"c AndAlso IsTextType(ColumnType(t, first, con, Nothing))
            End If
            If t(first).Is("IFNULL", "COALESCE") Then Return t(last - 1).Kind = "s"c
            If t(first).Is("CAST") Then Return t(last - 1).Name.ToLowerInvariant().Contains("char") OrElse t(last - 1).Text = ")" AndAlso IsTextType(t(last - 4).Name)
            If t(first + 1).Text = "." Then Return IsTextType(ColumnType(t, last, con, Nothing))
            Return False
        End Function

        Private Function IsTextType(type As String) As Boolean
            If type Is Nothing Then Return False
            Dim low As String = type.ToLowerInvariant()
            Return low.Contains("char") OrElse low.Contains("text")
        End Function

        ''' <summary>
        ''' Values compared with or written to a column of known type: literals are rewritten to the stored form,
        ''' parameters get @p0, @p1... and the column type for binding.
        ''' </summary>
        Private Sub ConvertValues(t As List(Of Token), st As Statement, con As StandInConnection)
            Dim insertColumns As Dictionary(Of Integer, String) = InsertTargets(t)
            Dim tables As Dictionary(Of String, TableInfo) = StatementTables(t, con)
            For i As Integer = 0 To t.Count - 1
                Dim tok As Token = t(i)
                Dim isValue As Boolean = tok.Kind = "s"c OrElse tok.Kind = "n"c OrElse tok.Kind = "p"c OrElse (tok.Kind = "w"c AndAlso tok.Is("true", "false"))
                If Not isValue Then Continue For
                Dim negative As Boolean = tok.Kind = "n"c AndAlso i > 0 AndAlso t(i - 1).Text = "-" AndAlso (i < 2 OrElse t(i - 2).Kind = "o"c)
                Dim column As String = Nothing
                Dim type As String = Nothing
                Dim before As Integer = If(negative, i - 2, i - 1)
                Dim compared As Boolean = before >= 1 AndAlso Comparisons.Contains(t(before).Text)
                If insertColumns.TryGetValue(i, column) Then
                    type = TypeOfColumn(tables, Nothing, column, con)
                ElseIf compared AndAlso t(before - 1).Kind = "w"c Then
                    type = ColumnType(t, before - 1, con, tables)
                ElseIf compared AndAlso t(before - 1).Text = ")" AndAlso t(OperandStart(t, before - 1)).Is("datetime") Then
                    ' A rewritten DATEADD: SQL Server compares the text as a date.
                    type = "datetime"
                ElseIf i + 2 < t.Count AndAlso Comparisons.Contains(t(i + 1).Text) AndAlso t(i + 2).Kind = "w"c AndAlso Not (i + 3 < t.Count AndAlso t(i + 3).Text = "(") Then
                    type = ColumnType(t, OperandEnd(t, i + 2), con, tables)
                ElseIf InListTarget(t, i) >= 0 Then
                    type = ColumnType(t, InListTarget(t, i), con, tables)
                End If
                If tok.Kind = "p"c Then
                    st.Params.Add(New ParamRef With {.Name = tok.Text, .ColumnType = type})
                    t(i) = New Token("p"c, "@p" & (st.Params.Count - 1))
                ElseIf type IsNot Nothing Then
                    Dim value As Object
                    If tok.Kind = "s"c Then
                        value = tok.Text.Substring(1, tok.Text.Length - 2).Replace("''", "'")
                    ElseIf tok.Kind = "w"c Then
                        value = tok.Is("true")
                    Else
                        value = Decimal.Parse(tok.Text, Inv) * If(negative, -1D, 1D)
                    End If
                    Dim stored As Object = ToColumnValue(value, type, False)
                    If negative Then t(i - 1) = New Token("o"c, "")
                    t(i) = New Token("s"c, Literal(stored))
                End If
            Next
            t.RemoveAll(Function(x) x.Kind = "o"c AndAlso x.Text = "")
        End Sub

        ''' <summary>For INSERT INTO T (a, b) VALUES (x, y), (...): the column of each single-token value.</summary>
        Private Function InsertTargets(t As List(Of Token)) As Dictionary(Of Integer, String)
            Dim map As New Dictionary(Of Integer, String)
            If t.Count < 4 OrElse Not t(0).Is("INSERT") Then Return map
            Dim open As Integer = t.FindIndex(Function(x) x.Text = "(")
            Dim values As Integer = t.FindIndex(Function(x) x.Is("VALUES"))
            If open < 0 OrElse values < open Then Return map
            Dim cols As List(Of List(Of Token)) = Arguments(t, open, Closing(t, open))
            Dim i As Integer = values + 1
            While i < t.Count AndAlso t(i).Text = "("
                Dim close As Integer = Closing(t, i)
                Dim k As Integer = 0
                Dim depth As Integer = 0
                For j As Integer = i + 1 To close - 1
                    If t(j).Text = "(" Then depth += 1
                    If t(j).Text = ")" Then depth -= 1
                    If depth = 0 AndAlso t(j).Text = "," Then
                        k += 1
                    ElseIf depth = 0 AndAlso k < cols.Count AndAlso cols(k).Count > 0 Then
                        map(j) = cols(k)(cols(k).Count - 1).Name
                    End If
                Next
                i = close + 1
                If i < t.Count AndAlso t(i).Text = "," Then i += 1
            End While
            Return map
        End Function

        ''' <summary>For "col IN (x, y)": the index of col.</summary>
        Private Function InListTarget(t As List(Of Token), i As Integer) As Integer
            Dim j As Integer = i - 1
            While j >= 0 AndAlso (t(j).Text = "," OrElse t(j).Kind = "s"c OrElse t(j).Kind = "n"c OrElse t(j).Kind = "p"c)
                j -= 1
            End While
            If j >= 2 AndAlso t(j).Text = "(" AndAlso t(j - 1).Is("IN") AndAlso t(j - 2).Kind = "w"c Then Return j - 2
            Return -1
        End Function

        ''' <summary>Tables the statement names, by name and by alias.</summary>
        Private Function StatementTables(t As List(Of Token), con As StandInConnection) As Dictionary(Of String, TableInfo)
            Dim schema As Dictionary(Of String, TableInfo) = con.Schema()
            Dim tables As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To t.Count - 1
                Dim info As TableInfo = Nothing
                If t(i).Kind <> "w"c OrElse (i > 0 AndAlso t(i - 1).Text = ".") OrElse Not schema.TryGetValue(t(i).Name, info) Then Continue For
                tables(t(i).Name) = info
                Dim a As Integer = If(i + 2 < t.Count AndAlso t(i + 1).Is("AS"), i + 2, i + 1)
                If a < t.Count AndAlso t(a).Kind = "w"c AndAlso Not NotAliases.Contains(t(a).Text) AndAlso Not (a + 1 < t.Count AndAlso t(a + 1).Text = "(") Then
                    tables(t(a).Name) = info
                End If
            Next
            Return tables
        End Function

        ''' <summary>Declared type of the column named by the word at index i (qualified or not).</summary>
        Private Function ColumnType(t As List(Of Token), i As Integer, con As StandInConnection, tables As Dictionary(Of String, TableInfo)) As String
            If tables Is Nothing Then tables = StatementTables(t, con)
            Dim qualifier As String = If(i >= 2 AndAlso t(i - 1).Text = "." AndAlso t(i - 2).Kind = "w"c, t(i - 2).Name, Nothing)
            Return TypeOfColumn(tables, qualifier, t(i).Name, con)
        End Function

        Private Function TypeOfColumn(tables As Dictionary(Of String, TableInfo), qualifier As String, column As String, con As StandInConnection) As String
            Dim type As String = Nothing
            Dim info As TableInfo = Nothing
            If qualifier IsNot Nothing AndAlso tables.TryGetValue(qualifier, info) Then
                Return If(info.Types.TryGetValue(column, type), type, Nothing)
            End If
            For Each info In tables.Values
                If info.Types.TryGetValue(column, type) Then Return type
            Next
            For Each info In con.Schema().Values
                If info.Types.TryGetValue(column, type) Then Return type
            Next
            Return Nothing
        End Function

#End Region

#Region "Values"

        ''' <summary>
        ''' A value in the form a column of the declared type stores: bit 1/0, integers, decimals, dates as
        ''' yyyy-MM-dd HH:mm:ss text, text. Converts as SQL Server does ('' is 0 for numbers and 1900-01-01 for dates);
        ''' what does not convert fails, with the OLE DB code of a bad date for parameters.
        ''' </summary>
        Public Function ToColumnValue(value As Object, type As String, isParameter As Boolean) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
            Dim low As String = If(type, "").ToLowerInvariant()
            Dim size As Integer = 0
            Dim paren As Integer = low.IndexOf("("c)
            If paren > 0 Then
                Integer.TryParse(low.Substring(paren + 1).TrimEnd(")"c).Split(","c)(0), size)
                low = low.Substring(0, paren).Trim()
            End If
            Dim text As String = TryCast(value, String)
            Select Case low
                Case "bit", "boolean", "yesno"
                    If TypeOf value Is Boolean Then Return If(CBool(value), 1L, 0L)
                    If text IsNot Nothing Then
                        text = text.Trim()
                        If text.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
                        If text.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse text = "" Then Return 0L
                    End If
                    Return If(ToNumber(value, type) <> 0D, 1L, 0L)
                Case "int", "integer", "bigint", "smallint", "tinyint", "long"
                    If TypeOf value Is Boolean Then Return If(CBool(value), 1L, 0L)
                    ' Text goes through ToNumber and is truncated, so '1.5' becomes 1, where SQL
                    ' Server fails to convert '1.5' to int. There is no range check either, so a
                    ' value beyond the declared type's range is kept as a Long instead of raising
                    ' SQL Server's arithmetic overflow.
                    Return CLng(Math.Truncate(ToNumber(value, type)))
                Case "money", "decimal", "numeric", "smallmoney", "currency"
                    If TypeOf value Is Boolean Then Return If(CBool(value), 1D, 0D)
                    ' Nothing rounds to the scale of the type. Money keeps four decimal places on
                    ' SQL Server, so 1.23456 is stored there as 1.2346 but passed on unchanged
                    ' here.
                    Return ToNumber(value, type)
                Case "float", "real", "double"
                    If TypeOf value Is Boolean Then Return If(CBool(value), 1.0, 0.0)
                    Return CDbl(ToNumber(value, type))
                Case "datetime", "date", "smalldatetime", "datetime2"
                    ' The seconds-only stored format drops fractions of a second. SQL Server's
                    ' datetime keeps them to about three milliseconds and datetime2 to a hundred
                    ' nanoseconds.
                    If TypeOf value Is DateTime Then Return CDate(value).ToString(StoredDate, Inv)
                    If text IsNot Nothing Then
                        If text.Trim() = "" Then Return New DateTime(1900, 1, 1).ToString(StoredDate, Inv)
                        Dim d As DateTime
                        If DateTime.TryParseExact(text, SqlDates, Inv, DateTimeStyles.AllowWhiteSpaces, d) OrElse DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, d) OrElse DateTime.TryParse(text, Inv, DateTimeStyles.None, d) Then
                            Return d.ToString(StoredDate, Inv)
                        End If
                        If isParameter Then Throw New StandInError("Invalid character value for cast specification.", DB_E_ERRORSOCCURRED)
                        Throw New StandInError("Conversion failed when converting date and/or time from character string.", DB_E_CANTCONVERTVALUE)
                    End If
                    Return value
                Case Else
                    If TypeOf value Is DateTime Then Return CDate(value).ToString(StoredDate, Inv)
                    If low.Contains("char") OrElse low.Contains("text") Then
                        Dim s As String = If(text, Convert.ToString(value, Inv))
                        If size > 0 AndAlso s.Length > size Then Throw New StandInError("String or binary data would be truncated.", DB_E_INTEGRITYVIOLATION)
                        Return s
                    End If
                    If TypeOf value Is Boolean Then Return If(CBool(value), 1L, 0L)
                    Return value
            End Select
        End Function

        Private Function ToNumber(value As Object, type As String) As Decimal
            Dim text As String = TryCast(value, String)
            If text Is Nothing Then Return Convert.ToDecimal(value, Inv)
            text = text.Trim()
            If text = "" Then Return 0D
            Dim d As Decimal
            If Decimal.TryParse(text, NumberStyles.Number Or NumberStyles.AllowExponent, Inv, d) Then Return d
            Throw New StandInError("Conversion failed when converting the value '" & text & "' to data type " & type & ".", DB_E_CANTCONVERTVALUE)
        End Function

        Private Function Literal(value As Object) As String
            If IsDBNull(value) Then Return "NULL"
            If TypeOf value Is String Then Return "'" & CStr(value).Replace("'", "''") & "'"
            Return Convert.ToString(value, Inv)
        End Function

        ''' <summary>
        ''' The rows of a query as a DataTable with SQL Server's CLR types: declared columns by their type (an
        ''' INTEGER identity key as Int32), computed ones from their values (whole numbers as Int32, DATEADD
        ''' results as DateTime). Repeated names get 1, 2... as a DataAdapter gives them.
        ''' </summary>
        Friend Function Materialize(r As SqliteDataReader, dateAliases As HashSet(Of String), textAliases As HashSet(Of String)) As DataTable
            Dim n As Integer = r.FieldCount
            Dim declared(n - 1) As Boolean
            Dim types(n - 1) As Type
            For i As Integer = 0 To n - 1
                Dim decl As String = If(r.GetDataTypeName(i), "")
                declared(i) = decl <> ""
                If decl.Equals("INTEGER", StringComparison.OrdinalIgnoreCase) Then
                    types(i) = GetType(Integer)
                ElseIf declared(i) Then
                    types(i) = r.GetFieldType(i)
                End If
            Next
            Dim rows As New List(Of Object())
            While r.Read()
                Dim values(n - 1) As Object
                For i As Integer = 0 To n - 1
                    values(i) = r.GetValue(i)
                    If types(i) Is GetType(Integer) AndAlso TypeOf values(i) Is Long Then values(i) = CInt(values(i))
                Next
                rows.Add(values)
            End While
            Dim t As New DataTable()
            For i As Integer = 0 To n - 1
                Dim name As String = r.GetName(i)
                If Not declared(i) Then types(i) = If(textAliases.Contains(name), GetType(String), ComputedType(rows, i, dateAliases.Contains(name), r.GetFieldType(i)))
                Dim unique As String = name
                Dim k As Integer = 0
                While t.Columns.Contains(unique)
                    k += 1
                    unique = name & k
                End While
                t.Columns.Add(unique, types(i))
            Next
            t.BeginLoadData()
            For Each values As Object() In rows
                For i As Integer = 0 To n - 1
                    If Not declared(i) AndAlso Not IsDBNull(values(i)) AndAlso values(i).GetType() IsNot types(i) Then
                        values(i) = If(types(i) Is GetType(DateTime), DateTime.Parse(CStr(values(i)), Inv), Convert.ChangeType(values(i), types(i), Inv))
                    End If
                Next
                t.Rows.Add(values)
            Next
            t.EndLoadData()
            t.AcceptChanges()
            Return t
        End Function

        Private Function ComputedType(rows As List(Of Object()), i As Integer, isDate As Boolean, readerType As Type) As Type
            If isDate Then Return GetType(DateTime)
            Dim hasLong, hasDouble, hasNumericText, hasText, hasOther As Boolean
            Dim fitsInt As Boolean = True
            For Each values As Object() In rows
                Dim v As Object = values(i)
                Dim x As Long
                If IsDBNull(v) Then
                ElseIf TypeOf v Is Long Then
                    hasLong = True
                    x = CLng(v)
                ElseIf TypeOf v Is Double Then
                    hasDouble = True
                ElseIf TypeOf v Is String AndAlso Long.TryParse(CStr(v), x) Then
                    hasNumericText = True
                ElseIf TypeOf v Is String Then
                    hasText = True
                Else
                    hasOther = True
                End If
                If x > Integer.MaxValue OrElse x < Integer.MinValue Then fitsInt = False
            Next
            ' SQL Server gives a CASE of numbers and number texts the number type (CASE WHEN x = '' THEN 999999 ELSE x END).
            If hasOther Then Return readerType
            If hasText OrElse (hasNumericText AndAlso Not hasLong) Then Return GetType(String)
            If hasDouble Then Return GetType(Double)
            If hasLong OrElse readerType Is Nothing OrElse readerType Is GetType(Long) OrElse readerType Is GetType(Object) Then
                Return If(fitsInt, GetType(Integer), GetType(Long))
            End If
            Return readerType
        End Function

#End Region

    End Module

End Namespace
