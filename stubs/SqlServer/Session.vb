' Stand-in for SQL Server: one client connection (PRELOGIN, LOGIN7, SQL batches, RPC sp_executesql,
' transaction manager requests, attention), answered from the Engine.

Public Class Session
    Private ReadOnly m_Client As TcpClient
    Private m_Tds As TdsStream
    Private ReadOnly m_Engine As New Engine
    Private m_TranId As Long = 0

    Public Sub New(c As TcpClient)
        m_Client = c
    End Sub

    Public Sub Run()
        Try
            Using m_Client
                m_Client.NoDelay = True
                m_Tds = New TdsStream(m_Client.GetStream)
                Do
                    Dim type As Byte
                    Dim data = m_Tds.ReadMessage(type)
                    If data Is Nothing Then Exit Do
                    Select Case type
                        Case &H12 : PreLogin()
                        Case &H10 : If Not Login(data) Then Exit Do
                        Case &H1 : Batch(data)
                        Case &H3 : Rpc(data)
                        Case &HE : TransactionManager(data)
                        ' Attention gets an immediate DONE with the attention flag but cancels
                        ' nothing, because each batch here finishes before the next message is
                        ' read; SQL Server stops the running request.
                        Case &H6
                            Dim w As New TdsWriter
                            w.Done(&HFD, &H20, 0, 0)
                            m_Tds.WriteMessage(4, w.ToArray)
                        Case Else
                            Dim w As New TdsWriter
                            w.Error(40000, "Message TDS de type " & type & " non pris en charge.")
                            w.Done(&HFD, 2, 0, 0)
                            m_Tds.WriteMessage(4, w.ToArray)
                    End Select
                Loop
            End Using
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Finally
            m_Engine.Dispose()
        End Try
    End Sub

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        Dim opts As (Token As Byte, Data As Byte())() = {
            (0, New Byte() {12, 0, 7, &HD0, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (3, New Byte() {0, 0, 0, 0}), (4, New Byte() {0})}
        Dim w As New TdsWriter
        Dim offset = opts.Length * 5 + 1
        For Each o In opts
            w.B(o.Token) : w.B(offset >> 8) : w.B(offset And &HFF) : w.B(o.Data.Length >> 8) : w.B(o.Data.Length And &HFF)
            offset += o.Data.Length
        Next
        w.B(&HFF)
        For Each o In opts
            w.Bytes(o.Data)
        Next
        m_Tds.WriteMessage(4, w.ToArray)
    End Sub

    Private Function Login(d As Byte()) As Boolean
        Dim r As New TdsReader(d)
        Dim packetSize = BitConverter.ToInt32(d, 8)
        Dim lire = Function(pos As Integer) Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, pos), BitConverter.ToUInt16(d, pos + 2) * 2)
        ' Only the database name is taken from LOGIN7; user name and password are never read, so
        ' any login whose catalog opens succeeds, unlike SQL Server, which authenticates it.
        Dim base = lire(68)
        If base = "" Then base = "master"
        Dim w As New TdsWriter
        Try
            m_Engine.Open(base)
        Catch ex As TdsException
            w.Error(ex.Number, ex.Message, 11)
            w.Done(&HFD, 2, 0, 0)
            m_Tds.WriteMessage(4, w.ToArray)
            Return False
        End Try
        If packetSize < 512 OrElse packetSize > 32767 Then packetSize = 4096
        w.EnvChange(1, m_Engine.Catalog, "master")
        w.EnvChangeBytes(7, Collation, New Byte() {})
        w.EnvChange(2, "us_english", "")
        ' LOGINACK: interface, TDS 7.4, program name, version 12.0.2000
        Dim la As New TdsWriter
        la.B(1) : la.Bytes(New Byte() {&H74, 0, 0, 4}) : la.BVarchar("Microsoft SQL Server") : la.B(12) : la.B(0) : la.B(7) : la.B(&HD0)
        w.B(&HAD) : w.U16(la.Length) : w.Bytes(la.ToArray)
        w.EnvChange(4, packetSize.ToString, "4096")
        w.Done(&HFD, 0, 0, 0)
        m_Tds.WriteMessage(4, w.ToArray)
        m_Tds.PacketSize = packetSize
        Return True
    End Function

    Private Sub Batch(d As Byte())
        Dim r As New TdsReader(d)
        r.SkipAllHeaders()
        Dim sql = Encoding.Unicode.GetString(d, r.Pos, d.Length - r.Pos)
        Dim w As New TdsWriter
        Run(w, sql, Nothing, &HFD)
        m_Tds.WriteMessage(4, w.ToArray)
    End Sub

    Private Sub Rpc(d As Byte())
        Dim r As New TdsReader(d)
        r.SkipAllHeaders()
        Dim w As New TdsWriter
        Do
            Dim nomLen = r.U16()
            Dim proc As String
            If nomLen = &HFFFF Then
                proc = "#" & r.U16()
            Else
                proc = Encoding.Unicode.GetString(r.Bytes(nomLen * 2))
            End If
            r.U16()
            Dim valeurs As New List(Of KeyValuePair(Of String, Object))
            Dim erreur As String = Nothing
            While Not r.AtEnd AndAlso r.Data(r.Pos) <> &HFF AndAlso r.Data(r.Pos) <> &H80
                Dim nom = r.BVarchar()
                ' The status flags byte is skipped, so output parameters are never sent back,
                ' unlike SQL Server.
                r.B()
                Try
                    valeurs.Add(New KeyValuePair(Of String, Object)(nom, LireValeur(r)))
                Catch ex As NotSupportedException
                    erreur = ex.Message
                    Exit While
                End Try
            End While
            If erreur IsNot Nothing Then
                w.Error(8016, erreur)
                w.Done(&HFE, 2, 0, 0)
                Exit Do
            End If
            ' Only sp_executesql runs; any other procedure gets error 2812, and the declaration
            ' string (second value) is never checked against the values, as SQL Server does.
            If (proc = "#10" OrElse proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)) AndAlso valeurs.Count > 0 Then
                Dim params As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For k = 2 To valeurs.Count - 1
                    Dim n = valeurs(k).Key
                    If Not n.StartsWith("@") Then n = "@" & n
                    params(n) = valeurs(k).Value
                Next
                Run(w, Convert.ToString(valeurs(0).Value), params, &HFF)
            Else
                w.Error(2812, "Could not find stored procedure '" & proc & "'.")
                w.Done(&HFE, 2, 0, 0)
            End If
            If r.AtEnd Then Exit Do
            r.B()
        Loop
        m_Tds.WriteMessage(4, w.ToArray)
    End Sub

    ''' <summary>Runs a batch and writes its results; doneToken is DONE (batch) or DONEINPROC (RPC).</summary>
    Private Sub Run(w As TdsWriter, sql As String, params As Dictionary(Of String, Object), doneToken As Integer)
        Dim rpc = doneToken = &HFF
        Dim ok = True
        ' Statements run one at a time so that an error stops the batch after those already done.
        Dim lot As New List(Of StatementResult)
        Try
            For Each toks In SplitBatch(sql)
                Dim res = m_Engine.ExecuteStatement(toks, params)
                If res IsNot Nothing Then lot.Add(res)
            Next
        Catch ex As TdsException
            ok = False
            EcrireResultats(w, lot, doneToken, False)
            w.Error(ex.Number, ex.Message)
        Catch ex As SqliteException
            ok = False
            EcrireResultats(w, lot, doneToken, False)
            ' Constraint failures become 2627 and every other SQLite error 102, whatever SQL
            ' Server would raise.
            w.Error(If(ex.SqliteErrorCode = 19, 2627, 102), ex.Message.Replace("SQLite Error " & ex.SqliteErrorCode & ": ", "").Split(ChrW(10))(0).Trim)
        Catch ex As Exception
            ok = False
            EcrireResultats(w, lot, doneToken, False)
            w.Error(50000, ex.Message)
        End Try
        If ok Then EcrireResultats(w, lot, doneToken, Not rpc)
        If rpc Then
            w.B(&H79) : w.I32(If(ok, 0, -6))
            w.Done(&HFE, If(ok, 0, 2), 0, 0)
        ElseIf Not ok OrElse lot.Count = 0 Then
            w.Done(&HFD, If(ok, 0, 2), 0, 0)
        End If
    End Sub

    ''' <summary>Writes each statement's rows and DONE; the last DONE of a batch ends the reply
    ''' unless more tokens follow (an error, or an RPC's DONEPROC).</summary>
    Private Sub EcrireResultats(w As TdsWriter, lot As List(Of StatementResult), doneToken As Integer, dernierFinit As Boolean)
        For i = 0 To lot.Count - 1
            Dim res = lot(i)
            If res.NewCatalog IsNot Nothing Then w.EnvChange(1, res.NewCatalog, "")
            If res.Columns IsNot Nothing Then
                WriteColMetadata(w, res.Columns)
                For Each ligne In res.Rows
                    WriteRow(w, res.Columns, ligne)
                Next
            End If
            Dim statut = If(res.RowCount >= 0, &H10, 0)
            If Not (dernierFinit AndAlso i = lot.Count - 1) Then statut = statut Or 1
            w.Done(doneToken, statut, res.CurCmd, Math.Max(0, res.RowCount))
        Next
    End Sub

    Private Sub TransactionManager(d As Byte())
        Dim r As New TdsReader(d)
        r.SkipAllHeaders()
        Dim req = r.U16()
        Dim w As New TdsWriter
        Try
            ' Only begin, commit and rollback act; other request types get a plain DONE, and the
            ' descriptor is a per-session counter.
            Select Case req
                Case 5
                    m_Engine.BeginTran()
                    m_TranId += 1
                    w.EnvChangeBytes(8, BitConverter.GetBytes(m_TranId), New Byte() {})
                Case 7
                    m_Engine.CommitTran()
                    w.EnvChangeBytes(9, New Byte() {}, BitConverter.GetBytes(m_TranId))
                Case 8
                    m_Engine.RollbackTran()
                    w.EnvChangeBytes(10, New Byte() {}, BitConverter.GetBytes(m_TranId))
            End Select
            w.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            w.Error(50000, ex.Message)
            w.Done(&HFD, 2, 0, 0)
        End Try
        m_Tds.WriteMessage(4, w.ToArray)
    End Sub
End Class
