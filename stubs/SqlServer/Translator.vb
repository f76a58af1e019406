' Stand-in for SQL Server: turns the T-SQL that the parts send into SQLite statements.
' Covers: [names], dbo. prefixes, N'...' and date literals, TOP n, SCOPE_IDENTITY()/@@IDENTITY,
' GETDATE(), ISNULL, LEN, CAST/CONVERT/FLOOR, catalog views (sys.*, INFORMATION_SCHEMA.*),
' OBJECT_ID, WITH (NOLOCK), and CREATE TABLE with IDENTITY and the case-insensitive collation.

Public Enum TokKind
    Ws
    Word
    Str
    Quoted
    Num
    Param
    Punct
End Enum

Public Class Tok
    Public Kind As TokKind
    Public Text As String
    Public Sub New(k As TokKind, t As String)
        Kind = k : Text = t
    End Sub
    Public Function IsWord(w As String) As Boolean
        Return Kind = TokKind.Word AndAlso String.Equals(Text, w, StringComparison.OrdinalIgnoreCase)
    End Function
    Public Function IsP(p As String) As Boolean
        Return Kind = TokKind.Punct AndAlso Text = p
    End Function
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>One translated statement: its SQLite text and what kind of T-SQL statement it was.</summary>
Public Class Statement
    Public Verb As String = ""
    Public Sql As String = ""
    Public Arg As String = ""
    Public IdentityBigint As New List(Of String)
    Public After As New List(Of String)
    Public Table As String = ""
End Class

Public Module Translator

    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        While i < sql.Length
            Dim c = sql(i)
            Dim debut = i
            If Char.IsWhiteSpace(c) Then
                While i < sql.Length AndAlso Char.IsWhiteSpace(sql(i)) : i += 1 : End While
                r.Add(New Tok(TokKind.Ws, sql.Substring(debut, i - debut)))
            ElseIf c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                While i < sql.Length AndAlso sql(i) <> vbLf : i += 1 : End While
                r.Add(New Tok(TokKind.Ws, " "))
            ElseIf c = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                Dim f = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(f < 0, sql.Length, f + 2)
                r.Add(New Tok(TokKind.Ws, " "))
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder
                i += 1
                While i < sql.Length
                    If sql(i) = "'"c Then
                        If i + 1 < sql.Length AndAlso sql(i + 1) = "'"c Then
                            sb.Append("'"c) : i += 2 : Continue While
                        End If
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok(TokKind.Str, sb.ToString))
            ElseIf c = "["c Then
                ' A doubled ]] inside a bracketed name is not read as an escaped bracket here,
                ' unlike SQL Server; the name stops at the first ].
                Dim f = sql.IndexOf("]"c, i)
                If f < 0 Then f = sql.Length
                r.Add(New Tok(TokKind.Quoted, sql.Substring(i + 1, f - i - 1)))
                i = f + 1
            ElseIf c = """"c Then
                Dim f = sql.IndexOf(""""c, i + 1)
                If f < 0 Then f = sql.Length
                r.Add(New Tok(TokKind.Quoted, sql.Substring(i + 1, f - i - 1)))
                i = f + 1
            ElseIf c = "@"c Then
                i += 1
                While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "@"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c) : i += 1 : End While
                r.Add(New Tok(TokKind.Param, sql.Substring(debut, i - debut)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < sql.Length AndAlso Char.IsDigit(sql(i + 1))) Then
                While i < sql.Length AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c OrElse ((sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < sql.Length AndAlso (Char.IsDigit(sql(i + 1)) OrElse sql(i + 1) = "-"c))) : i += 1 : End While
                r.Add(New Tok(TokKind.Num, sql.Substring(debut, i - debut)))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c) : i += 1 : End While
                r.Add(New Tok(TokKind.Word, sql.Substring(debut, i - debut)))
            Else
                Dim deux = If(i + 1 < sql.Length, sql.Substring(i, 2), "")
                If deux = "<>" OrElse deux = "!=" OrElse deux = ">=" OrElse deux = "<=" OrElse deux = "||" Then
                    r.Add(New Tok(TokKind.Punct, deux)) : i += 2
                Else
                    r.Add(New Tok(TokKind.Punct, c.ToString)) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    ''' <summary>Splits a batch at ';' and at GO lines.</summary>
    Public Function SplitBatch(sql As String) As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim toks = Tokenize(sql)
        For k = 0 To toks.Count - 1
            Dim t = toks(k)
            Dim estGo = t.IsWord("GO") AndAlso (k = 0 OrElse (toks(k - 1).Kind = TokKind.Ws AndAlso toks(k - 1).Text.Contains(vbLf))) AndAlso
                        (k = toks.Count - 1 OrElse (toks(k + 1).Kind = TokKind.Ws AndAlso toks(k + 1).Text.Contains(vbLf)))
            If t.IsP(";") OrElse estGo Then
                If cur.Any(Function(x) x.Kind <> TokKind.Ws) Then res.Add(cur)
                cur = New List(Of Tok)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Any(Function(x) x.Kind <> TokKind.Ws) Then res.Add(cur)
        Return res
    End Function

    Private Function Q(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    Private Function Texte(toks As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder
        For Each t In toks
            Select Case t.Kind
                Case TokKind.Str : sb.Append(Q(t.Text))
                Case TokKind.Quoted : sb.Append(""""c).Append(t.Text.Replace("""", """""")).Append(""""c)
                Case Else : sb.Append(t.Text)
            End Select
        Next
        Return sb.ToString
    End Function

    ''' <summary>Index of the next non-blank token at or after i, or -1.</summary>
    Private Function NextTok(t As List(Of Tok), i As Integer) As Integer
        While i < t.Count
            If t(i).Kind <> TokKind.Ws Then Return i
            i += 1
        End While
        Return -1
    End Function

    Private Function Fermante(t As List(Of Tok), ouvrante As Integer) As Integer
        Dim prof = 0
        For i = ouvrante To t.Count - 1
            If t(i).IsP("(") Then prof += 1
            If t(i).IsP(")") Then
                prof -= 1
                If prof = 0 Then Return i
            End If
        Next
        Return t.Count - 1
    End Function

    Private ReadOnly MotsTexte As String() = {"varchar", "nvarchar", "char", "nchar", "text", "ntext", "uniqueidentifier", "sysname", "xml"}

    Public Function Translate(toks0 As List(Of Tok)) As Statement
        Dim st As New Statement
        Dim t As New List(Of Tok)(toks0)
        Dim p0 = NextTok(t, 0)
        If p0 < 0 Then Return st
        st.Verb = t(p0).Text.ToUpperInvariant
        Dim p1 = NextTok(t, p0 + 1)
        Dim mot1 = If(p1 >= 0, t(p1).Text.ToUpperInvariant, "")

        Select Case st.Verb
            Case "SET", "PRINT", "DECLARE"
                ' These statements are ignored here, so variables named in DECLARE do not exist
                ' afterwards and SET options such as NOCOUNT have no effect, unlike SQL Server,
                ' which runs them.
                st.Verb = "NOOP" : Return st
            Case "USE"
                st.Arg = t(p1).Text : Return st
            Case "BEGIN"
                If mot1.StartsWith("TRAN") Then st.Verb = "SQL" : st.Sql = "BEGIN" : Return st
            Case "COMMIT", "ROLLBACK"
                st.Sql = st.Verb : st.Verb = "SQL" : Return st
            Case "CREATE", "DROP"
                If mot1 = "DATABASE" Then
                    st.Verb &= "DATABASE" : st.Arg = t(NextTok(t, p1 + 1)).Text : Return st
                End If
        End Select

        ' Names, prefixes, literals
        For i = 0 To t.Count - 1
            Dim k = t(i)
            If k.Kind = TokKind.Str Then
                Dim d As Date
                If k.Text.Length >= 8 AndAlso k.Text.Length <= 30 AndAlso Char.IsDigit(k.Text(0)) AndAlso LireDate(k.Text, d) Then
                    t(i) = New Tok(TokKind.Str, DateTexte(d))
                ElseIf k.Text.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse k.Text.Equals("False", StringComparison.OrdinalIgnoreCase) Then
                    ' col = 'True' : SQL Server converts the text to a bit.
                    Dim a = i - 1
                    While a >= 0 AndAlso t(a).Kind = TokKind.Ws : a -= 1 : End While
                    If a >= 0 AndAlso t(a).IsP("=") Then t(i) = New Tok(TokKind.Num, If(k.Text.Length = 4, "1", "0"))
                End If
            End If
        Next
        Dim j = 0
        While j < t.Count
            Dim k = t(j)
            If (k.IsWord("dbo") OrElse (k.Kind = TokKind.Quoted AndAlso k.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase))) AndAlso j + 1 < t.Count AndAlso t(j + 1).IsP(".") Then
                t.RemoveRange(j, 2) : Continue While
            End If
            ' WITH (NOLOCK) and friends
            If k.IsWord("WITH") Then
                Dim a = NextTok(t, j + 1)
                If a > 0 AndAlso t(a).IsP("(") Then
                    Dim b = NextTok(t, a + 1)
                    ' Table hints are removed outright, so none of SQL Server's locking behaviour
                    ' is reproduced; with NOLOCK, for example, SQL Server allows dirty reads, but
                    ' that never happens here.
                    If b > 0 AndAlso (t(b).IsWord("NOLOCK") OrElse t(b).IsWord("ROWLOCK") OrElse t(b).IsWord("UPDLOCK") OrElse t(b).IsWord("READPAST") OrElse t(b).IsWord("HOLDLOCK")) Then
                        t.RemoveRange(j, Fermante(t, a) - j + 1) : Continue While
                    End If
                End If
            End If
            If (k.IsWord("sys") OrElse k.IsWord("INFORMATION_SCHEMA")) AndAlso j + 2 < t.Count AndAlso t(j + 1).IsP(".") Then
                Dim nom = k.Text.ToLowerInvariant & "_" & t(j + 2).Text.ToLowerInvariant
                Dim vues As New Dictionary(Of String, String) From {
                    {"sys_tables", "tsql_sys_tables"}, {"sys_objects", "tsql_sys_objects"}, {"sys_views", "tsql_sys_views"},
                    {"sys_columns", "tsql_sys_columns"}, {"sys_databases", "tsql_sys_databases"},
                    {"information_schema_tables", "tsql_is_tables"}, {"information_schema_columns", "tsql_is_columns"}}
                If vues.ContainsKey(nom) Then
                    t.RemoveRange(j, 3)
                    t.Insert(j, New Tok(TokKind.Word, vues(nom)))
                    If nom = "sys_databases" Then st.Arg = "databases"
                    Continue While
                End If
            End If
            If k.IsWord("sysobjects") Then t(j) = New Tok(TokKind.Word, "tsql_sys_objects")
            If k.Kind = TokKind.Param Then
                Select Case k.Text.ToUpperInvariant
                    Case "@@IDENTITY" : t(j) = New Tok(TokKind.Word, "last_insert_rowid()")
                    Case "@@ROWCOUNT" : t(j) = New Tok(TokKind.Word, "changes()")
                    Case "@@VERSION" : t(j) = New Tok(TokKind.Str, "Microsoft SQL Server 2014 - 12.0.2000.8 (stand-in over SQLite)")
                    ' @@SPID is always 51 in this stub; in SQL Server it gives the current
                    ' session's own id, which differs from one connection to another.
                    Case "@@SPID" : t(j) = New Tok(TokKind.Num, "51")
                    Case "@@TRANCOUNT" : t(j) = New Tok(TokKind.Word, "tsql_trancount()")
                End Select
            End If
            If k.Kind = TokKind.Word Then
                Dim n = NextTok(t, j + 1)
                Dim appel = n > 0 AndAlso t(n).IsP("(")
                If appel Then
                    Select Case k.Text.ToUpperInvariant
                        Case "ISNULL" : t(j) = New Tok(TokKind.Word, "IFNULL")
                        Case "GETDATE", "CURRENT_TIMESTAMP", "SYSDATETIME" : t(j) = New Tok(TokKind.Word, "tsql_getdate")
                        Case "GETUTCDATE" : t(j) = New Tok(TokKind.Word, "tsql_getutcdate")
                        ' The argument is dropped, so IDENT_CURRENT('T') gives the last rowid
                        ' inserted on this connection, whatever the table; SQL Server gives the
                        ' last identity value for table T from any session.
                        Case "SCOPE_IDENTITY", "IDENT_CURRENT" : t(j) = New Tok(TokKind.Word, "last_insert_rowid") : t.RemoveRange(n + 1, Fermante(t, n) - n - 1)
                        ' SQLite length counts trailing blanks, while SQL Server's LEN ignores
                        ' them. DATALENGTH gives a byte count in SQL Server, but characters here.
                        Case "LEN", "DATALENGTH" : t(j) = New Tok(TokKind.Word, "length")
                        Case "FLOOR" : t(j) = New Tok(TokKind.Word, "tsql_floor")
                        Case "CEILING" : t(j) = New Tok(TokKind.Word, "tsql_ceiling")
                        Case "NEWID" : t(j) = New Tok(TokKind.Word, "tsql_newid")
                        Case "OBJECT_ID" : t(j) = New Tok(TokKind.Word, "tsql_object_id")
                        Case "DB_NAME" : t(j) = New Tok(TokKind.Word, "tsql_db_name")
                        Case "YEAR", "MONTH", "DAY" : t(j) = New Tok(TokKind.Word, "tsql_" & k.Text.ToLowerInvariant)
                        Case "DATEADD", "DATEDIFF", "DATEPART"
                            ' The first argument is a date part keyword: pass it as a string.
                            Dim a = NextTok(t, n + 1)
                            If a > 0 AndAlso t(a).Kind = TokKind.Word Then t(a) = New Tok(TokKind.Str, t(a).Text.ToLowerInvariant)
                            t(j) = New Tok(TokKind.Word, "tsql_" & k.Text.ToLowerInvariant)
                        Case "CAST"
                            ' CAST(expr AS type) -> tsql_cast(expr, 'type')
                            Dim f = Fermante(t, n)
                            Dim prof = 0
                            For m = n + 1 To f - 1
                                If t(m).IsP("(") Then prof += 1
                                If t(m).IsP(")") Then prof -= 1
                                If prof = 0 AndAlso t(m).IsWord("AS") Then
                                    Dim typ = Texte(t.GetRange(m + 1, f - m - 1)).Trim
                                    t.RemoveRange(m, f - m)
                                    t.Insert(m, New Tok(TokKind.Punct, ","))
                                    t.Insert(m + 1, New Tok(TokKind.Str, typ.ToLowerInvariant))
                                    Exit For
                                End If
                            Next
                            t(j) = New Tok(TokKind.Word, "tsql_cast")
                        Case "CONVERT"
                            ' CONVERT(type, expr[, style]) -> tsql_convert('type', expr, style)
                            Dim a = NextTok(t, n + 1)
                            Dim prof = 0
                            For m = a To t.Count - 1
                                If t(m).IsP("(") Then prof += 1
                                If t(m).IsP(")") Then prof -= 1
                                If prof = 0 AndAlso t(m).IsP(",") Then
                                    Dim typ = Texte(t.GetRange(a, m - a)).Trim
                                    t.RemoveRange(a, m - a)
                                    t.Insert(a, New Tok(TokKind.Str, typ.ToLowerInvariant))
                                    Exit For
                                End If
                            Next
                            t(j) = New Tok(TokKind.Word, "tsql_convert")
                    End Select
                End If
            End If
            j += 1
        End While

        ' Statement forms
        p0 = NextTok(t, 0)
        p1 = NextTok(t, p0 + 1)
        Select Case st.Verb
            Case "SELECT"
                ' TOP n [PERCENT] -> LIMIT n
                Dim a = p1
                If a > 0 AndAlso (t(a).IsWord("DISTINCT") OrElse t(a).IsWord("ALL")) Then a = NextTok(t, a + 1)
                If a > 0 AndAlso t(a).IsWord("TOP") Then
                    Dim b = NextTok(t, a + 1)
                    Dim limite As String
                    Dim fin As Integer
                    If t(b).IsP("(") Then
                        fin = Fermante(t, b)
                        limite = Texte(t.GetRange(b + 1, fin - b - 1))
                    Else
                        fin = b
                        limite = t(b).Text
                    End If
                    t.RemoveRange(a, fin - a + 1)
                    t.Add(New Tok(TokKind.Ws, " LIMIT " & limite))
                End If
            Case "INSERT"
                If p1 > 0 AndAlso Not t(p1).IsWord("INTO") Then t.Insert(p1, New Tok(TokKind.Word, "INTO "))
            Case "DELETE"
                If p1 > 0 AndAlso Not t(p1).IsWord("FROM") Then t.Insert(p1, New Tok(TokKind.Word, "FROM "))
            Case "CREATE"
                If mot1 = "TABLE" Then CreateTable(t, st)
                If mot1 = "UNIQUE" OrElse mot1 = "INDEX" OrElse mot1 = "CLUSTERED" OrElse mot1 = "NONCLUSTERED" Then
                    t.RemoveAll(Function(x) x.IsWord("CLUSTERED") OrElse x.IsWord("NONCLUSTERED"))
                    Dim w = t.FindIndex(Function(x) x.IsWord("WITH"))
                    If w > 0 Then t.RemoveRange(w, t.Count - w)
                End If
            Case "ALTER"
                Dim a = NextTok(t, NextTok(t, p1 + 1) + 1)
                If mot1 = "TABLE" AndAlso a > 0 AndAlso t(a).IsWord("ADD") Then
                    Dim b = NextTok(t, a + 1)
                    ' ALTER TABLE ADD CONSTRAINT is skipped, so the constraint is never created or
                    ' enforced, unlike SQL Server. Any ALTER other than ALTER TABLE ADD is
                    ' likewise a no-op further down.
                    If t(b).IsWord("CONSTRAINT") Then st.Verb = "NOOP" : Return st
                    t.Insert(a + 1, New Tok(TokKind.Word, " COLUMN"))
                    For m = a + 2 To t.Count - 1
                        Dim tm = t(m)
                        If MotsTexte.Any(Function(x) tm.IsWord(x)) Then
                            Dim fin = m
                            Dim c = NextTok(t, m + 1)
                            If c > 0 AndAlso t(c).IsP("(") Then fin = Fermante(t, c)
                            t.Insert(fin + 1, New Tok(TokKind.Word, " COLLATE TSQL"))
                            Exit For
                        End If
                    Next
                    t.RemoveAll(Function(x) x.IsWord("max"))
                Else
                    st.Verb = "NOOP" : Return st
                End If
        End Select
        If st.Verb <> "CREATETABLE" Then st.Sql = Texte(t).Trim
        Return st
    End Function

    ''' <summary>CREATE TABLE: IDENTITY columns become INTEGER PRIMARY KEY AUTOINCREMENT, text columns
    ''' get the case-insensitive collation, storage clauses go.</summary>
    Private Sub CreateTable(t As List(Of Tok), st As Statement)
        Dim ouv = t.FindIndex(Function(x) x.IsP("("))
        If ouv < 0 Then Return
        Dim nomIdx = ouv - 1
        While t(nomIdx).Kind = TokKind.Ws : nomIdx -= 1 : End While
        st.Table = t(nomIdx).Text
        Dim ferme = Fermante(t, ouv)
        ' Split the definitions at top-level commas
        Dim defs As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim prof = 0
        For i = ouv + 1 To ferme - 1
            If t(i).IsP("(") Then prof += 1
            If t(i).IsP(")") Then prof -= 1
            If prof = 0 AndAlso t(i).IsP(",") Then defs.Add(cur) : cur = New List(Of Tok) : Continue For
            cur.Add(t(i))
        Next
        defs.Add(cur)
        Dim identites As New List(Of String)
        Dim bits As New List(Of String)
        Dim sorties As New List(Of String)
        For Each d In defs
            Dim mots = d.Where(Function(x) x.Kind <> TokKind.Ws).ToList
            If mots.Count = 0 Then Continue For
            ' Apart from a primary key, table constraints (UNIQUE, FOREIGN KEY and named
            ' CONSTRAINT clauses) are dropped here. SQL Server would enforce them.
            If mots(0).IsWord("CONSTRAINT") OrElse mots(0).IsWord("PRIMARY") OrElse mots(0).IsWord("UNIQUE") OrElse mots(0).IsWord("FOREIGN") Then
                ' Table constraint: keep a primary key that is not the identity column.
                Dim pk = mots.FindIndex(Function(x) x.IsWord("PRIMARY"))
                If pk >= 0 Then
                    Dim ouvK = mots.FindIndex(pk, Function(x) x.IsP("("))
                    Dim colsK = mots.Skip(ouvK + 1).TakeWhile(Function(x) Not x.IsP(")")).Where(Function(x) x.Kind = TokKind.Word OrElse x.Kind = TokKind.Quoted).Where(Function(x) Not x.IsWord("ASC") AndAlso Not x.IsWord("DESC")).Select(Function(x) x.Text).ToList
                    If Not (colsK.Count = 1 AndAlso identites.Contains(colsK(0), StringComparer.OrdinalIgnoreCase)) Then
                        sorties.Add("PRIMARY KEY (" & String.Join(", ", colsK.Select(Function(x) """" & x & """")) & ")")
                    End If
                End If
                Continue For
            End If
            Dim nom = mots(0).Text
            Dim typ = mots(1).Text.ToLowerInvariant
            Dim reste = mots.Skip(2).ToList
            Dim taille = ""
            If reste.Count > 0 AndAlso reste(0).IsP("(") Then
                Dim f = reste.FindIndex(Function(x) x.IsP(")"))
                taille = "(" & String.Join("", reste.Skip(1).Take(f - 1).Select(Function(x) x.Text)) & ")"
                reste.RemoveRange(0, f + 1)
                If taille.Equals("(max)", StringComparison.OrdinalIgnoreCase) Then taille = ""
            End If
            If typ = "bit" Then bits.Add(nom)
            Dim ident = reste.FindIndex(Function(x) x.IsWord("IDENTITY"))
            Dim sb As New StringBuilder
            sb.Append(""""c).Append(nom).Append(""" ")
            If ident >= 0 Then
                ' IDENTITY(seed, increment) loses its arguments, so numbering follows SQLite
                ' AUTOINCREMENT rather than the given seed and step. The column is also made the
                ' primary key, which IDENTITY alone does not do in SQL Server.
                If reste.Count > ident + 1 AndAlso reste(ident + 1).IsP("(") Then reste.RemoveRange(ident, reste.FindIndex(ident, Function(x) x.IsP(")")) - ident + 1) Else reste.RemoveAt(ident)
                identites.Add(nom)
                If typ = "bigint" Then st.IdentityBigint.Add(nom)
                reste.RemoveAll(Function(x) x.IsWord("PRIMARY") OrElse x.IsWord("KEY") OrElse x.IsWord("CLUSTERED") OrElse x.IsWord("NONCLUSTERED"))
                sb.Append("INTEGER PRIMARY KEY AUTOINCREMENT")
            Else
                sb.Append(typ).Append(taille)
                reste.RemoveAll(Function(x) x.IsWord("CLUSTERED") OrElse x.IsWord("NONCLUSTERED"))
                If MotsTexte.Contains(typ) AndAlso Not reste.Any(Function(x) x.IsWord("COLLATE")) Then sb.Append(" COLLATE TSQL")
            End If
            Dim col = reste.FindIndex(Function(x) x.IsWord("COLLATE"))
            ' The named collation is replaced by TSQL whatever it was, so even a case-sensitive
            ' collation becomes case-insensitive here.
            If col >= 0 Then reste.RemoveAt(col) : reste.RemoveAt(col) : sb.Append(" COLLATE TSQL")
            For Each x In reste
                sb.Append(" "c).Append(Texte({x}))
            Next
            sorties.Add(sb.ToString)
        Next
        st.Sql = "CREATE TABLE """ & st.Table & """ (" & vbLf & "  " & String.Join("," & vbLf & "  ", sorties) & vbLf & ")"
        st.Verb = "CREATETABLE"
        ' A bit keeps 0 or 1 as in SQL Server: -1 (VB's True) and 'True' become 1, 'False' 0.
        If bits.Count > 0 Then
            ' The trigger turns a string other than 'false' or '0' into 1. SQL Server instead
            ' rejects a string such as 'abc' with a conversion error when it is stored in a bit
            ' column.
            Dim ensembles = String.Join(", ", bits.Select(Function(b) $"""{b}"" = CASE WHEN ""{b}"" IS NULL OR ""{b}"" IN (0, 1) THEN ""{b}"" WHEN lower(""{b}"") IN ('false', '0') THEN 0 ELSE 1 END"))
            Dim test = String.Join(" OR ", bits.Select(Function(b) $"""{b}"" NOT IN (0, 1)"))
            For Each quand In {"INSERT", "UPDATE"}
                st.After.Add($"CREATE TRIGGER ""tsql_bit_{st.Table}_{quand}"" AFTER {quand} ON ""{st.Table}"" BEGIN UPDATE ""{st.Table}"" SET {ensembles} WHERE rowid = NEW.rowid AND ({test}); END")
            Next
        End If
    End Sub
End Module
