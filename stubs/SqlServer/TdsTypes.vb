' Stand-in for SQL Server: SQL types on the wire (RPC parameters in, result columns out) and their
' form in the SQLite files (datetimes as 'yyyy-MM-dd HH:mm:ss.fff' text, bits as 0/1).

Public Enum SqlKind
    TinyInt
    SmallInt
    Int
    BigInt
    Bit
    DateTime
    Float
    Money
    [Decimal]
    Guid
    NVarChar
    VarBinary
End Enum

Public Class ResultColumn
    Public Name As String
    Public Kind As SqlKind
    Public Precision As Integer = 18
    Public Scale As Integer = 0
End Class

Public Module TdsTypes
    Public ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly Origine As New Date(1900, 1, 1)
    Public ReadOnly Latin1 As Encoding = GetLatin1()

    Private Function GetLatin1() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1252)
    End Function

    ''' <summary>Text form of a datetime in the files, rounded as SQL Server's datetime (1/300 s).</summary>
    Public Function DateTexte(d As Date) As String
        Dim ticks300 = CLng(Math.Round((d - d.Date).TotalMilliseconds * 0.3))
        Dim ms = Math.Floor(ticks300 / 0.3)
        Return d.Date.AddMilliseconds(ms).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    Private ReadOnly FormatsDate As String() = {"yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss",
        "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm", "M/d/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy H:mm", "d/M/yyyy",
        "d.M.yyyy H:mm:ss", "d.M.yyyy", "d-M-yyyy H:mm:ss"}

    ''' <summary>Reads a date written as SQL Server accepts it in a literal (month first, then day first).</summary>
    Public Function LireDate(s As String, ByRef d As Date) As Boolean
        Return Date.TryParseExact(s.Trim, FormatsDate, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    ' ---------- RPC parameters ----------

    ''' <summary>Reads one parameter's TYPE_INFO and value, returning the value as SQLite stores it.</summary>
    Public Function LireValeur(r As TdsReader) As Object
        Dim t = r.B()
        Select Case t
            Case &H1F : Return DBNull.Value
            Case &H30 : Return CLng(r.B())
            Case &H32 : Return CLng(r.B())
            Case &H34 : Return CLng(CShort(r.U16()))
            Case &H38 : Return CLng(r.I32())
            Case &H7F : Return r.I64()
            Case &H3B : Return CDbl(BitConverter.ToSingle(r.Bytes(4), 0))
            Case &H3E : Return BitConverter.ToDouble(r.Bytes(8), 0)
            Case &H3C : Return Money(r.Bytes(8))
            Case &H7A : Return r.I32() / 10000.0
            Case &H3D : Return DateTime8(r.Bytes(8))
            Case &H3A : Return SmallDate(r.Bytes(4))
            Case &H24, &H26, &H68, &H6D, &H6E, &H6F
                r.B()
                Dim n = r.B()
                If n = 0 Then Return DBNull.Value
                Dim v = r.Bytes(n)
                Select Case t
                    Case &H24 : Return New Guid(v).ToString.ToUpperInvariant
                    Case &H26, &H68
                        Select Case n
                            Case 1 : Return CLng(v(0))
                            Case 2 : Return CLng(BitConverter.ToInt16(v, 0))
                            Case 4 : Return CLng(BitConverter.ToInt32(v, 0))
                            Case Else : Return BitConverter.ToInt64(v, 0)
                        End Select
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(v, 0)), BitConverter.ToDouble(v, 0))
                    Case &H6E : Return If(n = 4, BitConverter.ToInt32(v, 0) / 10000.0, Money(v))
                    Case Else : Return If(n = 4, SmallDate(v), DateTime8(v))
                End Select
            Case &H6A, &H6C
                r.B() : r.B()
                Dim echelle = r.B()
                Dim n = r.B()
                If n = 0 Then Return DBNull.Value
                Dim signe = r.B()
                Dim v = r.Bytes(n - 1)
                ' Decimal and numeric values become Double, so digits beyond its precision are
                ' lost, unlike SQL Server, which keeps the exact value; money is turned into
                ' Double the same way.
                Dim entier As New Numerics.BigInteger(v.Concat(New Byte() {0}).ToArray)
                Dim d = CDbl(entier) / Math.Pow(10, echelle)
                Return If(signe = 1, d, -d)
            Case &H28
                Dim n = r.B()
                If n = 0 Then Return DBNull.Value
                Dim v = r.Bytes(3)
                Return DateTexte(New Date(1, 1, 1).AddDays(v(0) Or (CInt(v(1)) << 8) Or (CInt(v(2)) << 16)))
            Case &H29, &H2A, &H2B
                Dim echelle = r.B()
                Dim n = r.B()
                If n = 0 Then Return DBNull.Value
                Dim v = r.Bytes(n)
                Dim lt = If(echelle <= 2, 3, If(echelle <= 4, 4, 5))
                Dim temps As Long = 0
                For i = lt - 1 To 0 Step -1
                    temps = (temps << 8) Or v(i)
                Next
                Dim jour As Date = Date.MinValue
                ' datetime2, time and datetimeoffset values end up as datetime text rounded to
                ' 1/300 s, losing finer precision, and the datetimeoffset offset bytes are never
                ' read.
                If t <> &H29 Then jour = New Date(1, 1, 1).AddDays(v(lt) Or (CInt(v(lt + 1)) << 8) Or (CInt(v(lt + 2)) << 16))
                Return DateTexte(jour.AddTicks(temps * CLng(Math.Pow(10, 7 - echelle))))
            Case &HA5, &HAD, &HA7, &HAF, &HE7, &HEF
                Dim maxLen = r.U16()
                If t = &HA7 OrElse t = &HAF OrElse t = &HE7 OrElse t = &HEF Then r.Bytes(5)
                Dim v As Byte()
                If maxLen = &HFFFF Then
                    v = LirePlp(r)
                Else
                    Dim n = r.U16()
                    v = If(n = &HFFFF, Nothing, r.Bytes(n))
                End If
                If v Is Nothing Then Return DBNull.Value
                Select Case t
                    Case &HA5, &HAD : Return v
                    ' Varchar and text bytes are always decoded as code page 1252, ignoring the
                    ' collation skipped above, where SQL Server decodes by that collation.
                    Case &HA7, &HAF : Return Latin1.GetString(v)
                    Case Else : Return Encoding.Unicode.GetString(v)
                End Select
            Case &H22, &H23, &H63
                r.I32()
                If t <> &H22 Then r.Bytes(5)
                Dim n = r.I32()
                If n = -1 Then Return DBNull.Value
                Dim v = r.Bytes(n)
                Select Case t
                    Case &H22 : Return v
                    Case &H23 : Return Latin1.GetString(v)
                    Case Else : Return Encoding.Unicode.GetString(v)
                End Select
            Case Else
                Throw New NotSupportedException("Type de paramètre TDS non pris en charge : 0x" & t.ToString("X2"))
        End Select
    End Function

    Private Function LirePlp(r As TdsReader) As Byte()
        Dim total = r.I64()
        If total = -1 Then Return Nothing
        Dim m As New MemoryStream
        Do
            Dim n = r.I32()
            If n = 0 Then Exit Do
            m.Write(r.Bytes(n), 0, n)
        Loop
        Return m.ToArray
    End Function

    Private Function Money(v As Byte()) As Double
        Dim hi = BitConverter.ToInt32(v, 0)
        Dim lo = BitConverter.ToUInt32(v, 4)
        Return ((CLng(hi) << 32) Or lo) / 10000.0
    End Function

    Private Function DateTime8(v As Byte()) As String
        Dim jours = BitConverter.ToInt32(v, 0)
        Dim ticks = BitConverter.ToUInt32(v, 4)
        Return DateTexte(Origine.AddDays(jours).AddMilliseconds(ticks / 0.3))
    End Function

    Private Function SmallDate(v As Byte()) As String
        Return DateTexte(Origine.AddDays(BitConverter.ToUInt16(v, 0)).AddMinutes(BitConverter.ToUInt16(v, 2)))
    End Function

    ' ---------- Result columns ----------

    ''' <summary>The wire type of a column declared with this SQL type name.</summary>
    Public Function KindOf(decl As String, c As ResultColumn) As Boolean
        Dim d = decl.ToLowerInvariant.Trim
        Dim nom = d
        Dim par = d.IndexOf("("c)
        If par >= 0 Then nom = d.Substring(0, par).Trim
        Select Case nom
            Case "tinyint" : c.Kind = SqlKind.TinyInt
            Case "smallint" : c.Kind = SqlKind.SmallInt
            Case "int", "integer" : c.Kind = SqlKind.Int
            Case "bigint" : c.Kind = SqlKind.BigInt
            Case "bit" : c.Kind = SqlKind.Bit
            ' date, smalldatetime and datetime2 columns all go out as datetime, unlike SQL Server,
            ' which reports each declared type.
            Case "datetime", "smalldatetime", "date", "datetime2" : c.Kind = SqlKind.DateTime
            Case "float", "real", "double" : c.Kind = SqlKind.Float
            Case "money", "smallmoney" : c.Kind = SqlKind.Money
            Case "decimal", "numeric"
                c.Kind = SqlKind.Decimal
                If par >= 0 Then
                    Dim ps = d.Substring(par + 1).TrimEnd(")"c).Split(","c)
                    Integer.TryParse(ps(0).Trim, c.Precision)
                    If ps.Length > 1 Then Integer.TryParse(ps(1).Trim, c.Scale)
                End If
            Case "uniqueidentifier" : c.Kind = SqlKind.Guid
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext", "xml", "sysname" : c.Kind = SqlKind.NVarChar
            Case "varbinary", "binary", "image", "timestamp", "blob" : c.Kind = SqlKind.VarBinary
            Case Else : Return False
        End Select
        Return True
    End Function

    ''' <summary>The wire type of an expression column, from the values it holds.</summary>
    Public Sub KindOfValues(c As ResultColumn, valeurs As IEnumerable(Of Object))
        ' With no non-null value the column is reported as int, while SQL Server types an
        ' expression from its operands, not from its values.
        c.Kind = SqlKind.Int
        For Each v In valeurs
            If v Is Nothing OrElse v Is DBNull.Value Then Continue For
            If TypeOf v Is Long Then
                Dim l = CLng(v)
                If l > Integer.MaxValue OrElse l < Integer.MinValue Then c.Kind = SqlKind.BigInt : Exit For
            ElseIf TypeOf v Is Double Then
                c.Kind = SqlKind.Float : Exit For
            ElseIf TypeOf v Is Byte() Then
                c.Kind = SqlKind.VarBinary : Exit For
            ElseIf Text.RegularExpressions.Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$") Then
                ' GETDATE(), CAST(... AS DATETIME): datetimes in their stored form
                c.Kind = SqlKind.DateTime
            Else
                c.Kind = SqlKind.NVarChar : Exit For
            End If
        Next
    End Sub

    Public Sub WriteColMetadata(w As TdsWriter, cols As List(Of ResultColumn))
        w.B(&H81) : w.U16(cols.Count)
        For Each c In cols
            ' Every column is marked nullable with user type 0, whatever its declaration, where
            ' SQL Server reports the column's real nullability.
            w.I32(0) : w.U16(1)
            Select Case c.Kind
                Case SqlKind.TinyInt : w.B(&H26) : w.B(1)
                Case SqlKind.SmallInt : w.B(&H26) : w.B(2)
                Case SqlKind.Int : w.B(&H26) : w.B(4)
                Case SqlKind.BigInt : w.B(&H26) : w.B(8)
                Case SqlKind.Bit : w.B(&H68) : w.B(1)
                Case SqlKind.DateTime : w.B(&H6F) : w.B(8)
                Case SqlKind.Float : w.B(&H6D) : w.B(8)
                Case SqlKind.Money : w.B(&H6E) : w.B(8)
                Case SqlKind.Decimal : w.B(&H6A) : w.B(17) : w.B(Math.Min(38, Math.Max(1, c.Precision))) : w.B(c.Scale)
                Case SqlKind.Guid : w.B(&H24) : w.B(16)
                ' All text columns go out as nvarchar(max) and all binary as varbinary(max),
                ' losing the declared length and the char/varchar distinction that SQL Server
                ' reports.
                Case SqlKind.NVarChar : w.B(&HE7) : w.U16(&HFFFF) : w.Bytes(Collation)
                Case SqlKind.VarBinary : w.B(&HA5) : w.U16(&HFFFF)
            End Select
            w.BVarchar(c.Name)
        Next
    End Sub

    Public Sub WriteRow(w As TdsWriter, cols As List(Of ResultColumn), valeurs As Object())
        w.B(&HD1)
        For i = 0 To cols.Count - 1
            WriteValue(w, cols(i), valeurs(i))
        Next
    End Sub

    Private Function EstNul(v As Object) As Boolean
        Return v Is Nothing OrElse v Is DBNull.Value
    End Function

    Private Sub WriteValue(w As TdsWriter, c As ResultColumn, v As Object)
        Select Case c.Kind
            Case SqlKind.NVarChar, SqlKind.VarBinary
                If EstNul(v) Then w.I64(-1) : Return
                Dim b As Byte()
                If c.Kind = SqlKind.VarBinary Then
                    b = If(TypeOf v Is Byte(), DirectCast(v, Byte()), Encoding.UTF8.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture)))
                Else
                    Dim s = If(TypeOf v Is Byte(), Encoding.UTF8.GetString(DirectCast(v, Byte())), Convert.ToString(v, CultureInfo.InvariantCulture))
                    b = Encoding.Unicode.GetBytes(s)
                End If
                w.I64(b.Length)
                If b.Length > 0 Then w.I32(b.Length) : w.Bytes(b)
                w.I32(0)
                Return
        End Select
        If EstNul(v) Then w.B(0) : Return
        Try
            Select Case c.Kind
                Case SqlKind.TinyInt : w.B(1) : w.B(CInt(EnEntier(v)))
                Case SqlKind.SmallInt : w.B(2) : w.U16(CInt(EnEntier(v)))
                Case SqlKind.Int : w.B(4) : w.I32(CInt(EnEntier(v)))
                Case SqlKind.BigInt : w.B(8) : w.I64(EnEntier(v))
                Case SqlKind.Bit : w.B(1) : w.B(If(EnEntier(v) <> 0, 1, 0))
                Case SqlKind.Float : w.B(8) : w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v, CultureInfo.InvariantCulture)))
                Case SqlKind.Money
                    Dim l = CLng(Math.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture) * 10000D))
                    w.B(8) : w.I32(CInt(l >> 32)) : w.I32(CInt(l And &HFFFFFFFFL))
                Case SqlKind.Decimal
                    Dim d = Math.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture), c.Scale)
                    Dim entier = New Numerics.BigInteger(Math.Abs(d) * CDec(Math.Pow(10, c.Scale)))
                    Dim octets = entier.ToByteArray
                    Dim v16(15) As Byte
                    Buffer.BlockCopy(octets, 0, v16, 0, Math.Min(16, octets.Length))
                    w.B(17) : w.B(If(d >= 0, 1, 0)) : w.Bytes(v16)
                Case SqlKind.Guid
                    w.B(16) : w.Bytes(Guid.Parse(Convert.ToString(v)).ToByteArray)
                Case SqlKind.DateTime
                    Dim d As Date
                    If TypeOf v Is String Then
                        ' Text that LireDate cannot read is sent as NULL instead of raising a
                        ' conversion error.
                        If Not LireDate(CStr(v), d) Then w.B(0) : Return
                    Else
                        d = Date.FromOADate(Convert.ToDouble(v) - 2415018.5)
                    End If
                    Dim ticks = CLng(Math.Round((d - d.Date).TotalMilliseconds * 0.3))
                    Dim jours = CInt((d.Date - Origine).TotalDays)
                    If ticks >= 25920000 Then ticks -= 25920000 : jours += 1
                    w.B(8) : w.I32(jours) : w.I32(CInt(ticks))
            End Select
        Catch ex As FormatException
            Throw New InvalidOperationException("Valeur '" & Convert.ToString(v) & "' non convertible pour la colonne " & c.Name)
        End Try
    End Sub

    Private Function EnEntier(v As Object) As Long
        If TypeOf v Is Long Then Return CLng(v)
        If TypeOf v Is Double Then Return CLng(Math.Round(CDbl(v)))
        Dim s = Convert.ToString(v, CultureInfo.InvariantCulture).Trim
        If String.Equals(s, "true", StringComparison.OrdinalIgnoreCase) Then Return 1
        If String.Equals(s, "false", StringComparison.OrdinalIgnoreCase) Then Return 0
        Return CLng(Math.Round(Double.Parse(s, CultureInfo.InvariantCulture)))
    End Function
End Module
