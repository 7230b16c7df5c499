' Part of the SQL Server stand-in: TDS packet framing, and a little-endian buffer for building and reading tokens.
Namespace Tds
    Public Class TdsBuffer
        Public ReadOnly Data As New MemoryStream

        Public Sub B(v As Integer)
            Data.WriteByte(CByte(v And &HFF))
        End Sub
        Public Sub U16(v As Integer)
            B(v) : B(v >> 8)
        End Sub
        Public Sub I32(v As Integer)
            Bytes(BitConverter.GetBytes(v))
        End Sub
        Public Sub I64(v As Long)
            Bytes(BitConverter.GetBytes(v))
        End Sub
        Public Sub Bytes(b As Byte())
            Data.Write(b, 0, b.Length)
        End Sub
        ''' <summary>B_VARCHAR: a byte of length in characters, then UCS-2.</summary>
        Public Sub BVarChar(s As String)
            s = If(s, "")
            B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
        End Sub
        ''' <summary>US_VARCHAR: two bytes of length in characters, then UCS-2.</summary>
        Public Sub UsVarChar(s As String)
            s = If(s, "")
            U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
        End Sub
        ''' <summary>Appends a token whose body starts with its own 2-byte length.</summary>
        Public Sub LengthToken(token As Byte, body As TdsBuffer)
            B(token) : U16(CInt(body.Data.Length)) : Bytes(body.Data.ToArray)
        End Sub
    End Class

    ''' <summary>Reads the fields of a request payload.</summary>
    Public Class TdsReader
        Public ReadOnly Buf As Byte()
        Public Pos As Integer
        Sub New(b As Byte())
            Buf = b
        End Sub
        Public ReadOnly Property AtEnd As Boolean
            Get
                Return Pos >= Buf.Length
            End Get
        End Property
        Public Function B() As Byte
            Pos += 1 : Return Buf(Pos - 1)
        End Function
        Public Function U16() As Integer
            Pos += 2 : Return BitConverter.ToUInt16(Buf, Pos - 2)
        End Function
        Public Function I32() As Integer
            Pos += 4 : Return BitConverter.ToInt32(Buf, Pos - 4)
        End Function
        Public Function I64() As Long
            Pos += 8 : Return BitConverter.ToInt64(Buf, Pos - 8)
        End Function
        Public Function Bytes(n As Integer) As Byte()
            Dim r(n - 1) As Byte
            Array.Copy(Buf, Pos, r, 0, n)
            Pos += n : Return r
        End Function
        Public Function Chars(n As Integer) As String
            Pos += n * 2 : Return Encoding.Unicode.GetString(Buf, Pos - n * 2, n * 2)
        End Function
        Public Function BVarChar() As String
            Return Chars(B())
        End Function
        ''' <summary>Skips ALL_HEADERS (TDS 7.2+) at the start of a batch, RPC or transaction-manager request.</summary>
        Public Sub SkipAllHeaders()
            If Buf.Length >= 4 Then
                Dim total = BitConverter.ToInt32(Buf, 0)
                If total >= 4 AndAlso total <= Buf.Length Then Pos = total
            End If
        End Sub
    End Class

    ''' <summary>Sends a response message in packets of the negotiated size.</summary>
    Public Class PacketWriter
        Inherits TdsBuffer
        Private ReadOnly net As Stream
        Public PacketSize As Integer = 4096
        Public Spid As Integer
        Private packetId As Byte

        Sub New(s As Stream)
            net = s
        End Sub

        ''' <summary>Sends the full packets built so far (the message goes on).</summary>
        Public Sub SendSome()
            If Data.Length < PacketSize * 4 Then Return
            Dim all = Data.ToArray, body = PacketSize - 8, n = (all.Length - 1) \ body
            For i = 0 To n - 1
                SendPacket(all, i * body, body, False)
            Next
            Data.SetLength(0)
            Data.Write(all, n * body, all.Length - n * body)
        End Sub

        ''' <summary>Sends the rest of the message, its last packet marked end of message.</summary>
        Public Sub SendAll()
            Dim all = Data.ToArray, body = PacketSize - 8, p = 0
            Do
                Dim n = Math.Min(body, all.Length - p)
                SendPacket(all, p, n, p + n >= all.Length)
                p += n
            Loop While p < all.Length
            Data.SetLength(0)
            net.Flush()
        End Sub

        Private Sub SendPacket(all As Byte(), offset As Integer, count As Integer, last As Boolean)
            Dim h(7) As Byte
            h(0) = 4 : h(1) = If(last, 1, 0)
            h(2) = CByte((count + 8) >> 8) : h(3) = CByte((count + 8) And &HFF)
            h(4) = CByte((Spid >> 8) And &HFF) : h(5) = CByte(Spid And &HFF)
            packetId = CByte((packetId + 1) And &HFF) : h(6) = packetId
            net.Write(h, 0, 8)
            net.Write(all, offset, count)
        End Sub
    End Class
End Namespace
