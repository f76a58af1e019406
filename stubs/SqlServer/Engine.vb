' Stand-in for SQL Server: the catalogs (one SQLite file each in the data folder) and the running of
' translated statements, with the T-SQL functions, collation and LIKE that SQLite lacks.

Public Class StatementResult
    Public Columns As List(Of ResultColumn)
    Public Rows As New List(Of Object())
    Public RowCount As Long = -1
    Public CurCmd As Integer = 0
    Public NewCatalog As String
End Class

Public Class Engine
    Implements IDisposable

    Public Shared DataDir As String
    Private m_Cnx As SqliteConnection
    Private m_Catalog As String = "master"
    Private m_BigintIds As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly Property Catalog As String
        Get
            Return m_Catalog
        End Get
    End Property
    Public ReadOnly Property InTransaction As Boolean
        Get
            Return m_Tran IsNot Nothing
        End Get
    End Property
    Private m_Tran As SqliteTransaction

    Public Shared Function CatalogFile(name As String) As String
        Return Path.Combine(DataDir, name & ".db")
    End Function

    ''' <summary>The catalog's name as its file is named (names compare without case), or Nothing.</summary>
    Public Shared Function FindCatalog(name As String) As String
        If String.Equals(name, "master", StringComparison.OrdinalIgnoreCase) Then Return "master"
        For Each f In Directory.GetFiles(DataDir, "*.db")
            Dim n = Path.GetFileNameWithoutExtension(f)
            If String.Equals(n, name, StringComparison.OrdinalIgnoreCase) Then Return n
        Next
        Return Nothing
    End Function

    Public Shared Function Catalogs() As List(Of String)
        Dim l = Directory.GetFiles(DataDir, "*.db").Select(Function(f) Path.GetFileNameWithoutExtension(f)).ToList
        If Not l.Contains("master") Then l.Insert(0, "master")
        Return l
    End Function

    Public Sub Open(name As String)
        Dim trouve = FindCatalog(name)
        If trouve Is Nothing Then Throw New TdsException(4060, "Cannot open database """ & name & """ requested by the login. The login failed.")
        CloseCnx()
        m_Catalog = trouve
        m_Cnx = New SqliteConnection("Data Source=" & CatalogFile(trouve) & ";Pooling=False;Default Timeout=60")
        m_Cnx.Open()
        Using c = m_Cnx.CreateCommand
            c.CommandText = "PRAGMA journal_mode=WAL; PRAGMA busy_timeout=60000;"
            c.ExecuteNonQuery()
        End Using
        RegisterFunctions()
        Using c = m_Cnx.CreateCommand
            c.CommandText = "CREATE TABLE IF NOT EXISTS tsql_identity (tbl TEXT, col TEXT, type TEXT);" &
                "CREATE TEMP TABLE tsql_sys_databases (name TEXT COLLATE TSQL, database_id INTEGER);" &
                "CREATE TEMP VIEW tsql_sys_objects AS SELECT name, rowid AS object_id, rowid AS id, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS type, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS xtype, 1 AS schema_id FROM main.sqlite_master WHERE type IN ('table','view') AND substr(name,1,7) <> 'sqlite_' AND substr(name,1,5) <> 'tsql_';" &
                "CREATE TEMP VIEW tsql_sys_tables AS SELECT name, object_id, type, 'USER_TABLE' AS type_desc, schema_id FROM tsql_sys_objects WHERE type = 'U';" &
                "CREATE TEMP VIEW tsql_sys_views AS SELECT name, object_id, type, schema_id FROM tsql_sys_objects WHERE type = 'V';" &
                "CREATE TEMP VIEW tsql_sys_columns AS SELECT o.object_id AS object_id, p.name AS name, p.cid + 1 AS column_id FROM tsql_sys_objects o, pragma_table_info(o.name) p;" &
                "CREATE TEMP VIEW tsql_is_tables AS SELECT tsql_db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE type WHEN 'V' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM tsql_sys_objects;" &
                "CREATE TEMP VIEW tsql_is_columns AS SELECT tsql_db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, o.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, CASE WHEN p.type = 'INTEGER' THEN IFNULL((SELECT i.type FROM main.tsql_identity i WHERE i.tbl = o.name AND i.col = p.name), 'int') ELSE lower(CASE WHEN instr(p.type,'(') > 0 THEN substr(p.type,1,instr(p.type,'(')-1) ELSE p.type END) END AS DATA_TYPE, CASE p.""notnull"" WHEN 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE FROM tsql_sys_objects o, pragma_table_info(o.name) p;"
            c.ExecuteNonQuery()
        End Using
        LoadIdentities()
    End Sub

    Private Sub LoadIdentities()
        m_BigintIds.Clear()
        Using c = m_Cnx.CreateCommand
            c.CommandText = "SELECT tbl, col FROM tsql_identity WHERE type = 'bigint'"
            Using r = c.ExecuteReader
                While r.Read
                    m_BigintIds.Add(r.GetString(0) & "." & r.GetString(1))
                End While
            End Using
        End Using
    End Sub

    Private Sub CloseCnx()
        If m_Tran IsNot Nothing Then m_Tran.Dispose() : m_Tran = Nothing
        If m_Cnx IsNot Nothing Then m_Cnx.Dispose() : m_Cnx = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseCnx()
    End Sub

    ' ---------- Transactions (TDS transaction manager requests and BEGIN TRAN) ----------
    Public Sub BeginTran()
        ' A BEGIN inside an open transaction does nothing here, and tsql_trancount gives only 0 or
        ' 1, whereas in SQL Server each BEGIN TRAN raises @@TRANCOUNT and only the outermost
        ' COMMIT ends the transaction.
        If m_Tran Is Nothing Then m_Tran = m_Cnx.BeginTransaction(deferred:=True)
    End Sub
    Public Sub CommitTran()
        If m_Tran IsNot Nothing Then m_Tran.Commit() : m_Tran.Dispose() : m_Tran = Nothing
    End Sub
    Public Sub RollbackTran()
        If m_Tran IsNot Nothing Then m_Tran.Rollback() : m_Tran.Dispose() : m_Tran = Nothing
    End Sub

    ' ---------- Functions ----------
    Private Shared Function Nul(o As Object) As Boolean
        Return o Is Nothing OrElse o Is DBNull.Value
    End Function

    Private Shared Function EnDate(o As Object, ByRef d As Date) As Boolean
        If Nul(o) Then Return False
        If TypeOf o Is String Then Return LireDate(CStr(o), d)
        ' A number is a count of days since 1900-01-01, as CAST(float AS DATETIME) reads it.
        d = New Date(1900, 1, 1).AddDays(Convert.ToDouble(o, CultureInfo.InvariantCulture))
        Return True
    End Function

    Private Shared Function Cast(v As Object, typ As String) As Object
        If Nul(v) Then Return DBNull.Value
        Dim c As New ResultColumn
        If Not KindOf(typ, c) Then Return v
        Dim inv = CultureInfo.InvariantCulture
        Select Case c.Kind
            Case SqlKind.DateTime
                Dim d As Date
                If EnDate(v, d) Then Return DateTexte(d)
                Throw New InvalidOperationException("Conversion failed when converting date and/or time from character string.")
            ' Float, money and decimal all become a double here, so the exact precision and scale
            ' that SQL Server keeps for decimal and money are lost.
            Case SqlKind.Float, SqlKind.Money, SqlKind.Decimal
                Dim d As Date
                If TypeOf v Is String AndAlso Not Double.TryParse(CStr(v), NumberStyles.Float, inv, Nothing) AndAlso LireDate(CStr(v), d) Then
                    Return (d - New Date(1900, 1, 1)).TotalDays
                End If
                Return Convert.ToDouble(v, inv)
            Case SqlKind.Int, SqlKind.BigInt, SqlKind.SmallInt, SqlKind.TinyInt
                If TypeOf v Is Double Then Return CLng(Math.Truncate(CDbl(v)))
                Return Convert.ToInt64(Convert.ToDouble(v, inv))
            Case SqlKind.Bit
                Return If(Convert.ToDouble(v, inv) <> 0, 1L, 0L)
            Case SqlKind.NVarChar
                ' A float becomes its full round-trip text here, whereas SQL Server's CAST of a
                ' float to a character type keeps at most six digits (1234567 gives 1.23457e+006
                ' there and 1234567 here).
                If TypeOf v Is Double Then Return CDbl(v).ToString(inv)
                Return Convert.ToString(v, inv)
            Case Else
                Return v
        End Select
    End Function

    Private Shared Function Convertir(typ As String, v As Object, style As Object) As Object
        If Nul(v) Then Return DBNull.Value
        Dim c As New ResultColumn
        KindOf(typ, c)
        Dim d As Date
        ' Only the styles listed below are applied, and any other style number is ignored so the
        ' value is cast plainly, whereas SQL Server honours many more styles and rejects unknown
        ' ones.
        If c.Kind = SqlKind.NVarChar AndAlso Not Nul(style) AndAlso TypeOf v Is String AndAlso LireDate(CStr(v), d) Then
            Dim formats As New Dictionary(Of Long, String) From {{101, "MM/dd/yyyy"}, {103, "dd/MM/yyyy"}, {104, "dd.MM.yyyy"}, {108, "HH:mm:ss"},
                {112, "yyyyMMdd"}, {120, "yyyy-MM-dd HH:mm:ss"}, {121, "yyyy-MM-dd HH:mm:ss.fff"}, {126, "yyyy-MM-ddTHH:mm:ss.fff"}}
            Dim f As String = Nothing
            If formats.TryGetValue(Convert.ToInt64(style), f) Then Return d.ToString(f, CultureInfo.InvariantCulture)
        End If
        If c.Kind = SqlKind.DateTime AndAlso Not Nul(style) AndAlso TypeOf v Is String Then
            Dim fmt = If(Convert.ToInt64(style) = 103, "d/M/yyyy", If(Convert.ToInt64(style) = 101, "M/d/yyyy", Nothing))
            If fmt IsNot Nothing AndAlso Date.TryParseExact(CStr(v).Trim.Split(" "c)(0), fmt, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return DateTexte(d)
        End If
        Return Cast(v, typ)
    End Function

    Private Shared Function DatePart(part As String, d As Date) As Long
        Select Case part
            Case "year", "yy", "yyyy" : Return d.Year
            Case "month", "mm", "m" : Return d.Month
            Case "day", "dd", "d" : Return d.Day
            Case "hour", "hh" : Return d.Hour
            Case "minute", "mi", "n" : Return d.Minute
            Case "second", "ss", "s" : Return d.Second
            Case "weekday", "dw" : Return CInt(d.DayOfWeek) + 1
            Case "dayofyear", "dy" : Return d.DayOfYear
            ' Parts such as quarter, week or millisecond throw here, though SQL Server's DATEPART
            ' supports them.
            Case Else : Throw New InvalidOperationException("DATEPART " & part & " non pris en charge.")
        End Select
    End Function

    Private Shared Function DateAdd(part As String, n As Long, d As Date) As Date
        Select Case part
            Case "year", "yy", "yyyy" : Return d.AddYears(CInt(n))
            Case "month", "mm", "m" : Return d.AddMonths(CInt(n))
            Case "week", "wk", "ww" : Return d.AddDays(7 * n)
            Case "hour", "hh" : Return d.AddHours(n)
            Case "minute", "mi", "n" : Return d.AddMinutes(n)
            Case "second", "ss", "s" : Return d.AddSeconds(n)
            ' Any other part, such as quarter or millisecond, adds days here, whereas SQL Server
            ' adds three months per quarter and adds milliseconds as milliseconds.
            Case Else : Return d.AddDays(n)
        End Select
    End Function

    Private Shared Function DateDiff(part As String, a As Date, b As Date) As Long
        Select Case part
            Case "year", "yy", "yyyy" : Return b.Year - a.Year
            Case "month", "mm", "m" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
            Case "hour", "hh" : Return CLng(Math.Floor((b - New Date(a.Year, a.Month, a.Day, a.Hour, 0, 0)).TotalHours))
            Case "minute", "mi", "n" : Return CLng(Math.Floor((b - a.AddSeconds(-a.Second).AddMilliseconds(-a.Millisecond)).TotalMinutes))
            Case "second", "ss", "s" : Return CLng(Math.Floor((b - a.AddMilliseconds(-a.Millisecond)).TotalSeconds))
            ' Week, quarter and other parts fall back to a day count here, whereas SQL Server's
            ' DATEDIFF with week counts week boundaries crossed.
            Case Else : Return CLng((b.Date - a.Date).TotalDays)
        End Select
    End Function

    ''' <summary>T-SQL LIKE: % _ [set] [^set], without case.</summary>
    Public Shared Function Like_(motif As Object, valeur As Object, echap As Object) As Object
        If Nul(motif) OrElse Nul(valeur) Then Return DBNull.Value
        Dim p = Convert.ToString(motif, CultureInfo.InvariantCulture)
        Dim e As Char = If(Nul(echap), ChrW(0), Convert.ToString(echap)(0))
        Dim sb As New StringBuilder("^")
        Dim i = 0
        While i < p.Length
            Dim c = p(i)
            If c = e AndAlso i + 1 < p.Length Then
                sb.Append(Regex.Escape(p(i + 1).ToString)) : i += 2 : Continue While
            End If
            Select Case c
                Case "%"c : sb.Append(".*")
                Case "_"c : sb.Append("."c)
                Case "["c
                    Dim f = p.IndexOf("]"c, i + 1)
                    If f < 0 Then
                        sb.Append("\[")
                    Else
                        Dim ens = p.Substring(i + 1, f - i - 1)
                        Dim neg = ens.StartsWith("^")
                        If neg Then ens = ens.Substring(1)
                        sb.Append("["c).Append(If(neg, "^", "")).Append(ens.Replace("\", "\\").Replace("[", "\[")).Append("]"c)
                        i = f
                    End If
                Case Else : sb.Append(Regex.Escape(c.ToString))
            End Select
            i += 1
        End While
        sb.Append("$")
        Dim v = Convert.ToString(valeur, CultureInfo.InvariantCulture)
        Return If(Regex.IsMatch(v, sb.ToString, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant), 1L, 0L)
    End Function

    Public Shared Function CompareTsql(a As String, b As String) As Integer
        Return String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), CultureInfo.InvariantCulture, CompareOptions.IgnoreCase)
    End Function

    Private Sub RegisterFunctions()
        Dim c = m_Cnx
        c.CreateCollation("TSQL", Function(a As String, b As String) CompareTsql(a, b))
        c.CreateFunction(Of Object, Object, Object)("like", Function(p, v) Like_(p, v, Nothing))
        c.CreateFunction(Of Object, Object, Object, Object)("like", Function(p, v, e) Like_(p, v, e))
        c.CreateFunction("tsql_getdate", Function() DateTexte(Date.Now))
        c.CreateFunction("tsql_getutcdate", Function() DateTexte(Date.UtcNow))
        c.CreateFunction("tsql_newid", Function() Guid.NewGuid.ToString.ToUpperInvariant)
        c.CreateFunction("tsql_db_name", Function() m_Catalog)
        c.CreateFunction("tsql_trancount", Function() If(m_Tran Is Nothing, 0L, 1L))
        c.CreateFunction(Of Object, Object, Object)("tsql_cast", Function(v, t) Cast(v, Convert.ToString(t)))
        c.CreateFunction(Of Object, Object, Object)("tsql_convert", Function(t, v) Convertir(Convert.ToString(t), v, Nothing))
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_convert", Function(t, v, s) Convertir(Convert.ToString(t), v, s))
        c.CreateFunction(Of Object, Object)("tsql_floor", Function(v) If(Nul(v), DBNull.Value, CObj(Math.Floor(Convert.ToDouble(v, CultureInfo.InvariantCulture)))))
        c.CreateFunction(Of Object, Object)("tsql_ceiling", Function(v) If(Nul(v), DBNull.Value, CObj(Math.Ceiling(Convert.ToDouble(v, CultureInfo.InvariantCulture)))))
        c.CreateFunction(Of Object, Object)("tsql_year", Function(v) PartieDate("year", v))
        c.CreateFunction(Of Object, Object)("tsql_month", Function(v) PartieDate("month", v))
        c.CreateFunction(Of Object, Object)("tsql_day", Function(v) PartieDate("day", v))
        c.CreateFunction(Of Object, Object, Object)("tsql_datepart", Function(p, v) PartieDate(Convert.ToString(p), v))
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_dateadd",
            Function(p, n, v)
                Dim d As Date
                If Nul(n) OrElse Not EnDate(v, d) Then Return DBNull.Value
                Return DateTexte(DateAdd(Convert.ToString(p), Convert.ToInt64(n), d))
            End Function)
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_datediff",
            Function(p, a, b)
                Dim da, db As Date
                If Not EnDate(a, da) OrElse Not EnDate(b, db) Then Return DBNull.Value
                Return DateDiff(Convert.ToString(p), da, db)
            End Function)
        c.CreateFunction(Of Object, Object)("tsql_object_id", Function(n) ObjectId(n))
        ' The object-type argument is ignored, so a name of the wrong type still gets an id,
        ' whereas SQL Server's OBJECT_ID returns NULL in that case.
        c.CreateFunction(Of Object, Object, Object)("tsql_object_id", Function(n, t) ObjectId(n))
    End Sub

    Private Shared Function PartieDate(part As String, v As Object) As Object
        Dim d As Date
        If Not EnDate(v, d) Then Return DBNull.Value
        Return DatePart(part, d)
    End Function

    Private Function ObjectId(n As Object) As Object
        If Nul(n) Then Return DBNull.Value
        Dim nom = Convert.ToString(n).Replace("[", "").Replace("]", "")
        If nom.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then nom = nom.Substring(4)
        Using c = m_Cnx.CreateCommand
            c.CommandText = "SELECT rowid FROM main.sqlite_master WHERE type IN ('table','view') AND name = $n COLLATE NOCASE"
            c.Parameters.AddWithValue("$n", nom)
            Dim r = c.ExecuteScalar
            Return If(r Is Nothing, DBNull.Value, r)
        End Using
    End Function

    ' ---------- Statements ----------

    ''' <summary>Runs a batch; parameters are keyed by name with their '@'.</summary>
    Public Function Execute(sql As String, params As Dictionary(Of String, Object)) As List(Of StatementResult)
        Dim res As New List(Of StatementResult)
        For Each toks In SplitBatch(sql)
            Dim st = Translate(toks)
            Dim r = ExecuteOne(st, params)
            If r IsNot Nothing Then res.Add(r)
        Next
        Return res
    End Function

    Public Function ExecuteStatement(toks As List(Of Tok), params As Dictionary(Of String, Object)) As StatementResult
        Return ExecuteOne(Translate(toks), params)
    End Function

    Private Function ExecuteOne(st As Statement, params As Dictionary(Of String, Object)) As StatementResult
        Dim r As New StatementResult
        Select Case st.Verb
            Case "", "NOOP"
                Return Nothing
            Case "USE"
                Open(st.Arg)
                r.NewCatalog = m_Catalog
                Return r
            Case "CREATEDATABASE"
                If FindCatalog(st.Arg) IsNot Nothing Then Throw New TdsException(1801, "Database '" & st.Arg & "' already exists. Choose a different database name.")
                Using n As New SqliteConnection("Data Source=" & CatalogFile(st.Arg))
                    n.Open()
                    Using c = n.CreateCommand
                        c.CommandText = "CREATE TABLE tsql_identity (tbl TEXT, col TEXT, type TEXT)"
                        c.ExecuteNonQuery()
                    End Using
                End Using
                SqliteConnection.ClearAllPools()
                Return r
            Case "DROPDATABASE"
                Dim nom = FindCatalog(st.Arg)
                If nom Is Nothing OrElse nom = "master" Then Throw New TdsException(3701, "Cannot drop the database '" & st.Arg & "', because it does not exist or you do not have permission.")
                ' Dropping the current catalog switches the connection to master and then deletes
                ' the files, whereas SQL Server refuses to drop a database that is in use.
                If String.Equals(nom, m_Catalog, StringComparison.OrdinalIgnoreCase) Then Open("master")
                For Each suffixe In {"", "-wal", "-shm"}
                    If File.Exists(CatalogFile(nom) & suffixe) Then File.Delete(CatalogFile(nom) & suffixe)
                Next
                Return r
        End Select
        If st.Arg = "databases" Then
            Using c = m_Cnx.CreateCommand
                c.CommandText = "DELETE FROM tsql_sys_databases"
                c.ExecuteNonQuery()
                ' Database ids follow the order of the catalog listing and are renumbered on each
                ' query, so they can change as catalogs are added or dropped, unlike SQL Server's
                ' fixed database_id values.
                Dim i = 1
                For Each n In Catalogs()
                    c.CommandText = "INSERT INTO tsql_sys_databases VALUES ($n, " & i & ")"
                    c.Parameters.Clear() : c.Parameters.AddWithValue("$n", n)
                    c.ExecuteNonQuery()
                    i += 1
                Next
            End Using
        End If
        If st.Sql = "BEGIN" Then BeginTran() : Return Nothing
        If st.Sql = "COMMIT" Then CommitTran() : Return Nothing
        If st.Sql = "ROLLBACK" Then RollbackTran() : Return Nothing

        Using cmd = m_Cnx.CreateCommand
            cmd.Transaction = m_Tran
            cmd.CommandText = st.Sql
            cmd.CommandTimeout = 60
            For Each t In Tokenize(st.Sql)
                If t.Kind = TokKind.Param AndAlso Not t.Text.StartsWith("@@") AndAlso Not cmd.Parameters.Contains(t.Text) Then
                    Dim v As Object = Nothing
                    If params Is Nothing OrElse Not params.TryGetValue(t.Text, v) Then
                        Throw New TdsException(137, "Must declare the scalar variable """ & t.Text & """.")
                    End If
                    cmd.Parameters.AddWithValue(t.Text, If(v, DBNull.Value))
                End If
            Next
            Using rd = cmd.ExecuteReader
                If rd.FieldCount > 0 Then
                    r.CurCmd = &HC1
                    r.Columns = New List(Of ResultColumn)
                    Dim schema = rd.GetSchemaTable
                    Dim aDeduire As New List(Of Integer)
                    For i = 0 To rd.FieldCount - 1
                        Dim c As New ResultColumn With {.Name = rd.GetName(i)}
                        Dim ligne = schema.Rows(i)
                        Dim baseCol = If(IsDBNull(ligne("BaseColumnName")), Nothing, CStr(ligne("BaseColumnName")))
                        Dim baseTbl = If(IsDBNull(ligne("BaseTableName")), Nothing, CStr(ligne("BaseTableName")))
                        Dim decl = If(baseCol Is Nothing, Nothing, Convert.ToString(ligne("DataTypeName")))
                        If baseCol IsNot Nothing AndAlso decl = "INTEGER" Then
                            c.Kind = If(m_BigintIds.Contains(baseTbl & "." & baseCol), SqlKind.BigInt, SqlKind.Int)
                        ElseIf decl Is Nothing OrElse Not KindOf(DeclaredType(baseTbl, baseCol, decl), c) Then
                            aDeduire.Add(i)
                            If c.Name.Contains("("c) Then c.Name = ""
                        End If
                        r.Columns.Add(c)
                    Next
                    While rd.Read
                        Dim v(rd.FieldCount - 1) As Object
                        rd.GetValues(v)
                        r.Rows.Add(v)
                    End While
                    For Each i In aDeduire
                        KindOfValues(r.Columns(i), r.Rows.Select(Function(x) x(i)))
                    Next
                    r.RowCount = r.Rows.Count
                Else
                    r.RowCount = rd.RecordsAffected
                    Select Case st.Verb
                        Case "INSERT" : r.CurCmd = &HC3
                        Case "UPDATE" : r.CurCmd = &HC5
                        Case "DELETE" : r.CurCmd = &HC4
                        Case Else : r.RowCount = -1
                    End Select
                End If
            End Using
        End Using
        If st.Verb = "CREATETABLE" Then
            Using c = m_Cnx.CreateCommand
                c.Transaction = m_Tran
                For Each sql In st.After
                    c.CommandText = sql
                    c.ExecuteNonQuery()
                Next
                For Each col In st.IdentityBigint
                    c.CommandText = "INSERT INTO tsql_identity VALUES ($t, $c, 'bigint')"
                    c.Parameters.Clear() : c.Parameters.AddWithValue("$t", st.Table) : c.Parameters.AddWithValue("$c", col)
                    c.ExecuteNonQuery()
                Next
            End Using
            LoadIdentities()
        End If
        Return r
    End Function

    ''' <summary>The full declared type (with precision) of a table column; the reader gives it without.</summary>
    Private Function DeclaredType(tbl As String, col As String, decl As String) As String
        If tbl Is Nothing OrElse Not (decl.Equals("decimal", StringComparison.OrdinalIgnoreCase) OrElse decl.Equals("numeric", StringComparison.OrdinalIgnoreCase)) Then Return decl
        Using c = m_Cnx.CreateCommand
            c.CommandText = "SELECT type FROM pragma_table_info($t) WHERE name = $c"
            c.Parameters.AddWithValue("$t", tbl) : c.Parameters.AddWithValue("$c", col)
            Dim r = c.ExecuteScalar
            Return If(r Is Nothing, decl, CStr(r))
        End Using
    End Function
End Class

Public Class TdsException
    Inherits Exception
    Public Number As Integer
    Public Sub New(n As Integer, message As String)
        MyBase.New(message)
        Number = n
    End Sub
End Class
