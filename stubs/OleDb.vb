' A stand-in for System.Data.OleDb (the Jet 4.0 provider and the sqloledb provider), written for this
' program, because Mono has no OleDb and neither Jet nor SQL Server can be had. It hands the program's SQL on
' to SQLite through Mono.Data.Sqlite; a Jet ".mdb" file is a SQLite file. Only the types and members the
' program calls are here: OleDbConnection, OleDbCommand (with its Parameters), OleDbDataReader,
' OleDbDataAdapter, OleDbCommandBuilder, OleDbTransaction, OleDbException and OleDbSchemaGuid.
' - Jet 4.0 ("Data Source=<file>"): the file named there; "\" in the path is read as "/" off Windows, a
'   drive letter is dropped there (as MONO_IOMAP does), and each part of the path is matched without regard
'   to case. A missing file fails to open, as in Jet.
' - sqloledb (DatabaseType SQL/SQLEXPRESS): the SQLite file "<Initial Catalog>.mdb" in the folder of the
'   Temp.mdb the program opened (the program's folder when none was opened yet). Server, user and password
'   are not used.
' - Excel 8.0 (Extended Properties): not available; Open fails with Jet's "Could not find installable ISAM."
' - All connections to one file share one SQLite connection, so a second connection reads and writes inside
'   the first one's transaction (a transaction begun meanwhile on another connection is a SQLite savepoint).
' - A reader holds its rows itself, so it stays usable while other commands run, until it is closed or its
'   connection is closed.
' The SQL rewriting (dates as ISO text, positional ? binding, Jet forms) is in OleDbSql.vb, which is given
' the file's declared column types (read once per file, again after DDL), and the Jet functions
' (DateValue, Year, Month, Day, Len, Val, IIf) in OleDbFunctions.vb.
Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        ''' <summary>
        ''' Only the TABLES rowset GUID is defined here, while OleDbSchemaGuid in System.Data.OleDb
        ''' also names Columns, Indexes, Procedures and many other schema rowsets.
        ''' </summary>
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
        Private Sub New()
        End Sub
    End Class

    <Serializable>
    Public NotInheritable Class OleDbException
        Inherits Global.System.Data.Common.DbException
        Friend Sub New(message As String)
            MyBase.New(message)
        End Sub
        Friend Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    ''' <summary>One open database file, shared by every OleDbConnection that names it.</summary>
    Friend NotInheritable Class OleDbSharedFile
        Private Shared ReadOnly Files As New Dictionary(Of String, OleDbSharedFile)
        Private Shared ReadOnly FilesLock As New Object
        Private Shared savepointSeq As Integer
        Friend Shared TempFolder As String

        Friend ReadOnly Key As String
        Friend ReadOnly Sqlite As Global.Mono.Data.Sqlite.SqliteConnection
        Friend ReadOnly Gate As New Object
        Friend ReadOnly Pending As New List(Of OleDbTransaction)
        Friend Identity As String = ""
        Private users As Integer
        Private columnTypes As OleDbJetSql.ColumnTypes
        ' A Jet query over a join takes INSERT and UPDATE; here an INSTEAD OF trigger on the view does that. A
        ' view dropped and created again under its name (Update Changed Database) gets its triggers back.
        Private ReadOnly viewTriggers As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

        Private Sub New(path As String)
            Key = path
            Sqlite = New Global.Mono.Data.Sqlite.SqliteConnection("Data Source=" & path & ";Version=3;FailIfMissing=True;Pooling=False;")
            Sqlite.Open()
            ' Jet writes lazily too; without this every autocommitted INSERT waits for the disk.
            RunRaw("PRAGMA synchronous=OFF")
        End Sub

        Friend Shared Function Acquire(path As String) As OleDbSharedFile
            SyncLock FilesLock
                Dim f As OleDbSharedFile = Nothing
                Dim identity As String = FileIdentity(path)
                ' A file replaced under the same name (made afresh while an old connection was left open)
                ' is a new database: the old shared connection stays with the connections that have it.
                If Files.TryGetValue(path, f) AndAlso f.Identity <> identity Then
                    Files.Remove(path)
                    f = Nothing
                End If
                If f Is Nothing Then
                    OleDbJetFunctions.EnsureRegistered()
                    Try
                        f = New OleDbSharedFile(path)
                    Catch ex As Global.Mono.Data.Sqlite.SqliteException
                        Throw New OleDbException(CleanMessage(ex.Message), ex)
                    End Try
                    f.Identity = identity
                    Files(path) = f
                    If String.Equals(IO.Path.GetFileName(path), "Temp.mdb", StringComparison.OrdinalIgnoreCase) Then
                        TempFolder = IO.Path.GetDirectoryName(path)
                    End If
                End If
                f.users += 1
                Return f
            End SyncLock
        End Function

        Friend Sub Release()
            SyncLock FilesLock
                users -= 1
                If users > 0 Then Return
                Dim current As OleDbSharedFile = Nothing
                If Files.TryGetValue(Key, current) AndAlso current Is Me Then Files.Remove(Key)
                SyncLock Gate
                    Try
                        If Pending.Count > 0 Then RunRaw("ROLLBACK")
                    Catch ex As Exception
                    End Try
                    Pending.Clear()
                    Sqlite.Close()
                    Sqlite.Dispose()
                End SyncLock
            End SyncLock
        End Sub

        ' Device and inode of the file (Mono.Posix, found at run time); empty where it cannot be had.
        Private Shared statMethod As Reflection.MethodInfo
        Private Shared statTried As Boolean

        Private Shared Function FileIdentity(path As String) As String
            Try
                If Not statTried Then
                    statTried = True
                    If IO.Path.DirectorySeparatorChar = "/"c Then
                        Dim t As Type = Type.GetType("Mono.Unix.Native.Syscall, Mono.Posix, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756", False)
                        If t IsNot Nothing Then
                            For Each m As Reflection.MethodInfo In t.GetMethods(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
                                Dim ps As Reflection.ParameterInfo() = m.GetParameters()
                                If m.Name = "stat" AndAlso ps.Length = 2 AndAlso ps(0).ParameterType Is GetType(String) AndAlso ps(1).ParameterType.IsByRef Then
                                    statMethod = m
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                If statMethod Is Nothing Then Return ""
                Dim args As Object() = {path, Nothing}
                If CInt(statMethod.Invoke(Nothing, args)) <> 0 Then Return ""
                Dim st As Object = args(1)
                Dim stType As Type = st.GetType()
                Return Convert.ToString(stType.GetField("st_dev").GetValue(st)) & ":" & Convert.ToString(stType.GetField("st_ino").GetValue(st))
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Friend Shared Function CleanMessage(msg As String) As String
            If msg Is Nothing Then Return ""
            Dim lines As String() = msg.Replace(vbCr, "").Split(ControlChars.Lf)
            If lines.Length > 1 AndAlso lines(0).Trim().Length > 0 AndAlso lines(0).IndexOf("SQLite", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Return String.Join(" ", lines, 1, lines.Length - 1).Trim()
            End If
            Return msg.Trim()
        End Function

        Private Sub RunRaw(sql As String)
            Using c As Global.Mono.Data.Sqlite.SqliteCommand = Sqlite.CreateCommand()
                c.CommandText = sql
                c.ExecuteNonQuery()
            End Using
        End Sub

        Private Sub RunTx(sql As String)
            Try
                RunRaw(sql)
            Catch ex As Global.Mono.Data.Sqlite.SqliteException
                Dim m As String = ex.Message
                ' The engine already ended it (an error that rolls the whole transaction back).
                If m.IndexOf("no transaction is active", StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                   m.IndexOf("no such savepoint", StringComparison.OrdinalIgnoreCase) >= 0 Then Return
                Throw New OleDbException(CleanMessage(m), ex)
            End Try
        End Sub

        ''' <summary>
        ''' The isolation level is only stored on the OleDbTransaction and read back. Every
        ''' transaction runs as the same SQLite BEGIN or SAVEPOINT whatever level was asked for,
        ''' whereas OleDb passes the level on to the provider.
        ''' </summary>
        Friend Function Begin(owner As OleDbConnection, level As IsolationLevel) As OleDbTransaction
            SyncLock Gate
                Dim sp As String = Nothing
                If Pending.Count = 0 Then
                    RunTx("BEGIN")
                Else
                    savepointSeq += 1
                    sp = "oledb_sp" & savepointSeq.ToString(Globalization.CultureInfo.InvariantCulture)
                    RunTx("SAVEPOINT " & sp)
                End If
                Dim t As New OleDbTransaction(owner, Me, sp, level)
                Pending.Add(t)
                Return t
            End SyncLock
        End Function

        Friend Sub EndTransaction(t As OleDbTransaction, commit As Boolean)
            SyncLock Gate
                Dim idx As Integer = Pending.IndexOf(t)
                ' Not found: it was ended together with an outer transaction; nothing is left to do.
                If idx < 0 Then Return
                If idx = 0 Then
                    RunTx(If(commit, "COMMIT", "ROLLBACK"))
                    Pending.Clear()
                Else
                    If Not commit Then RunTx("ROLLBACK TO " & t.Savepoint)
                    RunTx("RELEASE " & t.Savepoint)
                    Pending.RemoveRange(idx, Pending.Count - idx)
                End If
            End SyncLock
        End Sub

        ''' <summary>The declared column types of the file's tables, read again after DDL the program sends.</summary>
        Friend Function Columns() As OleDbJetSql.ColumnTypes
            SyncLock Gate
                If columnTypes Is Nothing Then columnTypes = OleDbJetSql.ColumnTypes.Read(Sqlite)
                Return columnTypes
            End SyncLock
        End Function

        Friend Function Run(st As OleDbJetSql.Statement, params As OleDbParameterCollection, wantRows As Boolean, ByRef affected As Integer) As OleDbDataReader
            SyncLock Gate
                If st.Ddl Then columnTypes = Nothing
                Dim view As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(st.Sql, "^\s*(DROP|CREATE)\s+VIEW\s+\[?(\w+)", Text.RegularExpressions.RegexOptions.IgnoreCase)
                If view.Success AndAlso view.Groups(1).Value.ToUpperInvariant() = "DROP" Then
                    Dim kept As New List(Of String)
                    Using c As Global.Mono.Data.Sqlite.SqliteCommand = Sqlite.CreateCommand()
                        c.CommandText = "SELECT sql FROM sqlite_master WHERE type='trigger' AND tbl_name=@v COLLATE NOCASE"
                        c.Parameters.Add(New Global.Mono.Data.Sqlite.SqliteParameter("@v", view.Groups(2).Value))
                        Using r As Global.Mono.Data.Sqlite.SqliteDataReader = c.ExecuteReader()
                            While r.Read()
                                kept.Add(r.GetString(0))
                            End While
                        End Using
                    End Using
                    If kept.Count > 0 Then viewTriggers(view.Groups(2).Value) = kept
                End If
                Using cmd As New Global.Mono.Data.Sqlite.SqliteCommand(st.Sql, Sqlite)
                    For i As Integer = 0 To st.Markers - 1
                        Dim v As Object = OleDbJetSql.ParamValue(params(i).Value, st.KeepText(i))
                        Dim p As New Global.Mono.Data.Sqlite.SqliteParameter(OleDbJetSql.ParamPrefix & i.ToString(Globalization.CultureInfo.InvariantCulture))
                        If TypeOf v Is String Then
                            p.DbType = DbType.String
                        ElseIf TypeOf v Is Long Then
                            p.DbType = DbType.Int64
                        ElseIf TypeOf v Is Double Then
                            p.DbType = DbType.Double
                        ElseIf TypeOf v Is Byte() Then
                            p.DbType = DbType.Binary
                        End If
                        p.Value = v
                        cmd.Parameters.Add(p)
                    Next
                    Try
                        If wantRows Then
                            Using r As Global.Mono.Data.Sqlite.SqliteDataReader = cmd.ExecuteReader()
                                Return Materialize(r)
                            End Using
                        Else
                            affected = cmd.ExecuteNonQuery()
                            If view.Success AndAlso view.Groups(1).Value.ToUpperInvariant() = "CREATE" AndAlso viewTriggers.ContainsKey(view.Groups(2).Value) Then
                                For Each trigger As String In viewTriggers(view.Groups(2).Value)
                                    RunRaw(trigger)
                                Next
                                viewTriggers.Remove(view.Groups(2).Value)
                            End If
                            Return Nothing
                        End If
                    Catch ex As Global.Mono.Data.Sqlite.SqliteException
                        Throw New OleDbException(CleanMessage(ex.Message), ex)
                    End Try
                End Using
            End SyncLock
        End Function

        Private Shared Function Materialize(r As Global.Mono.Data.Sqlite.SqliteDataReader) As OleDbDataReader
            Dim n As Integer = r.FieldCount
            Dim names(n - 1) As String
            Dim kinds(n - 1) As OleDbJetSql.ColKind
            Dim scales(n - 1) As Integer
            For i As Integer = 0 To n - 1
                names(i) = JetColumnName(r.GetName(i), i)
                Dim decl As String = ""
                Try
                    decl = r.GetDataTypeName(i)
                Catch ex As Exception
                End Try
                kinds(i) = OleDbJetSql.KindOf(decl, scales(i))
            Next
            Dim rows As New List(Of Object())
            While r.Read()
                Dim row(n - 1) As Object
                For i As Integer = 0 To n - 1
                    Dim raw As Object
                    If r.IsDBNull(i) Then
                        raw = DBNull.Value
                    ElseIf kinds(i) = OleDbJetSql.ColKind.DateTime Then
                        Try
                            raw = r.GetString(i)
                        Catch ex As InvalidCastException
                            raw = SafeValue(r, i)
                        End Try
                    Else
                        raw = SafeValue(r, i)
                    End If
                    row(i) = OleDbJetSql.ToJet(raw, kinds(i), scales(i))
                Next
                rows.Add(row)
            End While
            Dim types(n - 1) As Type
            For i As Integer = 0 To n - 1
                types(i) = OleDbJetSql.ClrType(kinds(i))
            Next
            Return New OleDbDataReader(names, types, rows)
        End Function

        Private Shared Function SafeValue(r As Global.Mono.Data.Sqlite.SqliteDataReader, i As Integer) As Object
            Try
                Return r.GetValue(i)
            Catch ex As FormatException
                Try
                    Return r.GetString(i)
                Catch ex2 As InvalidCastException
                    Return DBNull.Value
                End Try
            End Try
        End Function

        ''' <summary>Jet names a column that is not a plain column reference Expr1000, Expr1001, ... by its place.</summary>
        Private Shared Function JetColumnName(name As String, i As Integer) As String
            If String.IsNullOrEmpty(name) OrElse name.IndexOfAny("()+-*/',|=<>".ToCharArray()) >= 0 OrElse Char.IsDigit(name(0)) Then
                Return "Expr" & (1000 + i).ToString(Globalization.CultureInfo.InvariantCulture)
            End If
            Return name
        End Function

        ''' <summary>Tables and views of the file, as OLE DB's TABLES schema rowset lists them.</summary>
        Friend Function TablesSchema(restrictions As Object()) As DataTable
            Dim dt As New DataTable("Tables")
            dt.Columns.Add("TABLE_CATALOG", GetType(String))
            dt.Columns.Add("TABLE_SCHEMA", GetType(String))
            dt.Columns.Add("TABLE_NAME", GetType(String))
            dt.Columns.Add("TABLE_TYPE", GetType(String))
            dt.Columns.Add("TABLE_GUID", GetType(Guid))
            dt.Columns.Add("DESCRIPTION", GetType(String))
            dt.Columns.Add("TABLE_PROPID", GetType(Long))
            dt.Columns.Add("DATE_CREATED", GetType(DateTime))
            dt.Columns.Add("DATE_MODIFIED", GetType(DateTime))
            Dim wantName As String = Nothing, wantType As String = Nothing
            If restrictions IsNot Nothing Then
                If restrictions.Length > 2 AndAlso restrictions(2) IsNot Nothing AndAlso Not TypeOf restrictions(2) Is DBNull Then wantName = CStr(restrictions(2))
                If restrictions.Length > 3 AndAlso restrictions(3) IsNot Nothing AndAlso Not TypeOf restrictions(3) Is DBNull Then wantType = CStr(restrictions(3))
            End If
            SyncLock Gate
                Using c As Global.Mono.Data.Sqlite.SqliteCommand = Sqlite.CreateCommand()
                    c.CommandText = "SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' ORDER BY name"
                    Using r As Global.Mono.Data.Sqlite.SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            Dim nm As String = r.GetString(0)
                            Dim ty As String = If(r.GetString(1) = "view", "VIEW", "TABLE")
                            If wantName IsNot Nothing AndAlso Not String.Equals(nm, wantName, StringComparison.OrdinalIgnoreCase) Then Continue While
                            If wantType IsNot Nothing AndAlso Not String.Equals(ty, wantType, StringComparison.OrdinalIgnoreCase) Then Continue While
                            ' Each row carries only TABLE_NAME and TABLE_TYPE, which is always
                            ' TABLE or VIEW. The GUID, description, property id and both dates are
                            ' always DBNull here. Jet fills in the creation and modification
                            ' dates, and it also reports types such as SYSTEM TABLE.
                            dt.Rows.Add(DBNull.Value, DBNull.Value, nm, ty, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value)
                        End While
                    End Using
                End Using
            End SyncLock
            Return dt
        End Function

        ' ------------------------------------------------------------ connection strings and paths

        Friend Shared Function ParseConnectionString(cs As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim i As Integer = 0
            While i < cs.Length
                Dim eq As Integer = cs.IndexOf("="c, i)
                If eq < 0 Then Exit While
                Dim key As String = cs.Substring(i, eq - i).Trim().Trim(";"c).Trim()
                Dim j As Integer = eq + 1
                While j < cs.Length AndAlso cs(j) = " "c
                    j += 1
                End While
                Dim value As String
                ' A quoted value ends at the next matching quote mark, so a doubled quote inside
                ' it is not read as one literal quote, as the ADO.NET connection-string parser
                ' reads it. For example, Data Source='a''b.mdb' gives the value a here.
                If j < cs.Length AndAlso (cs(j) = "'"c OrElse cs(j) = """"c) AndAlso cs.IndexOf(cs(j), j + 1) > 0 Then
                    Dim q As Integer = cs.IndexOf(cs(j), j + 1)
                    value = cs.Substring(j + 1, q - j - 1)
                    Dim semi As Integer = cs.IndexOf(";"c, q)
                    i = If(semi < 0, cs.Length, semi + 1)
                Else
                    Dim semi As Integer = cs.IndexOf(";"c, j)
                    value = If(semi < 0, cs.Substring(j), cs.Substring(j, semi - j))
                    i = If(semi < 0, cs.Length, semi + 1)
                End If
                If key <> "" Then d(key) = value.Trim()
            End While
            Return d
        End Function

        ''' <summary>The file a connection string names; throws OleDbException as the provider would.</summary>
        Friend Shared Function FileFor(cs As String) As String
            Dim d As Dictionary(Of String, String) = ParseConnectionString(cs)
            Dim provider As String = ""
            d.TryGetValue("Provider", provider)
            If provider Is Nothing Then provider = ""
            Dim extended As String = ""
            d.TryGetValue("Extended Properties", extended)
            If provider.IndexOf("sqloledb", StringComparison.OrdinalIgnoreCase) >= 0 OrElse provider.IndexOf("SQLNCLI", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Dim catalog As String = ""
                If Not d.TryGetValue("Initial Catalog", catalog) Then d.TryGetValue("Database", catalog)
                If String.IsNullOrEmpty(catalog) Then Throw New OleDbException("Cannot open database requested in login ''. Login fails.")
                Dim folder As String = If(TempFolder, AppDomain.CurrentDomain.BaseDirectory)
                Dim p As String = LocalPath(IO.Path.Combine(folder, catalog & ".mdb"))
                If Not IO.File.Exists(p) Then Throw New OleDbException("Cannot open database """ & catalog & """ requested by the login. The login failed.")
                Return p
            End If
            If extended IsNot Nothing AndAlso extended.IndexOf("Excel", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Throw New OleDbException("Could not find installable ISAM.")
            End If
            Dim src As String = ""
            If Not d.TryGetValue("Data Source", src) OrElse String.IsNullOrEmpty(src) Then
                Throw New OleDbException("Could not find file ''.")
            End If
            Dim path As String = LocalPath(src)
            If Not IO.File.Exists(path) OrElse IO.Directory.Exists(path) Then
                Throw New OleDbException("Could not find file '" & src & "'.")
            End If
            Return path
        End Function

        ''' <summary>A path as written by the program, turned into the local file's real path.</summary>
        Friend Shared Function LocalPath(p As String) As String
            p = p.Trim()
            If IO.Path.DirectorySeparatorChar <> "\"c Then
                p = p.Replace("\"c, "/"c)
                If p.Length >= 2 AndAlso p(1) = ":"c AndAlso Char.IsLetter(p(0)) Then p = p.Substring(2)
            End If
            Try
                p = IO.Path.GetFullPath(p)
            Catch ex As Exception
                Return p
            End Try
            Return MatchCase(p)
        End Function

        ' Each part of the path as it is spelled on disk (the program writes names in several spellings).
        Private Shared Function MatchCase(full As String) As String
            Dim root As String = IO.Path.GetPathRoot(full)
            If String.IsNullOrEmpty(root) Then Return full
            Dim parts As String() = full.Substring(root.Length).Split(New Char() {IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
            Dim cur As String = root
            For k As Integer = 0 To parts.Length - 1
                Dim part As String = parts(k)
                Dim found As String = Nothing
                Try
                    If IO.Directory.Exists(cur) Then
                        For Each entry As String In IO.Directory.GetFileSystemEntries(cur)
                            Dim nm As String = IO.Path.GetFileName(entry)
                            If nm = part Then
                                found = nm
                                Exit For
                            End If
                            If found Is Nothing AndAlso String.Equals(nm, part, StringComparison.OrdinalIgnoreCase) Then found = nm
                        Next
                    End If
                Catch ex As Exception
                End Try
                cur = IO.Path.Combine(cur, If(found, part))
            Next
            Return cur
        End Function

    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Private _connectionString As String = ""
        Private _state As ConnectionState = ConnectionState.Closed
        Friend File As OleDbSharedFile
        Friend PendingTransaction As OleDbTransaction
        Private ReadOnly _readers As New List(Of WeakReference)

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            _connectionString = If(connectionString, "")
        End Sub

        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If _state <> ConnectionState.Closed Then
                    Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")
                End If
                _connectionString = If(value, "")
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return _state
            End Get
        End Property

        Public Sub Open()
            If _state <> ConnectionState.Closed Then
                Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            End If
            If _connectionString.Trim() = "" Then
                Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            End If
            File = OleDbSharedFile.Acquire(OleDbSharedFile.FileFor(_connectionString))
            _state = ConnectionState.Open
        End Sub

        Public Sub Close()
            If _state = ConnectionState.Closed Then Return
            For Each w As WeakReference In _readers
                Dim r As OleDbDataReader = TryCast(w.Target, OleDbDataReader)
                If r IsNot Nothing Then r.Close()
            Next
            _readers.Clear()
            If PendingTransaction IsNot Nothing Then
                Try
                    PendingTransaction.Rollback()
                Catch ex As Exception
                End Try
                PendingTransaction = Nothing
            End If
            _state = ConnectionState.Closed
            Dim f As OleDbSharedFile = File
            File = Nothing
            f.Release()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Public Function BeginTransaction(isolationLevel As IsolationLevel) As OleDbTransaction
            If _state <> ConnectionState.Open Then
                Throw New InvalidOperationException("BeginTransaction requires an open and available Connection. The connection's current state is closed.")
            End If
            If PendingTransaction IsNot Nothing Then
                Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            End If
            PendingTransaction = File.Begin(Me, isolationLevel)
            Return PendingTransaction
        End Function

        Public Function GetSchema(collectionName As String) As DataTable
            Return GetSchema(collectionName, Nothing)
        End Function

        Public Function GetSchema(collectionName As String, restrictionValues As String()) As DataTable
            If _state <> ConnectionState.Open Then Throw New InvalidOperationException("Invalid operation. The connection is closed.")
            ' Only the Tables collection is answered. Any other name throws here, even
            ' MetaDataCollections or Columns, while the real OleDbConnection.GetSchema serves
            ' those collections too.
            If Not String.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("The requested collection (" & collectionName & ") is not defined.")
            End If
            Dim r As Object() = Nothing
            If restrictionValues IsNot Nothing Then r = CType(restrictionValues.Clone(), Object())
            Return File.TablesSchema(r)
        End Function

        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            If _state <> ConnectionState.Open Then Throw New InvalidOperationException("Invalid operation. The connection is closed.")
            ' Any schema GUID other than Tables throws ArgumentException here. The real
            ' GetOleDbSchemaTable returns the provider's rowset for Columns, Indexes, Procedures
            ' and the other GUIDs it supports.
            If schema <> OleDbSchemaGuid.Tables Then Throw New ArgumentException("The schema rowset is not supported by this stand-in.")
            Return File.TablesSchema(restrictions)
        End Function

        Friend Sub Track(r As OleDbDataReader)
            If _readers.Count > 64 Then
                _readers.RemoveAll(Function(w)
                                       Dim t As OleDbDataReader = TryCast(w.Target, OleDbDataReader)
                                       Return t Is Nothing OrElse t.IsClosed
                                   End Function)
            End If
            _readers.Add(New WeakReference(r))
        End Sub

        Friend Sub TransactionEnded(t As OleDbTransaction)
            If PendingTransaction Is t Then PendingTransaction = Nothing
        End Sub

        ' OleDb's rule for a command's Transaction property.
        Friend Sub ValidateTransaction(t As OleDbTransaction, method As String)
            If PendingTransaction IsNot Nothing Then
                If t Is Nothing Then
                    Throw New InvalidOperationException(method & " requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.  The Transaction property of the command has not been initialized.")
                End If
                If t IsNot PendingTransaction Then
                    Throw New InvalidOperationException("The transaction is either not associated with the current connection or has been completed.")
                End If
            ElseIf t IsNot Nothing AndAlso t.Connection IsNot Nothing Then
                Throw New InvalidOperationException("The transaction is either not associated with the current connection or has been completed.")
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public NotInheritable Class OleDbTransaction
        Implements IDisposable

        Private _connection As OleDbConnection
        Private ReadOnly _file As OleDbSharedFile
        Private ReadOnly _level As IsolationLevel
        Friend ReadOnly Savepoint As String

        Friend Sub New(connection As OleDbConnection, file As OleDbSharedFile, savepoint As String, level As IsolationLevel)
            _connection = connection
            _file = file
            Me.Savepoint = savepoint
            _level = level
        End Sub

        Public ReadOnly Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
        End Property

        Public ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return _level
            End Get
        End Property

        Public Sub Commit()
            Finish(True)
        End Sub

        Public Sub Rollback()
            Finish(False)
        End Sub

        Private Sub Finish(commit As Boolean)
            If _connection Is Nothing Then
                Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            End If
            _file.EndTransaction(Me, commit)
            _connection.TransactionEnded(Me)
            _connection = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _connection IsNot Nothing Then Rollback()
        End Sub
    End Class

    Public NotInheritable Class OleDbParameter
        Private _name As String
        Private _value As Object

        Public Sub New(name As String, value As Object)
            _name = name
            _value = value
        End Sub

        Public Property ParameterName As String
            Get
                Return _name
            End Get
            Set(v As String)
                _name = v
            End Set
        End Property

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(v As Object)
                _value = v
            End Set
        End Property
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Private ReadOnly _items As New List(Of OleDbParameter)

        Friend Sub New()
        End Sub

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            _items.Add(p)
            Return p
        End Function

        Public Sub Clear()
            _items.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private _commandText As String = ""
        Private _connection As OleDbConnection
        Private _transaction As OleDbTransaction
        Private _commandType As CommandType = CommandType.Text
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            _commandText = If(cmdText, "")
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            _commandText = If(cmdText, "")
            _connection = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            _commandText = If(cmdText, "")
            _connection = connection
            _transaction = transaction
        End Sub

        Public Property CommandText As String
            Get
                Return _commandText
            End Get
            Set(value As String)
                _commandText = If(value, "")
            End Set
        End Property

        Public Property CommandType As CommandType
            Get
                Return _commandType
            End Get
            Set(value As CommandType)
                ' The command type is stored but never read. A StoredProcedure or TableDirect
                ' command runs its text as plain SQL here, where OleDb would call the procedure or
                ' return the whole table.
                _commandType = value
            End Set
        End Property

        Public Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Public Property Transaction As OleDbTransaction
            Get
                Return _transaction
            End Get
            Set(value As OleDbTransaction)
                _transaction = value
            End Set
        End Property

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Dim affected As Integer = 0
            Run("ExecuteNonQuery", False, affected)
            Return affected
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim r As OleDbDataReader = Run("ExecuteReader", True, 0)
            _connection.Track(r)
            Return r
        End Function

        Public Function ExecuteScalar() As Object
            Dim r As OleDbDataReader = Run("ExecuteScalar", True, 0)
            Return r.FirstValue()
        End Function

        Friend Function Run(method As String, wantRows As Boolean, ByRef affected As Integer) As OleDbDataReader
            If _connection Is Nothing Then Throw New InvalidOperationException(method & ": Connection property has not been initialized.")
            If _connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException(method & " requires an open and available Connection. The connection's current state is closed.")
            End If
            If _commandText.Trim() = "" Then Throw New InvalidOperationException(method & ": CommandText property has not been initialized")
            _connection.ValidateTransaction(_transaction, method)
            Dim st As OleDbJetSql.Statement = OleDbJetSql.Translate(_commandText, _connection.File.Columns())
            If st.NoOp Then
                affected = 0
                Return If(wantRows, New OleDbDataReader(New String() {}, New Type() {}, New List(Of Object())), Nothing)
            End If
            If _parameters.Count < st.Markers Then Throw New OleDbException("No value given for one or more required parameters.")
            For i As Integer = 0 To st.Markers - 1
                If _parameters(i).Value Is Nothing Then
                    Throw New OleDbException("Parameter ?_" & (i + 1).ToString(Globalization.CultureInfo.InvariantCulture) & " has no default value.")
                End If
            Next
            Return _connection.File.Run(st, _parameters, wantRows, affected)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Friend ReadOnly Names As String()
        Friend ReadOnly Types As Type()
        Friend ReadOnly Rows As List(Of Object())
        Private ReadOnly _lookup As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Private _position As Integer = -1
        Private _closed As Boolean

        Friend Sub New(names As String(), types As Type(), rows As List(Of Object()))
            Me.Names = names
            Me.Types = types
            Me.Rows = rows
            For i As Integer = 0 To names.Length - 1
                If Not _lookup.ContainsKey(names(i)) Then _lookup(names(i)) = i
            Next
        End Sub

        Friend Function FirstValue() As Object
            If Rows.Count = 0 OrElse Names.Length = 0 Then Return Nothing
            Return Rows(0)(0)
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Dim i As Integer
                If name Is Nothing OrElse Not _lookup.TryGetValue(name, i) Then
                    CheckOpen("Item")
                    Throw New IndexOutOfRangeException(name)
                End If
                Return GetValue(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Public Function GetValue(ordinal As Integer) As Object
            CheckOpen("GetValue")
            If _position < 0 OrElse _position >= Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            If ordinal < 0 OrElse ordinal >= Names.Length Then Throw New IndexOutOfRangeException("Index was outside the bounds of the array.")
            Return Rows(_position)(ordinal)
        End Function

        Public Function Read() As Boolean
            CheckOpen("Read")
            If _position < Rows.Count Then _position += 1
            Return _position < Rows.Count
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                CheckOpen("HasRows")
                Return Rows.Count > 0
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property

        Public Sub Close()
            _closed = True
        End Sub

        Private Sub CheckOpen(member As String)
            If _closed Then Throw New InvalidOperationException("Invalid attempt to call " & member & " when reader is closed.")
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private _selectCommand As OleDbCommand
        Private ReadOnly _tableMappings As New Global.System.Data.Common.DataTableMappingCollection()

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            _selectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            _selectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Property SelectCommand As OleDbCommand
            Get
                Return _selectCommand
            End Get
            Set(value As OleDbCommand)
                _selectCommand = value
            End Set
        End Property

        Public ReadOnly Property TableMappings As Global.System.Data.Common.DataTableMappingCollection
            Get
                Return _tableMappings
            End Get
        End Property

        Public Function Fill(dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Dim r As OleDbDataReader = Query("Fill")
            Return Load(TableFor(dataSet, srcTable), r, True)
        End Function

        Public Function Fill(dataTable As DataTable) As Integer
            Dim r As OleDbDataReader = Query("Fill")
            Return Load(dataTable, r, True)
        End Function

        Public Function FillSchema(dataSet As DataSet, schemaType As SchemaType, srcTable As String) As DataTable()
            Dim r As OleDbDataReader = Query("FillSchema")
            Dim dt As DataTable = TableFor(dataSet, srcTable)
            ' Only the columns and their types are added, and schemaType is ignored. The real
            ' FillSchema also sets primary keys, AllowDBNull, MaxLength, AutoIncrement and unique
            ' constraints from the provider's metadata. It applies table mappings only for
            ' SchemaType.Mapped, while TableFor here always applies them.
            Load(dt, r, False)
            Return New DataTable() {dt}
        End Function

        Private Function TableFor(dataSet As DataSet, srcTable As String) As DataTable
            If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")
            If String.IsNullOrEmpty(srcTable) Then srcTable = "Table"
            Dim name As String = srcTable
            ' Only the mapped table name is used. The mapping's ColumnMappings are never applied,
            ' unlike the real DataAdapter.Fill, which renames source columns through them.
            If _tableMappings.Contains(srcTable) Then name = _tableMappings(srcTable).DataSetTable
            Dim dt As DataTable = dataSet.Tables(name)
            If dt Is Nothing Then
                dt = New DataTable(name)
                dataSet.Tables.Add(dt)
            End If
            Return dt
        End Function

        ' Fill and FillSchema open a closed connection for the query and close it again.
        Private Function Query(method As String) As OleDbDataReader
            If _selectCommand Is Nothing Then
                Throw New InvalidOperationException("The SelectCommand property has not been initialized before calling '" & method & "'.")
            End If
            Dim conn As OleDbConnection = _selectCommand.Connection
            Dim opened As Boolean = False
            If conn IsNot Nothing AndAlso conn.State = ConnectionState.Closed Then
                conn.Open()
                opened = True
            End If
            Try
                Return _selectCommand.Run(method, True, 0)
            Finally
                If opened Then conn.Close()
            End Try
        End Function

        Private Shared Function Load(dt As DataTable, r As OleDbDataReader, withRows As Boolean) As Integer
            Dim n As Integer = r.Names.Length
            Dim target(n - 1) As DataColumn
            Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To n - 1
                Dim name As String = r.Names(i)
                If used.Contains(name) Then
                    Dim k As Integer = 1
                    While used.Contains(name & k.ToString(Globalization.CultureInfo.InvariantCulture))
                        k += 1
                    End While
                    name &= k.ToString(Globalization.CultureInfo.InvariantCulture)
                End If
                used.Add(name)
                Dim col As DataColumn = dt.Columns(name)
                If col Is Nothing Then
                    col = New DataColumn(name, If(r.Types(i), InferType(r, i)))
                    dt.Columns.Add(col)
                End If
                target(i) = col
            Next
            If Not withRows Then Return 0
            dt.BeginLoadData()
            Try
                For Each src As Object() In r.Rows
                    Dim values(dt.Columns.Count - 1) As Object
                    For i As Integer = 0 To n - 1
                        Dim col As DataColumn = target(i)
                        Dim v As Object = src(i)
                        If Not TypeOf v Is DBNull AndAlso col.DataType IsNot GetType(Object) AndAlso v.GetType() IsNot col.DataType Then
                            Try
                                v = Convert.ChangeType(v, col.DataType, Globalization.CultureInfo.InvariantCulture)
                            Catch ex As Exception
                                ' A value that will not convert to an existing column's type
                                ' becomes DBNull here, so text such as abc read into an Int32
                                ' column is stored as null. The real DataAdapter.Fill raises
                                ' FillError instead and, with no handler attached, throws.
                                v = DBNull.Value
                            End Try
                        End If
                        values(col.Ordinal) = v
                    Next
                    dt.LoadDataRow(values, True)
                Next
            Finally
                dt.EndLoadData()
            End Try
            Return r.Rows.Count
        End Function

        ' A column with no declared type (an expression) takes the type of its values.
        Private Shared Function InferType(r As OleDbDataReader, i As Integer) As Type
            Dim t As Type = Nothing
            For Each row As Object() In r.Rows
                Dim v As Object = row(i)
                If TypeOf v Is DBNull Then Continue For
                Dim vt As Type = v.GetType()
                If t Is Nothing Then
                    t = vt
                ElseIf t IsNot vt Then
                    If (t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Double)) AndAlso
                       (vt Is GetType(Integer) OrElse vt Is GetType(Long) OrElse vt Is GetType(Double)) Then
                        t = GetType(Double)
                    Else
                        Return GetType(Object)
                    End If
                End If
            Next
            Return If(t, GetType(Object))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class OleDbCommandBuilder
        Implements IDisposable

        Private ReadOnly _adapter As OleDbDataAdapter

        ' The program only makes one beside an adapter it never updates.
        Public Sub New(adapter As OleDbDataAdapter)
            ' The builder only keeps the adapter and makes no INSERT, UPDATE or DELETE commands,
            ' and this adapter has no Update method. The real OleDbCommandBuilder derives those
            ' commands from the SelectCommand for use by DataAdapter.Update.
            _adapter = adapter
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
