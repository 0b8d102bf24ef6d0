' Stands in for SQL Server's network layer: TDS packets and the response tokens (MS-TDS 7.4),
' as System.Data.SqlClient (Mono's, the corefx managed client) reads them.
Imports System.IO
Imports System.Text

Public Module TdsConst
    Public Const PKT_SQLBATCH As Byte = 1
    Public Const PKT_RPC As Byte = 3
    Public Const PKT_REPLY As Byte = 4
    Public Const PKT_ATTENTION As Byte = 6
    Public Const PKT_BULK As Byte = 7
    Public Const PKT_TM As Byte = 14
    Public Const PKT_LOGIN7 As Byte = 16
    Public Const PKT_PRELOGIN As Byte = 18

    Public Const DONE_FINAL As UShort = 0
    Public Const DONE_MORE As UShort = 1
    Public Const DONE_ERROR As UShort = 2
    Public Const DONE_COUNT As UShort = &H10
    Public Const DONE_ATTN As UShort = &H20

    Public Const CMD_SELECT As UShort = &HC1
    Public Const CMD_INSERT As UShort = &HC3
    Public Const CMD_DELETE As UShort = &HC4
    Public Const CMD_UPDATE As UShort = &HC5

    ' SQL_Latin1_General_CP1_CI_AS
    Public ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
End Module

''' <summary>Reads and writes whole TDS messages (one or more packets) on a stream.</summary>
Public Class TdsStream
    Private ReadOnly m_s As Stream
    Public PacketSize As Integer = 4096

    Public Sub New(s As Stream)
        m_s = s
    End Sub

    Private Function ReadExact(buf As Byte(), count As Integer) As Boolean
        Dim off = 0
        While off < count
            Dim n = m_s.Read(buf, off, count - off)
            If n <= 0 Then Return False
            off += n
        End While
        Return True
    End Function

    ''' <summary>Reads one message; returns Nothing when the client closed.</summary>
    Public Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream()
        Dim hdr(7) As Byte
        Dim first = True
        Do
            If Not ReadExact(hdr, 8) Then Return Nothing
            Dim len = (CInt(hdr(2)) << 8) Or hdr(3)
            Dim body(len - 9) As Byte
            If len > 8 AndAlso Not ReadExact(body, len - 8) Then Return Nothing
            If first Then type = hdr(0) : status = hdr(1) : first = False
            ms.Write(body, 0, Math.Max(0, len - 8))
            If (hdr(1) And 1) = 1 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Public Sub WriteMessage(type As Byte, data As Byte())
        Dim max = PacketSize - 8
        Dim off = 0
        Dim id As Byte = 1
        Do
            Dim n = Math.Min(max, data.Length - off)
            Dim last = (off + n >= data.Length)
            Dim pkt(n + 7) As Byte
            pkt(0) = type
            pkt(1) = If(last, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8)
            pkt(3) = CByte((n + 8) And &HFF)
            ' Bytes 4 and 5 (SPID) and byte 7 (window) stay zero in every packet written here,
            ' whereas SQL Server puts the session's SPID in bytes 4 and 5 of the packets it sends.
            pkt(6) = id
            Buffer.BlockCopy(data, off, pkt, 8, n)
            m_s.Write(pkt, 0, pkt.Length)
            off += n
            id = CByte((id + 1) And &HFF)
            If last Then Exit Do
        Loop
        m_s.Flush()
    End Sub
End Class

''' <summary>A little-endian byte reader over a request payload.</summary>
Public Class TdsReader
    Public Data As Byte()
    Public Pos As Integer

    Public Sub New(d As Byte(), Optional p As Integer = 0)
        Data = d : Pos = p
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property
    Public Function U8() As Byte
        Pos += 1 : Return Data(Pos - 1)
    End Function
    Public Function U16() As Integer
        Dim v = BitConverter.ToUInt16(Data, Pos) : Pos += 2 : Return v
    End Function
    Public Function I32() As Integer
        Dim v = BitConverter.ToInt32(Data, Pos) : Pos += 4 : Return v
    End Function
    Public Function U32() As UInteger
        Dim v = BitConverter.ToUInt32(Data, Pos) : Pos += 4 : Return v
    End Function
    Public Function I64() As Long
        Dim v = BitConverter.ToInt64(Data, Pos) : Pos += 8 : Return v
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Buffer.BlockCopy(Data, Pos, b, 0, n) : Pos += n : Return b
    End Function
    Public Function UStr(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(Data, Pos, chars * 2) : Pos += chars * 2 : Return s
    End Function
    Public Function BVarChar() As String
        Return UStr(U8())
    End Function
    Public Function USVarChar() As String
        Return UStr(U16())
    End Function
    ''' <summary>Skips ALL_HEADERS (TDS 7.2+) at the start of a batch/RPC/TM request.</summary>
    Public Sub SkipAllHeaders()
        If Data.Length - Pos < 4 Then Return
        Dim total = BitConverter.ToInt32(Data, Pos)
        If total >= 4 AndAlso total <= Data.Length - Pos Then Pos += total
    End Sub
End Class

''' <summary>Builds a token stream for a reply message.</summary>
Public Class TdsWriter
    Public ReadOnly Buf As New MemoryStream()

    Public Sub U8(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub U32(v As UInteger)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Raw(b As Byte())
        Buf.Write(b, 0, b.Length)
    End Sub
    Public Sub UStr(s As String)
        Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub BVarChar(s As String)
        s = If(s, "")
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length) : UStr(s)
    End Sub
    Public Sub USVarChar(s As String)
        s = If(s, "")
        U16(s.Length) : UStr(s)
    End Sub

    Public Function ToArray() As Byte()
        Return Buf.ToArray()
    End Function

    ' ---- tokens ----
    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        Dim w As New TdsWriter()
        w.U8(type) : w.BVarChar(newValue) : w.BVarChar(oldValue)
        Dim b = w.ToArray()
        U8(&HE3) : U16(b.Length) : Raw(b)
    End Sub
    Public Sub EnvChangeBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        Dim w As New TdsWriter()
        w.U8(type)
        w.U8(newValue.Length) : w.Raw(newValue)
        w.U8(oldValue.Length) : w.Raw(oldValue)
        Dim b = w.ToArray()
        U8(&HE3) : U16(b.Length) : Raw(b)
    End Sub
    Public Sub LoginAck()
        Dim w As New TdsWriter()
        w.U8(1)
        ' The same TDS version and server version go out for every login, whatever the LOGIN7
        ' request asked for, whereas SQL Server acknowledges the TDS version it agreed on and
        ' reports its own build.
        w.Raw({&H74, 0, 0, 4})
        w.BVarChar("Microsoft SQL Server")
        w.Raw({10, 50, &H6, &H40})
        Dim b = w.ToArray()
        U8(&HAD) : U16(b.Length) : Raw(b)
    End Sub
    Public Sub Message(isError As Boolean, number As Integer, state As Integer, cls As Integer, text As String, server As String, proc As String, line As Integer)
        Dim w As New TdsWriter()
        w.I32(number) : w.U8(state) : w.U8(cls)
        w.USVarChar(text) : w.BVarChar(server) : w.BVarChar(proc) : w.I32(line)
        Dim b = w.ToArray()
        U8(If(isError, &HAA, &HAB)) : U16(b.Length) : Raw(b)
    End Sub
    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        U8(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub
    Public Sub ReturnStatus(v As Integer)
        U8(&H79) : I32(v)
    End Sub
End Class
