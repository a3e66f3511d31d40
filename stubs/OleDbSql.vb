' A stand-in for System.Data.OleDb (the Jet 4.0 and sqloledb providers), written for this program, that
' hands the SQL on to SQLite through Mono.Data.Sqlite. This file holds the part that turns the Jet SQL the
' program sends into SQL that SQLite reads with the same meaning, and the value rules on both sides:
' - dates are stored as ISO text, 'yyyy-MM-dd' at midnight and 'yyyy-MM-dd HH:mm:ss' otherwise; US date texts
'   ('M/d/yyyy', 'MM/dd/yyyy', with or without a time of day, and #..# literals) in literals and parameters
'   are turned into that form, so BETWEEN, <, = and ORDER BY on dates work as in Jet; a text stored into or
'   compared with a column declared as text (INSERT column list, SET col =, col = / < / > / <> / LIKE /
'   BETWEEN / IN) stays as written, as Jet keeps it (the declared types come from the file, see ColumnTypes);
' - ? and @name markers are bound by position, whatever the parameters are called;
' - TOP n, DELETE *, a negative number pasted after a minus sign ("--12"), the nested JOIN ... ON ... ON ...
'   form, & (concatenation) and True/False are rewritten; ALTER TABLE ... ALTER COLUMN is accepted and ignored;
' - CREATE TABLE and ALTER TABLE ... ADD get Jet's types under the names the shipped schema uses
'   (TEXT(n) COLLATE NOCASE, MEMO, DATETIME, DOUBLE, LONG, SHORT, DECIMAL(p,s), CURRENCY, BIT, LONGBINARY);
' - values read back get the .NET type Jet gives for the declared column type.
Namespace Global.System.Data.OleDb

    Friend NotInheritable Class OleDbJetSql

        Friend NotInheritable Class Statement
            Public Sql As String
            Public Markers As Integer
            Public NoOp As Boolean
            Public Ddl As Boolean
            Public KeepText As Boolean() ' per marker: a text that meets a text column is kept as written
        End Class

        ''' <summary>The declared column types of one database file's tables and views (read once, again after DDL).</summary>
        Friend NotInheritable Class ColumnTypes
            Private Shared lastStamp As Integer
            Friend ReadOnly Stamp As Integer = Threading.Interlocked.Increment(lastStamp)
            Friend ReadOnly Tables As New Dictionary(Of String, Dictionary(Of String, ColKind))(StringComparer.OrdinalIgnoreCase)

            Friend Shared Function Read(conn As Global.Mono.Data.Sqlite.SqliteConnection) As ColumnTypes
                Dim ct As New ColumnTypes()
                Dim names As New List(Of String)
                Using c As Global.Mono.Data.Sqlite.SqliteCommand = conn.CreateCommand()
                    c.CommandText = "SELECT name FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%'"
                    Using r As Global.Mono.Data.Sqlite.SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            names.Add(r.GetString(0))
                        End While
                    End Using
                End Using
                For Each nm As String In names
                    Dim cols As New Dictionary(Of String, ColKind)(StringComparer.OrdinalIgnoreCase)
                    Try
                        Using c As Global.Mono.Data.Sqlite.SqliteCommand = conn.CreateCommand()
                            c.CommandText = "PRAGMA table_info(""" & nm.Replace("""", """""") & """)"
                            Using r As Global.Mono.Data.Sqlite.SqliteDataReader = c.ExecuteReader()
                                While r.Read()
                                    Dim scale As Integer
                                    cols(Convert.ToString(r.GetValue(1))) = KindOf(Convert.ToString(r.GetValue(2)), scale)
                                End While
                            End Using
                        End Using
                    Catch ex As Global.Mono.Data.Sqlite.SqliteException
                        ' A view over a table that is gone: its columns stay unknown.
                    End Try
                    ct.Tables(nm) = cols
                Next
                Return ct
            End Function
        End Class

        Private Enum TokKind
            Space
            Str
            Brk
            Word
            Num
            Param
            Op
            Other
        End Enum

        Private NotInheritable Class Tok
            Public Kind As TokKind
            Public Text As String
            Public Sub New(k As TokKind, t As String)
                Kind = k
                Text = t
            End Sub
        End Class

        Private Shared ReadOnly Cache As New Dictionary(Of String, Statement)
        Private Shared ReadOnly CacheLock As New Object

        Friend Const ParamPrefix As String = "@oledb_p"

        ''' <summary>Jet SQL in, SQLite SQL out (cached, the program sends the same texts again and again).</summary>
        Friend Shared Function Translate(sql As String, cols As ColumnTypes) As Statement
            Dim st As Statement = Nothing
            Dim key As String = cols.Stamp.ToString(Globalization.CultureInfo.InvariantCulture) & ":" & sql
            SyncLock CacheLock
                If Cache.TryGetValue(key, st) Then Return st
            End SyncLock
            st = TranslateNew(sql, cols)
            SyncLock CacheLock
                If Cache.Count > 4000 Then Cache.Clear()
                Cache(key) = st
            End SyncLock
            Return st
        End Function

        Private Shared Function TranslateNew(sql As String, cols As ColumnTypes) As Statement
            Dim toks As List(Of Tok) = Tokenize(sql)
            Dim st As New Statement()

            ' Statement kind from its first words.
            Dim words As New List(Of String)
            For Each t As Tok In toks
                If t.Kind = TokKind.Word Then
                    words.Add(t.Text.ToUpperInvariant())
                    If words.Count = 5 Then Exit For
                ElseIf t.Kind <> TokKind.Space AndAlso t.Kind <> TokKind.Brk Then
                    If words.Count < 3 Then Exit For
                End If
            Next
            st.Ddl = words.Count >= 1 AndAlso (words(0) = "CREATE" OrElse words(0) = "ALTER" OrElse words(0) = "DROP")
            If words.Count >= 4 AndAlso words(0) = "ALTER" AndAlso words(1) = "TABLE" AndAlso words(3) = "ALTER" Then
                ' Jet changes the column's type; SQLite cannot, and the declared type stays.
                st.NoOp = True
                st.Sql = ""
                Return st
            End If

            ' Markers, literals, operators. A date text that meets a text column stays as written.
            Dim ctx As New ValueContext(toks, cols)
            Dim keep As New List(Of Boolean)
            Dim n As Integer = 0
            For i As Integer = 0 To toks.Count - 1
                Dim t As Tok = toks(i)
                Select Case t.Kind
                    Case TokKind.Param
                        keep.Add(ctx.MeetsText(i))
                        t.Text = ParamPrefix & n.ToString(Globalization.CultureInfo.InvariantCulture)
                        n += 1
                    Case TokKind.Str
                        Dim inner As String = t.Text.Substring(1, t.Text.Length - 2).Replace("''", "'")
                        Dim iso As String = UsDateToIso(inner)
                        If iso IsNot Nothing AndAlso Not ctx.MeetsText(i) Then t.Text = "'" & iso & "'"
                    Case TokKind.Op
                        ' Only & is rewritten among the operators. Jet's & treats Null as an empty
                        ' text, so 'a' & Null gives 'a', while SQLite's || gives NULL when either
                        ' side is NULL. SQLite divides two integers as integers, so 7 / 2 gives 3
                        ' where Jet gives 3.5. Jet's \ and MOD go to SQLite unchanged, and SQLite
                        ' has neither operator.
                        If t.Text = "&" Then t.Text = "||"
                    Case TokKind.Word
                        Dim u As String = t.Text.ToUpperInvariant()
                        If (u = "TRUE" OrElse u = "FALSE") AndAlso Not PrevIs(toks, i, ".") AndAlso Not NextIs(toks, i, ".") AndAlso Not NextIs(toks, i, "(") Then
                            t.Text = If(u = "TRUE", "-1", "0")
                        End If
                End Select
            Next
            st.Markers = n
            st.KeepText = keep.ToArray()

            If words.Count >= 1 AndAlso words(0) = "DELETE" Then DropDeleteStar(toks)
            FixTop(toks)
            FixNestedJoins(toks)
            If words.Count >= 2 AndAlso words(0) = "CREATE" AndAlso words(1) = "VIEW" Then AliasViewColumns(toks)
            If words.Count >= 2 AndAlso words(0) = "CREATE" AndAlso words(1) = "TABLE" Then
                FixCreateTable(toks)
            ElseIf words.Count >= 4 AndAlso words(0) = "ALTER" AndAlso words(1) = "TABLE" AndAlso words(3) = "ADD" Then
                FixAlterAdd(toks)
            End If

            Dim sb As New Text.StringBuilder()
            Dim prev As String = ""
            For Each t As Tok In toks
                ' "--" and "/*" would start comments in SQLite; Jet has none.
                If (prev = "-" AndAlso t.Text.StartsWith("-")) OrElse (prev = "/" AndAlso t.Text.StartsWith("*")) Then sb.Append(" "c)
                sb.Append(t.Text)
                If t.Text.Length > 0 Then prev = t.Text.Substring(t.Text.Length - 1)
            Next
            st.Sql = sb.ToString()
            Return st
        End Function

        Private Shared Function Tokenize(s As String) As List(Of Tok)
            Dim toks As New List(Of Tok)
            Dim i As Integer = 0
            Dim n As Integer = s.Length
            While i < n
                Dim c As Char = s(i)
                Dim j As Integer = i + 1
                If Char.IsWhiteSpace(c) Then
                    While j < n AndAlso Char.IsWhiteSpace(s(j))
                        j += 1
                    End While
                    toks.Add(New Tok(TokKind.Space, s.Substring(i, j - i)))
                ElseIf c = "'"c OrElse c = """"c Then
                    While j < n
                        If s(j) = c Then
                            If j + 1 < n AndAlso s(j + 1) = c Then
                                j += 2
                                Continue While
                            End If
                            j += 1
                            Exit While
                        End If
                        j += 1
                    End While
                    Dim txt As String = s.Substring(i, j - i)
                    If c = "'"c AndAlso txt.Length >= 2 AndAlso txt.EndsWith("'") Then
                        toks.Add(New Tok(TokKind.Str, txt))
                    Else
                        toks.Add(New Tok(TokKind.Other, txt))
                    End If
                ElseIf c = "["c Then
                    While j < n AndAlso s(j) <> "]"c
                        j += 1
                    End While
                    If j < n Then j += 1
                    toks.Add(New Tok(TokKind.Brk, s.Substring(i, j - i)))
                ElseIf c = "#"c Then
                    Dim k As Integer = s.IndexOf("#"c, i + 1)
                    Dim iso As String = Nothing
                    If k > i + 1 AndAlso k - i < 40 Then
                        Dim d As DateTime
                        If TryParseDate(s.Substring(i + 1, k - i - 1), d) Then iso = IsoText(d)
                    End If
                    If iso IsNot Nothing Then
                        toks.Add(New Tok(TokKind.Str, "'" & iso & "'"))
                        j = k + 1
                    Else
                        toks.Add(New Tok(TokKind.Op, "#"))
                    End If
                ElseIf c = "?"c Then
                    toks.Add(New Tok(TokKind.Param, "?"))
                ElseIf c = "@"c AndAlso j < n AndAlso (Char.IsLetter(s(j)) OrElse s(j) = "_"c) Then
                    While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c)
                        j += 1
                    End While
                    toks.Add(New Tok(TokKind.Param, s.Substring(i, j - i)))
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "$"c)
                        j += 1
                    End While
                    toks.Add(New Tok(TokKind.Word, s.Substring(i, j - i)))
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < n AndAlso Char.IsDigit(s(j))) Then
                    While j < n AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                        j += 1
                    End While
                    If j < n AndAlso (s(j) = "e"c OrElse s(j) = "E"c) Then
                        Dim k As Integer = j + 1
                        If k < n AndAlso (s(k) = "+"c OrElse s(k) = "-"c) Then k += 1
                        If k < n AndAlso Char.IsDigit(s(k)) Then
                            j = k
                            While j < n AndAlso Char.IsDigit(s(j))
                                j += 1
                            End While
                        End If
                    End If
                    toks.Add(New Tok(TokKind.Num, s.Substring(i, j - i)))
                Else
                    If j < n Then
                        Dim two As String = s.Substring(i, 2)
                        If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "||" Then j = i + 2
                    End If
                    toks.Add(New Tok(TokKind.Op, s.Substring(i, j - i)))
                End If
                i = j
            End While
            Return toks
        End Function

        Private Shared Function NextSolid(toks As List(Of Tok), i As Integer) As Integer
            Dim j As Integer = i + 1
            While j < toks.Count AndAlso toks(j).Kind = TokKind.Space
                j += 1
            End While
            Return j
        End Function

        Private Shared Function PrevIs(toks As List(Of Tok), i As Integer, text As String) As Boolean
            Dim j As Integer = i - 1
            While j >= 0 AndAlso toks(j).Kind = TokKind.Space
                j -= 1
            End While
            Return j >= 0 AndAlso toks(j).Text = text
        End Function

        Private Shared Function NextIs(toks As List(Of Tok), i As Integer, text As String) As Boolean
            Dim j As Integer = NextSolid(toks, i)
            Return j < toks.Count AndAlso toks(j).Text = text
        End Function

        Private Shared Function IsWord(t As Tok, ParamArray names() As String) As Boolean
            If t.Kind <> TokKind.Word Then Return False
            For Each nm As String In names
                If String.Equals(t.Text, nm, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Private Shared Function PrevSolid(toks As List(Of Tok), i As Integer) As Integer
            Dim j As Integer = i - 1
            While j >= 0 AndAlso toks(j).Kind = TokKind.Space
                j -= 1
            End While
            Return j
        End Function

        ' Where a value (a literal or a marker) goes: the column it is stored into (INSERT column list, SET col =)
        ' or compared with (col = / < / > / <= / >= / <> / LIKE / BETWEEN .. AND .., IN (..), either side), and
        ' whether that column is declared as text in the tables the statement names.
        Private NotInheritable Class ValueContext
            Private ReadOnly toks As List(Of Tok)
            Private ReadOnly cols As ColumnTypes
            Private ReadOnly aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Private ReadOnly tables As New List(Of String)
            Private ReadOnly insertCols As New Dictionary(Of Integer, String)
            Private insertTable As String

            Private Shared ReadOnly Compare As String() = {"=", "<", ">", "<=", ">=", "<>", "!="}
            Private Shared ReadOnly Keywords As String() = {"WHERE", "ON", "SET", "VALUES", "SELECT", "INNER", "LEFT", "RIGHT", "OUTER", "FULL", "CROSS",
                "JOIN", "NATURAL", "GROUP", "ORDER", "HAVING", "UNION", "LIMIT", "AS", "AND", "OR", "NOT", "IN", "IS", "NULL", "LIKE", "BETWEEN"}

            Public Sub New(toks As List(Of Tok), cols As ColumnTypes)
                Me.toks = toks
                Me.cols = cols
                ' The tables after FROM, JOIN, INTO and UPDATE (and a FROM list's commas), with their aliases.
                For i As Integer = 0 To toks.Count - 1
                    If Not IsWord(toks(i), "FROM", "JOIN", "INTO", "UPDATE") Then Continue For
                    Dim j As Integer = i
                    Do
                        j = NextSolid(toks, j)
                        While j < toks.Count AndAlso toks(j).Text = "("
                            j = NextSolid(toks, j)
                        End While
                        If j >= toks.Count OrElse Not IsName(toks(j)) Then Exit Do
                        Dim table As String = Unbracket(toks(j))
                        tables.Add(table)
                        If IsWord(toks(i), "INTO") AndAlso insertTable Is Nothing Then insertTable = table
                        j = NextSolid(toks, j)
                        If j < toks.Count AndAlso IsWord(toks(j), "AS") Then j = NextSolid(toks, j)
                        If j < toks.Count AndAlso IsName(toks(j)) Then
                            aliases(Unbracket(toks(j))) = table
                            j = NextSolid(toks, j)
                        End If
                    Loop While j < toks.Count AndAlso toks(j).Text = ","
                Next
                ' INSERT INTO t (c1, c2, ..) VALUES (v1, v2, ..): a value that is a single token goes into its column.
                Dim first As Integer = NextSolid(toks, -1)
                If insertTable Is Nothing OrElse first >= toks.Count OrElse Not IsWord(toks(first), "INSERT") Then Return
                Dim into As Integer = first
                While into < toks.Count AndAlso Not IsWord(toks(into), "INTO")
                    into += 1
                End While
                Dim close As Integer
                Dim names As List(Of List(Of Integer)) = Items(NextSolid(toks, NextSolid(toks, into)), close)
                If names Is Nothing Then Return
                Dim v As Integer = NextSolid(toks, close)
                If v >= toks.Count OrElse Not IsWord(toks(v), "VALUES") Then Return
                Dim values As List(Of List(Of Integer)) = Items(NextSolid(toks, v), close)
                If values Is Nothing OrElse values.Count <> names.Count Then Return
                For k As Integer = 0 To values.Count - 1
                    If values(k).Count = 1 AndAlso names(k).Count = 1 Then insertCols(values(k)(0)) = Unbracket(toks(names(k)(0)))
                Next
            End Sub

            ' The solid tokens of each item of the list in parentheses opened at toks(open); close: its ")".
            Private Function Items(open As Integer, ByRef close As Integer) As List(Of List(Of Integer))
                If open >= toks.Count OrElse toks(open).Text <> "(" Then Return Nothing
                Dim list As New List(Of List(Of Integer)) From {New List(Of Integer)}
                Dim depth As Integer = 0
                For k As Integer = open + 1 To toks.Count - 1
                    Dim tx As String = toks(k).Text
                    If tx = "(" Then depth += 1
                    If tx = ")" Then
                        If depth = 0 Then
                            close = k
                            Return list
                        End If
                        depth -= 1
                    End If
                    If depth = 0 AndAlso tx = "," Then
                        list.Add(New List(Of Integer))
                    ElseIf toks(k).Kind <> TokKind.Space Then
                        list(list.Count - 1).Add(k)
                    End If
                Next
                Return Nothing
            End Function

            ''' <summary>True when the value at toks(i) is stored into or compared with a column declared as text.</summary>
            Friend Function MeetsText(i As Integer) As Boolean
                If cols Is Nothing Then Return False
                Dim col As String = Nothing
                If insertCols.TryGetValue(i, col) Then Return IsText(insertTable, col)
                Dim nx As Integer = NextSolid(toks, i)
                If nx < toks.Count AndAlso IsArith(toks(nx)) Then Return False
                Dim p As Integer = PrevSolid(toks, i)
                If p < 0 Then Return False
                Dim at As Integer = -1
                If Array.IndexOf(Compare, toks(p).Text) >= 0 OrElse IsWord(toks(p), "LIKE", "BETWEEN") Then
                    at = p
                ElseIf IsWord(toks(p), "AND") Then
                    Dim b As Integer = PrevSolid(toks, PrevSolid(toks, p))
                    If b >= 0 AndAlso IsWord(toks(b), "BETWEEN") Then at = b
                ElseIf toks(p).Text = "(" OrElse toks(p).Text = "," Then
                    ' IN (a, b, ..): back to the list's "(".
                    Dim depth As Integer = 0
                    Dim k As Integer = p
                    While k >= 0
                        If toks(k).Text = ")" Then depth += 1
                        If toks(k).Text = "(" Then
                            If depth = 0 Then Exit While
                            depth -= 1
                        End If
                        k -= 1
                    End While
                    If k > 0 AndAlso PrevSolid(toks, k) >= 0 AndAlso IsWord(toks(PrevSolid(toks, k)), "IN") Then at = PrevSolid(toks, k)
                End If
                If at >= 0 Then Return ColumnIsText(PrevSolid(toks, at), -1)
                ' The other way round: value op column.
                If nx < toks.Count AndAlso Array.IndexOf(Compare, toks(nx).Text) >= 0 Then Return ColumnIsText(NextSolid(toks, nx), 1)
                Return False
            End Function

            ' The column [q.]name that ends (dir -1) or starts (dir 1) at toks(c): is it declared as text?
            Private Function ColumnIsText(c As Integer, dir As Integer) As Boolean
                If c < 0 OrElse c >= toks.Count OrElse Not IsName(toks(c)) Then Return False
                Dim first As Integer = c, last As Integer = c
                If dir < 0 Then
                    Dim d As Integer = PrevSolid(toks, c)
                    If d >= 0 AndAlso toks(d).Text = "." Then first = PrevSolid(toks, d)
                Else
                    Dim d As Integer = NextSolid(toks, c)
                    If d < toks.Count AndAlso toks(d).Text = "." Then last = NextSolid(toks, d)
                End If
                If first < 0 OrElse last >= toks.Count OrElse Not IsName(toks(first)) OrElse Not IsName(toks(last)) Then Return False
                ' A part of an expression or a function call is no column.
                Dim before As Integer = PrevSolid(toks, first), after As Integer = NextSolid(toks, last)
                If before >= 0 AndAlso IsArith(toks(before)) Then Return False
                If after < toks.Count AndAlso (IsArith(toks(after)) OrElse toks(after).Text = "(") Then Return False
                Dim name As String = Unbracket(toks(last))
                If first < last Then Return IsText(Unbracket(toks(first)), name)
                Dim found As Boolean = False
                For Each tb As String In tables
                    Dim kinds As Dictionary(Of String, ColKind) = Nothing
                    Dim k As ColKind
                    If cols.Tables.TryGetValue(tb, kinds) AndAlso kinds.TryGetValue(name, k) Then
                        If k <> ColKind.Text Then Return False
                        found = True
                    End If
                Next
                Return found
            End Function

            Private Function IsText(table As String, col As String) As Boolean
                Dim tb As String = Nothing
                If Not aliases.TryGetValue(table, tb) Then tb = table
                Dim kinds As Dictionary(Of String, ColKind) = Nothing
                Dim k As ColKind
                Return cols.Tables.TryGetValue(tb, kinds) AndAlso kinds.TryGetValue(col, k) AndAlso k = ColKind.Text
            End Function

            Private Shared Function IsName(t As Tok) As Boolean
                Return (t.Kind = TokKind.Word OrElse t.Kind = TokKind.Brk) AndAlso Not IsWord(t, Keywords)
            End Function

            Private Shared Function IsArith(t As Tok) As Boolean
                If t.Kind = TokKind.Op Then Return t.Text = "+" OrElse t.Text = "-" OrElse t.Text = "*" OrElse t.Text = "/" OrElse t.Text = "\" OrElse t.Text = "&" OrElse t.Text = "||"
                Return IsWord(t, "MOD")
            End Function

            Private Shared Function Unbracket(t As Tok) As String
                If t.Kind = TokKind.Brk AndAlso t.Text.Length >= 2 Then Return t.Text.Substring(1, t.Text.Length - 2)
                Return t.Text
            End Function
        End Class

        ' DELETE * FROM t  /  DELETE t.* FROM t
        Private Shared Sub DropDeleteStar(toks As List(Of Tok))
            Dim i As Integer = NextSolid(toks, -1)
            If i >= toks.Count OrElse Not IsWord(toks(i), "DELETE") Then Return
            Dim j As Integer = NextSolid(toks, i)
            Dim k As Integer = j
            If j < toks.Count AndAlso (toks(j).Kind = TokKind.Word OrElse toks(j).Kind = TokKind.Brk) AndAlso Not IsWord(toks(j), "FROM") Then
                Dim d As Integer = NextSolid(toks, j)
                If d < toks.Count AndAlso toks(d).Text = "." Then
                    k = NextSolid(toks, d)
                Else
                    Return
                End If
            End If
            If k < toks.Count AndAlso toks(k).Text = "*" Then
                Dim f As Integer = NextSolid(toks, k)
                If f < toks.Count AndAlso IsWord(toks(f), "FROM") Then
                    For x As Integer = j To k
                        toks(x).Text = ""
                    Next
                End If
            End If
        End Sub

        ' SELECT [DISTINCT] TOP n ...  ->  SELECT [DISTINCT] ... LIMIT n (outermost SELECT only)
        Private Shared Sub FixTop(toks As List(Of Tok))
            Dim depth As Integer = 0
            For i As Integer = 0 To toks.Count - 1
                Dim t As Tok = toks(i)
                If t.Text = "(" Then depth += 1
                If t.Text = ")" Then depth -= 1
                If depth = 0 AndAlso IsWord(t, "SELECT") Then
                    Dim j As Integer = NextSolid(toks, i)
                    If j < toks.Count AndAlso IsWord(toks(j), "DISTINCT", "ALL", "DISTINCTROW") Then
                        If IsWord(toks(j), "DISTINCTROW") Then toks(j).Text = "DISTINCT"
                        j = NextSolid(toks, j)
                    End If
                    If j < toks.Count AndAlso IsWord(toks(j), "TOP") Then
                        Dim k As Integer = NextSolid(toks, j)
                        If k < toks.Count AndAlso toks(k).Kind = TokKind.Num Then
                            Dim count As String = toks(k).Text
                            toks(j).Text = ""
                            toks(k).Text = ""
                            Dim last As Integer = toks.Count - 1
                            While last >= 0 AndAlso (toks(last).Kind = TokKind.Space OrElse toks(last).Text = ";")
                                toks(last).Text = ""
                                last -= 1
                            End While
                            ' LIMIT n gives exactly n rows. Jet's TOP n with ORDER BY also returns
                            ' every row tied with the n-th. Only the first SELECT outside
                            ' parentheses is rewritten, so a TOP in a subquery reaches SQLite as
                            ' written, and SQLite has no TOP.
                            toks.Add(New Tok(TokKind.Other, " LIMIT " & count))
                        End If
                    End If
                    Return
                End If
            Next
        End Sub

        Private Shared ReadOnly JoinWords As String() = {"LEFT", "RIGHT", "INNER", "OUTER", "FULL", "CROSS", "JOIN", "NATURAL"}
        Private Shared ReadOnly ClauseEnd As String() = {"WHERE", "GROUP", "ORDER", "HAVING", "UNION", "LIMIT"}

        ' SQL Server's "A JOIN B JOIN C ON c1 ON c2" (the ON clauses nested) becomes "A JOIN (B JOIN C ON c1) ON c2".
        Private Shared Sub FixNestedJoins(toks As List(Of Tok))
            ' Handle every FROM, last first, so earlier indexes stay valid.
            Dim froms As New List(Of Integer)
            For i As Integer = 0 To toks.Count - 1
                If IsWord(toks(i), "FROM") Then froms.Add(i)
            Next
            For f As Integer = froms.Count - 1 To 0 Step -1
                Dim start As Integer = froms(f) + 1
                Dim depth As Integer = 0
                Dim e As Integer = start
                While e < toks.Count
                    Dim t As Tok = toks(e)
                    If t.Text = "(" Then
                        depth += 1
                    ElseIf t.Text = ")" Then
                        If depth = 0 Then Exit While
                        depth -= 1
                    ElseIf depth = 0 AndAlso (IsWord(t, ClauseEnd) OrElse t.Text = ";") Then
                        Exit While
                    End If
                    e += 1
                End While
                ' e = first token after the FROM clause
                Dim elems As List(Of JoinElem) = SplitFrom(toks, start, e)
                If elems Is Nothing OrElse Not IsNested(elems) Then Continue For
                Dim pos As Integer = 0
                Dim sb As New Text.StringBuilder()
                While pos < elems.Count
                    If elems(pos).Kind = 3 Then
                        sb.Append(", ")
                        pos += 1
                    Else
                        sb.Append(ParseJoin(elems, pos))
                    End If
                End While
                Dim trailing As Boolean = e > start AndAlso toks(e - 1).Kind = TokKind.Space
                toks.RemoveRange(start, e - start)
                toks.Insert(start, New Tok(TokKind.Other, " " & sb.ToString() & If(trailing OrElse e < toks.Count, " ", "")))
            Next
        End Sub

        Private NotInheritable Class JoinElem
            Public Kind As Integer ' 0 source, 1 join operator, 2 ON condition, 3 comma
            Public Text As String
        End Class

        Private Shared Function SplitFrom(toks As List(Of Tok), start As Integer, e As Integer) As List(Of JoinElem)
            Dim elems As New List(Of JoinElem)
            Dim cur As JoinElem = Nothing
            Dim depth As Integer = 0
            For i As Integer = start To e - 1
                Dim t As Tok = toks(i)
                If depth = 0 Then
                    If IsWord(t, JoinWords) Then
                        If cur Is Nothing OrElse cur.Kind <> 1 Then
                            cur = New JoinElem With {.Kind = 1, .Text = ""}
                            elems.Add(cur)
                        End If
                        cur.Text &= If(cur.Text = "", "", " ") & t.Text
                        Continue For
                    ElseIf IsWord(t, "ON") Then
                        cur = New JoinElem With {.Kind = 2, .Text = ""}
                        elems.Add(cur)
                        Continue For
                    ElseIf t.Text = "," AndAlso (cur Is Nothing OrElse cur.Kind <> 2) Then
                        elems.Add(New JoinElem With {.Kind = 3, .Text = ","})
                        cur = Nothing
                        Continue For
                    End If
                End If
                If t.Text = "(" Then depth += 1
                If t.Text = ")" Then depth -= 1
                If cur Is Nothing OrElse cur.Kind = 1 Then
                    If t.Kind = TokKind.Space AndAlso cur IsNot Nothing Then Continue For
                    If t.Kind = TokKind.Space AndAlso cur Is Nothing Then Continue For
                    cur = New JoinElem With {.Kind = 0, .Text = ""}
                    elems.Add(cur)
                End If
                cur.Text &= t.Text
            Next
            For Each el As JoinElem In elems
                el.Text = el.Text.Trim()
            Next
            Return elems
        End Function

        Private Shared Function IsNested(elems As List(Of JoinElem)) As Boolean
            Dim open As Integer = 0
            For Each el As JoinElem In elems
                If el.Kind = 1 Then
                    If open > 0 Then Return True
                    If el.Text.IndexOf("CROSS", StringComparison.OrdinalIgnoreCase) < 0 Then open += 1
                ElseIf el.Kind = 2 Then
                    open -= 1
                ElseIf el.Kind = 3 Then
                    open = 0
                End If
            Next
            Return False
        End Function

        Private Shared Function ParseJoin(elems As List(Of JoinElem), ByRef pos As Integer) As String
            Dim left As String = elems(pos).Text
            pos += 1
            While pos < elems.Count AndAlso elems(pos).Kind = 1
                Dim op As String = elems(pos).Text
                pos += 1
                Dim right As String = ParseRight(elems, pos)
                left = left & " " & op & " " & right
                If pos < elems.Count AndAlso elems(pos).Kind = 2 Then
                    left = left & " ON " & elems(pos).Text
                    pos += 1
                End If
            End While
            Return left
        End Function

        Private Shared Function ParseRight(elems As List(Of JoinElem), ByRef pos As Integer) As String
            If pos >= elems.Count Then Return ""
            Dim r As String = elems(pos).Text
            pos += 1
            If pos >= elems.Count OrElse elems(pos).Kind <> 1 Then Return r
            While pos < elems.Count AndAlso elems(pos).Kind = 1
                Dim op As String = elems(pos).Text
                pos += 1
                Dim rr As String = ParseRight(elems, pos)
                r = r & " " & op & " " & rr
                If pos < elems.Count AndAlso elems(pos).Kind = 2 Then
                    r = r & " ON " & elems(pos).Text
                    pos += 1
                End If
            End While
            Return "(" & r & ")"
        End Function

        ' CREATE VIEW v AS SELECT t.col, ...: each plain column reference gets its own name as an alias. Jet names a
        ' view's columns after the fields; SQLite, for a column read through a parenthesised RIGHT JOIN, would
        ' name it "col:1" when another table of that join has a column of the same name.
        Private Shared Sub AliasViewColumns(toks As List(Of Tok))
            Dim sel As Integer = -1
            For i As Integer = 0 To toks.Count - 1
                If IsWord(toks(i), "SELECT") Then
                    sel = i
                    Exit For
                End If
            Next
            If sel < 0 Then Return
            Dim depth As Integer = 0
            Dim itemStart As Integer = sel + 1
            If itemStart < toks.Count Then
                Dim j As Integer = NextSolid(toks, sel)
                If j < toks.Count AndAlso IsWord(toks(j), "DISTINCT", "ALL") Then itemStart = j + 1
            End If
            For i As Integer = itemStart To toks.Count - 1
                Dim t As Tok = toks(i)
                If t.Text = "(" Then depth += 1
                If t.Text = ")" Then depth -= 1
                Dim atEnd As Boolean = depth = 0 AndAlso IsWord(t, "FROM")
                If (depth = 0 AndAlso t.Text = ",") OrElse atEnd Then
                    AliasItem(toks, itemStart, i)
                    itemStart = i + 1
                End If
                If atEnd Then Exit For
            Next
        End Sub

        Private Shared Sub AliasItem(toks As List(Of Tok), a As Integer, b As Integer)
            Dim solid As New List(Of Integer)
            For i As Integer = a To b - 1
                If toks(i).Kind <> TokKind.Space AndAlso toks(i).Text <> "" Then solid.Add(i)
            Next
            If solid.Count = 0 OrElse solid.Count Mod 2 = 0 Then Return
            For k As Integer = 0 To solid.Count - 1
                Dim t As Tok = toks(solid(k))
                If k Mod 2 = 0 Then
                    If Not (t.Kind = TokKind.Word OrElse t.Kind = TokKind.Brk) OrElse IsWord(t, "AS") Then Return
                ElseIf t.Text <> "." Then
                    Return
                End If
            Next
            If solid.Count = 1 Then Return
            Dim last As Tok = toks(solid(solid.Count - 1))
            last.Text = last.Text & " AS " & last.Text
        End Sub

        ' CREATE TABLE t (col type, ...)
        Private Shared Sub FixCreateTable(toks As List(Of Tok))
            Dim open As Integer = -1
            For i As Integer = 0 To toks.Count - 1
                If toks(i).Text = "(" Then
                    open = i
                    Exit For
                End If
            Next
            If open < 0 Then Return
            Dim depth As Integer = 0
            Dim defStart As Integer = open + 1
            For i As Integer = open + 1 To toks.Count - 1
                Dim t As Tok = toks(i)
                If t.Text = "(" Then depth += 1
                If t.Text = ")" Then
                    If depth = 0 Then
                        FixColumnDef(toks, defStart, i)
                        Exit For
                    End If
                    depth -= 1
                End If
                If depth = 0 AndAlso t.Text = "," Then
                    FixColumnDef(toks, defStart, i)
                    defStart = i + 1
                End If
            Next
        End Sub

        ' ALTER TABLE t ADD [COLUMN] col type
        Private Shared Sub FixAlterAdd(toks As List(Of Tok))
            For i As Integer = 0 To toks.Count - 1
                If IsWord(toks(i), "ADD") Then
                    Dim j As Integer = NextSolid(toks, i)
                    If j < toks.Count AndAlso IsWord(toks(j), "COLUMN") Then
                        FixColumnDef(toks, j + 1, toks.Count)
                    Else
                        FixColumnDef(toks, i + 1, toks.Count)
                    End If
                    Return
                End If
            Next
        End Sub

        ' One column definition in toks(a .. b-1): name, type [ (args) ], rest.
        Private Shared Sub FixColumnDef(toks As List(Of Tok), a As Integer, b As Integer)
            Dim nameAt As Integer = NextSolid(toks, a - 1)
            If nameAt >= b Then Return
            If IsWord(toks(nameAt), "CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then Return
            Dim typeAt As Integer = NextSolid(toks, nameAt)
            If typeAt >= b OrElse toks(typeAt).Kind <> TokKind.Word Then Return
            Dim argsText As String = ""
            Dim lastType As Integer = typeAt
            Dim p As Integer = NextSolid(toks, typeAt)
            If p < b AndAlso toks(p).Text = "(" Then
                Dim q As Integer = p + 1
                While q < b AndAlso toks(q).Text <> ")"
                    argsText &= toks(q).Text
                    q += 1
                End While
                If q < b Then lastType = q
            End If
            Dim rest As New Text.StringBuilder()
            For x As Integer = lastType + 1 To b - 1
                rest.Append(toks(x).Text)
            Next
            Dim isText As Boolean
            Dim mapped As String = MapDdlType(toks(typeAt).Text, argsText.Replace(" ", ""), isText)
            If mapped Is Nothing Then Return
            Dim restText As String = rest.ToString()
            ' The shipped schema's own AutoNumber form (INTEGER PRIMARY KEY AUTOINCREMENT) stays as written.
            If restText.IndexOf("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase) >= 0 Then Return
            If mapped.Contains("PRIMARY KEY") Then
                restText = Text.RegularExpressions.Regex.Replace(restText, "\bPRIMARY\s+KEY\b", "", Text.RegularExpressions.RegexOptions.IgnoreCase)
            End If
            ' SQLite's NOCASE folds only the ASCII letters A to Z, so 'É' and 'é' still compare
            ' unequal and sort apart. Jet compares text without regard to case for accented
            ' letters too.
            If isText AndAlso restText.IndexOf("COLLATE", StringComparison.OrdinalIgnoreCase) < 0 Then mapped &= " COLLATE NOCASE"
            toks(typeAt).Text = mapped
            For x As Integer = typeAt + 1 To lastType
                toks(x).Text = ""
            Next
            If lastType + 1 < b Then
                For x As Integer = lastType + 1 To b - 1
                    toks(x).Text = ""
                Next
                toks(lastType + 1).Text = restText
            End If
        End Sub

        ''' <summary>A Jet DDL type to the declared type the shipped schema uses; Nothing keeps the text as written.</summary>
        Private Shared Function MapDdlType(word As String, args As String, ByRef isText As Boolean) As String
            isText = False
            Select Case word.ToUpperInvariant()
                Case "VARCHAR", "CHAR", "TEXT", "NVARCHAR", "NCHAR", "STRING", "CHARACTER", "ALPHANUMERIC"
                    isText = True
                    ' SQLite keeps the length only as part of the declared type name and stores
                    ' longer text in full, where Jet refuses a value longer than n.
                    Return "TEXT(" & If(args = "", "255", args) & ")"
                Case "MEMO", "LONGTEXT", "NTEXT", "LONGCHAR", "NOTE"
                    isText = True
                    Return "MEMO"
                Case "DATE", "DATETIME", "TIME", "SMALLDATETIME", "TIMESTAMP"
                    Return "DATETIME"
                Case "NUMERIC", "DECIMAL", "DEC"
                    If args = "" Then Return "DECIMAL(18,0)"
                    If Not args.Contains(",") Then Return "DECIMAL(" & args & ",0)"
                    Return "DECIMAL(" & args & ")"
                Case "NUMBER", "DOUBLE", "FLOAT", "FLOAT8", "IEEEDOUBLE"
                    Return "DOUBLE"
                Case "REAL", "SINGLE", "FLOAT4", "IEEESINGLE"
                    ' SQLite gives the declared type SINGLE numeric affinity and keeps a fraction
                    ' as an 8-byte double. The column therefore holds the value it was given, and
                    ' only ToJet rounds it to Single on reading. SQL comparisons and sums use the
                    ' unrounded value: 0.1 stays 0.1 in a WHERE here, while Jet's 4-byte field
                    ' holds 0.100000001490116.
                    Return "SINGLE"
                Case "INT", "INTEGER", "LONG", "INTEGER4", "INT4"
                    Return "LONG"
                Case "SMALLINT", "SHORT", "INTEGER2", "INT2"
                    Return "SHORT"
                Case "TINYINT", "BYTE", "INTEGER1"
                    Return "BYTE"
                Case "BIT", "YESNO", "LOGICAL", "LOGICAL1", "BOOLEAN"
                    Return "BIT"
                Case "MONEY", "CURRENCY"
                    Return "CURRENCY"
                Case "COUNTER", "AUTOINCREMENT", "IDENTITY"
                    ' SQLite accepts AUTOINCREMENT only on the table's INTEGER PRIMARY KEY and
                    ' allows one primary key per table. A COUNTER column here therefore becomes
                    ' the key, and a PRIMARY KEY written after it is removed further down. Jet
                    ' lets a COUNTER be a plain column beside a key on another field, and SQLite
                    ' refuses that table.
                    Return "INTEGER PRIMARY KEY AUTOINCREMENT"
                Case "IMAGE", "LONGBINARY", "OLEOBJECT", "GENERAL", "BINARY", "VARBINARY"
                    Return "LONGBINARY"
            End Select
            Return Nothing
        End Function

        ' ---------------------------------------------------------------- dates

        Private Shared ReadOnly UsDateRx As New Text.RegularExpressions.Regex(
            "^\s*(\d{1,2})/(\d{1,2})/(\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2}))?\s*([AaPp][Mm])?)?\s*$")
        Private Shared ReadOnly IsoDateRx As New Text.RegularExpressions.Regex(
            "^\s*(\d{4})-(\d{1,2})-(\d{1,2})(?:[ T](\d{1,2}):(\d{2})(?::(\d{2})(?:\.\d+)?)?)?\s*$")
        Private Shared ReadOnly ExactIsoRx As New Text.RegularExpressions.Regex(
            "^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}:\d{2})?$")
        Private Shared ReadOnly UsCulture As New Globalization.CultureInfo("en-US")

        ''' <summary>The stored form of a date: 'yyyy-MM-dd' at midnight, else 'yyyy-MM-dd HH:mm:ss'.</summary>
        Friend Shared Function IsoText(d As DateTime) As String
            ' Dates go to SQLite as this text, where Jet stores a date as a number of days. Date
            ' arithmetic in SQL therefore differs: SQLite reads the text's leading number, so
            ' '2021-03-04' + 1 gives 2022 where Jet gives the next day.
            If d.TimeOfDay.Ticks = 0 Then Return d.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            Return d.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A US date text (M/d/yyyy or MM/dd/yyyy, maybe with a time) as ISO text; Nothing for any other text.</summary>
        Friend Shared Function UsDateToIso(s As String) As String
            If s Is Nothing OrElse s.Length < 8 OrElse s.Length > 30 OrElse s.IndexOf("/"c) < 0 Then Return Nothing
            Dim d As DateTime
            If TryParseUs(s, d) Then Return IsoText(d)
            Return Nothing
        End Function

        Private Shared Function TryParseUs(s As String, ByRef d As DateTime) As Boolean
            Dim m As Text.RegularExpressions.Match = UsDateRx.Match(s)
            If Not m.Success Then Return False
            Dim a As Integer = CInt(m.Groups(1).Value)
            Dim b As Integer = CInt(m.Groups(2).Value)
            Dim y As Integer = CInt(m.Groups(3).Value)
            ' Month first, as en-US reads it; a first number over 12 can only be the day (Jet does the same).
            Dim mo As Integer = a, dy As Integer = b
            If a > 12 AndAlso b <= 12 Then
                mo = b
                dy = a
            End If
            Return MakeDate(y, mo, dy, m.Groups(4).Value, m.Groups(5).Value, m.Groups(6).Value, m.Groups(7).Value, d)
        End Function

        Private Shared Function MakeDate(y As Integer, mo As Integer, dy As Integer, hh As String, mi As String, ss As String, ampm As String, ByRef d As DateTime) As Boolean
            If y < 1 OrElse mo < 1 OrElse mo > 12 OrElse dy < 1 OrElse dy > DateTime.DaysInMonth(y, mo) Then Return False
            Dim h As Integer = If(hh = "", 0, CInt(hh))
            Dim mm As Integer = If(mi = "", 0, CInt(mi))
            Dim sc As Integer = If(ss = "", 0, CInt(ss))
            If ampm <> "" Then
                If h < 1 OrElse h > 12 Then Return False
                Dim pm As Boolean = ampm.StartsWith("P", StringComparison.OrdinalIgnoreCase)
                If h = 12 Then h = 0
                If pm Then h += 12
            End If
            If h > 23 OrElse mm > 59 OrElse sc > 59 Then Return False
            d = New DateTime(y, mo, dy, h, mm, sc)
            Return True
        End Function

        ''' <summary>Reads a date the way Jet's DateValue/CDate would: ISO, US (M/d/yyyy), or any en-US date text.</summary>
        Friend Shared Function TryParseDate(s As String, ByRef d As DateTime) As Boolean
            If s Is Nothing Then Return False
            s = s.Trim()
            If s = "" Then Return False
            Dim m As Text.RegularExpressions.Match = IsoDateRx.Match(s)
            If m.Success Then
                Return MakeDate(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), CInt(m.Groups(3).Value), m.Groups(4).Value, m.Groups(5).Value, m.Groups(6).Value, "", d)
            End If
            If TryParseUs(s, d) Then Return True
            Dim digitsOnly As Boolean = True
            For Each ch As Char In s
                If Not (Char.IsDigit(ch) OrElse ch = "."c OrElse ch = "-"c) Then digitsOnly = False
            Next
            If digitsOnly Then Return False
            Return DateTime.TryParse(s, UsCulture, Globalization.DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        ' ---------------------------------------------------------------- parameter values

        ''' <summary>A parameter value as SQLite gets it (Jet's conversions: dates to ISO text, True as -1);
        ''' keepText: it meets a text column, where a date text stays as written.</summary>
        Friend Shared Function ParamValue(v As Object, keepText As Boolean) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is DateTime Then Return IsoText(CDate(v))
            If TypeOf v Is String AndAlso keepText Then Return v
            If TypeOf v Is String Then
                Dim iso As String = UsDateToIso(CStr(v))
                If iso IsNot Nothing Then Return iso
                Return v
            End If
            If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
            If TypeOf v Is Byte() Then Return v
            If TypeOf v Is Char Then Return CStr(v)
            If TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse
               TypeOf v Is UInteger OrElse TypeOf v Is UShort OrElse TypeOf v Is SByte Then Return Convert.ToInt64(v)
            ' Decimal and ULong go to SQLite as a Double, which holds about 15 to 17 significant
            ' digits, so 12345678901234567.89 is stored as 12345678901234568. Jet's DECIMAL keeps
            ' such a value exactly.
            If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal OrElse TypeOf v Is ULong Then Return Convert.ToDouble(v)
            If TypeOf v Is Guid Then Return v.ToString()
            Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
        End Function

        ' ---------------------------------------------------------------- values read back

        ''' <summary>What a declared column type reads back as.</summary>
        Friend Enum ColKind
            Natural
            Text
            DateTime
            DoubleNum
            SingleNum
            Int32Num
            Int16Num
            ByteNum
            DecimalNum
            Bool
            Bytes
        End Enum

        Friend Shared Function KindOf(declType As String, ByRef scale As Integer) As ColKind
            scale = -1
            If String.IsNullOrEmpty(declType) Then Return ColKind.Natural
            Dim s As String = declType.Trim().ToUpperInvariant()
            Dim cut As Integer = s.IndexOfAny(New Char() {"("c, " "c})
            Dim word As String = If(cut < 0, s, s.Substring(0, cut))
            Select Case word
                Case "TEXT", "VARCHAR", "CHAR", "NVARCHAR", "NCHAR", "MEMO", "LONGTEXT", "NTEXT", "STRING", "CLOB", "CHARACTER", "LONGCHAR", "NOTE"
                    Return ColKind.Text
                Case "DATETIME", "DATE", "TIME", "SMALLDATETIME", "TIMESTAMP"
                    Return ColKind.DateTime
                Case "DOUBLE", "FLOAT", "NUMBER", "FLOAT8", "IEEEDOUBLE"
                    Return ColKind.DoubleNum
                Case "REAL", "SINGLE", "FLOAT4", "IEEESINGLE"
                    Return ColKind.SingleNum
                Case "LONG", "INTEGER", "INT", "COUNTER", "AUTOINCREMENT", "INT4", "INTEGER4"
                    Return ColKind.Int32Num
                Case "SHORT", "SMALLINT", "INT2", "INTEGER2"
                    Return ColKind.Int16Num
                Case "BYTE", "TINYINT", "INTEGER1"
                    Return ColKind.ByteNum
                Case "DECIMAL", "NUMERIC", "DEC"
                    Dim p1 As Integer = s.IndexOf("("c), p2 As Integer = s.IndexOf(")"c), comma As Integer = s.IndexOf(","c)
                    If p1 >= 0 AndAlso comma > p1 AndAlso p2 > comma Then
                        Dim sc As Integer
                        If Integer.TryParse(s.Substring(comma + 1, p2 - comma - 1).Trim(), sc) AndAlso sc >= 0 AndAlso sc <= 28 Then scale = sc
                    ElseIf p1 >= 0 AndAlso p2 > p1 Then
                        scale = 0
                    End If
                    Return ColKind.DecimalNum
                ' KindOf leaves scale at -1 for CURRENCY, so ToJet gives back the stored value
                ' unrounded: 1.23456 stays 1.23456. Jet's Currency keeps four decimal places and
                ' would give 1.2346.
                Case "CURRENCY", "MONEY"
                    Return ColKind.DecimalNum
                Case "BIT", "YESNO", "BOOLEAN", "LOGICAL", "LOGICAL1"
                    Return ColKind.Bool
                Case "LONGBINARY", "BLOB", "IMAGE", "OLEOBJECT", "BINARY", "VARBINARY", "GENERAL"
                    Return ColKind.Bytes
            End Select
            Return ColKind.Natural
        End Function

        Friend Shared Function ClrType(k As ColKind) As Type
            Select Case k
                Case ColKind.Text : Return GetType(String)
                Case ColKind.DateTime : Return GetType(DateTime)
                Case ColKind.DoubleNum : Return GetType(Double)
                Case ColKind.SingleNum : Return GetType(Single)
                Case ColKind.Int32Num : Return GetType(Integer)
                Case ColKind.Int16Num : Return GetType(Short)
                Case ColKind.ByteNum : Return GetType(Byte)
                Case ColKind.DecimalNum : Return GetType(Decimal)
                Case ColKind.Bool : Return GetType(Boolean)
                Case ColKind.Bytes : Return GetType(Byte())
            End Select
            Return Nothing
        End Function

        ''' <summary>A value from SQLite turned into what Jet gives for the column's type.</summary>
        Friend Shared Function ToJet(raw As Object, k As ColKind, scale As Integer) As Object
            If raw Is Nothing OrElse TypeOf raw Is DBNull Then Return DBNull.Value
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            Try
                Select Case k
                    Case ColKind.Text
                        If TypeOf raw Is String Then Return raw
                        If TypeOf raw Is Byte() Then Return Text.Encoding.UTF8.GetString(CType(raw, Byte()))
                        If TypeOf raw Is Double Then Return CDbl(raw).ToString("R", inv)
                        Return Convert.ToString(raw, inv)
                    Case ColKind.DateTime
                        If TypeOf raw Is DateTime Then Return raw
                        If TypeOf raw Is String Then
                            Dim d As DateTime
                            If TryParseDate(CStr(raw), d) Then Return d
                            Return DBNull.Value
                        End If
                        If TypeOf raw Is Double OrElse TypeOf raw Is Long OrElse TypeOf raw Is Decimal Then Return DateTime.FromOADate(Convert.ToDouble(raw))
                        Return DBNull.Value
                    Case ColKind.DoubleNum
                        Return ToDbl(raw)
                    Case ColKind.SingleNum
                        Dim x As Object = ToDbl(raw)
                        If TypeOf x Is DBNull Then Return x
                        Return CSng(x)
                    Case ColKind.Int32Num
                        Dim x As Object = ToDbl(raw)
                        If TypeOf x Is DBNull Then Return x
                        If TypeOf raw Is Long Then
                            Dim l As Long = CLng(raw)
                            If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                            ' SQLite keeps 64-bit integers and does not check a LONG column's
                            ' range, so a value past the Int32 range comes back as a Long here.
                            ' Jet's LONG holds only 32 bits and refuses such a value when it is
                            ' stored.
                            Return l
                        End If
                        Dim dx As Double = CDbl(x)
                        If dx >= Integer.MinValue AndAlso dx <= Integer.MaxValue Then Return CInt(Math.Round(dx))
                        Return CLng(Math.Round(dx))
                    Case ColKind.Int16Num
                        Dim x As Object = ToDbl(raw)
                        If TypeOf x Is DBNull Then Return x
                        Dim dx As Double = Math.Round(CDbl(x))
                        If dx >= Short.MinValue AndAlso dx <= Short.MaxValue Then Return CShort(dx)
                        ' As with LONG, SQLite stores any integer in a SHORT or BYTE column. A
                        ' value outside the type's range comes back one size wider here (40000 as
                        ' Integer, 300 in a BYTE column as Short), where Jet refuses it on
                        ' storing.
                        Return CInt(dx)
                    Case ColKind.ByteNum
                        Dim x As Object = ToDbl(raw)
                        If TypeOf x Is DBNull Then Return x
                        Dim dx As Double = Math.Round(CDbl(x))
                        If dx >= 0 AndAlso dx <= 255 Then Return CByte(dx)
                        Return CShort(dx)
                    Case ColKind.DecimalNum
                        Dim dm As Decimal
                        If TypeOf raw Is Decimal Then
                            dm = CDec(raw)
                        ElseIf TypeOf raw Is String Then
                            If Not Decimal.TryParse(CStr(raw), Globalization.NumberStyles.Float, inv, dm) Then
                                Dim x As Object = ToDbl(raw)
                                If TypeOf x Is DBNull Then Return x
                                dm = CDec(x)
                            End If
                        Else
                            dm = Convert.ToDecimal(raw, inv)
                        End If
                        If scale >= 0 Then
                            ' DECIMAL(p,s) gives the column SQLite's numeric affinity, so the
                            ' value is already held as an integer or an 8-byte double before this
                            ' rounding. It keeps only about 15 exact significant digits, where
                            ' Jet's DECIMAL keeps up to 28.
                            dm = Decimal.Round(dm, scale, MidpointRounding.AwayFromZero)
                            dm += New Decimal(0, 0, 0, False, CByte(scale))
                        End If
                        Return dm
                    Case ColKind.Bool
                        If TypeOf raw Is Boolean Then Return raw
                        If TypeOf raw Is String Then
                            Dim u As String = CStr(raw).Trim().ToUpperInvariant()
                            If u = "TRUE" OrElse u = "YES" OrElse u = "ON" Then Return True
                            If u = "FALSE" OrElse u = "NO" OrElse u = "OFF" OrElse u = "" Then Return False
                        End If
                        Dim x As Object = ToDbl(raw)
                        If TypeOf x Is DBNull Then Return False
                        Return CDbl(x) <> 0
                    Case ColKind.Bytes
                        If TypeOf raw Is Byte() Then Return raw
                        If TypeOf raw Is String Then Return Text.Encoding.UTF8.GetBytes(CStr(raw))
                        Return raw
                    Case Else
                        If TypeOf raw Is Long Then
                            Dim l As Long = CLng(raw)
                            If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                            Return l
                        End If
                        ' A text shaped exactly like a stored date ('2021-03-04' or '2021-03-04
                        ' 10:20:30') in a column with no known declared type, such as a computed
                        ' expression, comes back as a DateTime here, even when the SQL gave a text
                        ' (SELECT '2021-03-04'). Jet gives a String for a text expression.
                        If TypeOf raw Is String AndAlso ExactIsoRx.IsMatch(CStr(raw)) Then
                            Dim d As DateTime
                            If TryParseDate(CStr(raw), d) Then Return d
                        End If
                        Return raw
                End Select
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is ArgumentException
                Return DBNull.Value
            End Try
        End Function

        Private Shared Function ToDbl(raw As Object) As Object
            If TypeOf raw Is Double Then Return raw
            If TypeOf raw Is Long OrElse TypeOf raw Is Integer OrElse TypeOf raw Is Decimal OrElse TypeOf raw Is Single OrElse TypeOf raw Is Short OrElse TypeOf raw Is Byte Then Return Convert.ToDouble(raw)
            If TypeOf raw Is Boolean Then Return If(CBool(raw), -1.0, 0.0)
            If TypeOf raw Is String Then
                Dim s As String = CStr(raw).Trim()
                If s = "" Then Return DBNull.Value
                Dim d As Double
                If Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
                Return JetVal(s)
            End If
            Return DBNull.Value
        End Function

        ''' <summary>Jet's Val: the number at the start of a text (blanks skipped, &amp;H/&amp;O prefixes), 0 when there is none.</summary>
        Friend Shared Function JetVal(s As String) As Double
            If s Is Nothing Then Return 0
            Dim sb As New Text.StringBuilder()
            For Each ch As Char In s
                If ch <> " "c AndAlso ch <> ControlChars.Tab AndAlso ch <> ControlChars.Lf AndAlso ch <> ControlChars.Cr Then sb.Append(ch)
            Next
            Dim t As String = sb.ToString()
            If t.StartsWith("&H", StringComparison.OrdinalIgnoreCase) OrElse t.StartsWith("&O", StringComparison.OrdinalIgnoreCase) Then
                Dim radix As Integer = If(Char.ToUpperInvariant(t(1)) = "H"c, 16, 8)
                Dim v As Long = 0
                For i As Integer = 2 To t.Length - 1
                    Dim dgt As Integer = "0123456789ABCDEF".IndexOf(Char.ToUpperInvariant(t(i)))
                    If dgt < 0 OrElse dgt >= radix Then Exit For
                    v = v * radix + dgt
                Next
                Return v
            End If
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(t, "^[+-]?(\d+\.?\d*|\.\d+)([eEdD][+-]?\d+)?")
            If Not m.Success Then Return 0
            Dim num As String = m.Value.Replace("d", "e").Replace("D", "e")
            Dim r As Double
            If Double.TryParse(num, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, r) Then Return r
            Return 0
        End Function

    End Class

End Namespace
