' Stand-in for SQL Server: the TDS 7.4 packets and tokens that System.Data.SqlClient reads and writes.

''' <summary>Reads and writes whole TDS messages (one or more packets) on a client stream.</summary>
Public Class TdsStream
    Private ReadOnly m_Stream As Stream
    Public PacketSize As Integer = 4096

    Public Sub New(s As Stream)
        m_Stream = s
    End Sub

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim lu As Integer = 0
        While lu < n
            Dim r = m_Stream.Read(b, lu, n - lu)
            If r <= 0 Then Return Nothing
            lu += r
        End While
        Return b
    End Function

    ''' <summary>Returns the message type and its payload, or Nothing when the client has gone.</summary>
    Public Function ReadMessage(ByRef type As Byte) As Byte()
        Dim data As New MemoryStream
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            type = h(0)
            Dim len = (CInt(h(2)) << 8) Or h(3)
            Dim corps = ReadExact(len - 8)
            If corps Is Nothing Then Return Nothing
            data.Write(corps, 0, corps.Length)
            ' Only the end-of-message bit is read; reset-connection flags are ignored, so session
            ' state is not reset as SQL Server would.
            If (h(1) And 1) = 1 Then Exit Do
        Loop
        Return data.ToArray
    End Function

    Public Sub WriteMessage(type As Byte, data As Byte())
        Dim max = PacketSize - 8
        Dim pos = 0
        Dim id As Byte = 1
        Do
            Dim n = Math.Min(max, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim p(n + 7) As Byte
            ' Bytes 4 and 5 (SPID) stay zero in every packet, where SQL Server puts the session's
            ' process id.
            p(0) = type
            p(1) = If(last, CByte(1), CByte(0))
            p(2) = CByte((n + 8) >> 8)
            p(3) = CByte((n + 8) And &HFF)
            p(6) = id
            Buffer.BlockCopy(data, pos, p, 8, n)
            m_Stream.Write(p, 0, p.Length)
            id = CByte((id + 1) And &HFF)
            pos += n
            If last Then Exit Do
        Loop
        m_Stream.Flush()
    End Sub
End Class

''' <summary>Builds a token stream (little-endian values, UCS-2 strings).</summary>
Public Class TdsWriter
    Private ReadOnly m As New MemoryStream

    Public Sub B(v As Integer)
        m.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        m.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        m.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Bytes(v As Byte())
        m.Write(v, 0, v.Length)
    End Sub
    Public Sub BVarchar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarchar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public ReadOnly Property Length As Integer
        Get
            Return CInt(m.Length)
        End Get
    End Property
    Public Function ToArray() As Byte()
        Return m.ToArray
    End Function

    ' Tokens
    Public Sub EnvChange(type As Integer, nouveau As String, ancien As String)
        Dim t As New TdsWriter
        t.B(type) : t.BVarchar(nouveau) : t.BVarchar(ancien)
        B(&HE3) : U16(t.Length) : Bytes(t.ToArray)
    End Sub
    Public Sub EnvChangeBytes(type As Integer, nouveau As Byte(), ancien As Byte())
        B(&HE3) : U16(3 + nouveau.Length + ancien.Length)
        B(type) : B(nouveau.Length) : Bytes(nouveau) : B(ancien.Length) : Bytes(ancien)
    End Sub
    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub
    Public Sub [Error](number As Integer, message As String, Optional classe As Integer = 16, Optional token As Integer = &HAA)
        Dim t As New TdsWriter
        ' State is fixed at 1, server name "SqlServer", procedure empty and line always 1, where
        ' SQL Server reports the real ones.
        t.I32(number) : t.B(1) : t.B(classe) : t.UsVarchar(message) : t.BVarchar("SqlServer") : t.BVarchar("") : t.I32(1)
        B(token) : U16(t.Length) : Bytes(t.ToArray)
    End Sub
End Class

''' <summary>Reads values from a request payload.</summary>
Public Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Public Sub New(d As Byte(), Optional p As Integer = 0)
        Data = d : Pos = p
    End Sub
    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property
    Public Function B() As Integer
        Pos += 1
        Return Data(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2
        Return Data(Pos - 2) Or (CInt(Data(Pos - 1)) << 8)
    End Function
    Public Function I32() As Integer
        Pos += 4
        Return BitConverter.ToInt32(Data, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8
        Return BitConverter.ToInt64(Data, Pos - 8)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Buffer.BlockCopy(Data, Pos, r, 0, n)
        Pos += n
        Return r
    End Function
    Public Function BVarchar() As String
        Dim n = B()
        Return Encoding.Unicode.GetString(Bytes(n * 2))
    End Function
    ''' <summary>Skips the ALL_HEADERS block that starts batches, RPCs and transaction requests.</summary>
    Public Sub SkipAllHeaders()
        Dim total = BitConverter.ToInt32(Data, Pos)
        If total >= 4 AndAlso total <= Data.Length - Pos Then Pos += total
    End Sub
End Class
