' Stand-in for the TiAxolute display, which cannot be had here: answers the program's exchange
' (command byte, 4-byte little-endian length, payload, XOR checksum; ACK 06h or NAK 15h) on an
' in-memory duplex stream, keeps what it received and sends the configuration back on 'U'.
Imports System.IO
Imports System.Threading

Namespace DisplayStandIn
    Public Class Display
        Public Const ACK As Byte = &H6
        Public Const NAK As Byte = &H15

        ''' <summary>The last payload received for each command ('C', 'F', 'R').</summary>
        Public ReadOnly Property Received() As New Dictionary(Of Char, Byte())
        ''' <summary>How many frames arrived, good or bad.</summary>
        Public Property FramesSeen() As Integer
        ''' <summary>The next frames to arrive damaged (one byte flipped on the line), as line noise.</summary>
        Public Property Noise() As Integer

        ''' <summary>Opens a new link to the display: the program's end of it.</summary>
        Public Function Connect() As Stream
            Dim toDisplay As New Channel
            Dim toProgram As New Channel
            Dim displayEnd As New Endpoint(toDisplay, toProgram)
            Dim t As New Thread(Sub() Serve(displayEnd)) With {.IsBackground = True}
            t.Start()
            Return New Endpoint(toProgram, toDisplay)
        End Function

        Private Shared Function Xor8(ByVal data() As Byte) As Byte
            Dim c As Byte = 0
            For Each b As Byte In data
                c = c Xor b
            Next
            Return c
        End Function

        Private Sub Serve(ByVal port As Endpoint)
            Try
                Do
                    Dim cmd As Integer = port.ReadByte()
                    If cmd < 0 Then Exit Do
                    Dim head As Byte() = port.ReadExactly(4)
                    Dim payload As Byte() = port.ReadExactly(BitConverter.ToInt32(head, 0))
                    Dim check As Integer = port.ReadByte()
                    FramesSeen += 1
                    If Noise > 0 AndAlso payload.Length > 0 Then
                        Noise -= 1
                        payload(0) = payload(0) Xor CByte(&HFF)
                    End If
                    If check <> Xor8(payload) Then
                        port.WriteByte(NAK)
                        Continue Do
                    End If
                    If ChrW(cmd) <> "U"c Then Received(ChrW(cmd)) = payload
                    port.WriteByte(ACK)
                    If ChrW(cmd) = "U"c Then
                        Dim cfg As Byte() = Nothing
                        If Not Received.TryGetValue("C"c, cfg) Then cfg = New Byte() {}
                        Dim frame(cfg.Length + 5) As Byte
                        frame(0) = CByte(AscW("U"c))
                        BitConverter.GetBytes(cfg.Length).CopyTo(frame, 1)
                        cfg.CopyTo(frame, 5)
                        frame(frame.Length - 1) = Xor8(cfg)
                        port.Write(frame, 0, frame.Length)
                        port.ReadByte()
                    End If
                Loop
            Catch ex As IOException
            End Try
        End Sub
    End Class

    ''' <summary>One direction of the link: bytes written at one end wait to be read at the other.</summary>
    Friend Class Channel
        Private ReadOnly mBytes As New Queue(Of Byte)
        Private mClosed As Boolean

        Public Sub Put(ByVal data() As Byte, ByVal offset As Integer, ByVal count As Integer)
            SyncLock mBytes
                For i As Integer = offset To offset + count - 1
                    mBytes.Enqueue(data(i))
                Next
                Monitor.PulseAll(mBytes)
            End SyncLock
        End Sub

        Public Sub Close()
            SyncLock mBytes
                mClosed = True
                Monitor.PulseAll(mBytes)
            End SyncLock
        End Sub

        ''' <summary>Waits for bytes (up to 5 s); 0 when the other end has closed.</summary>
        Public Function Take(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            SyncLock mBytes
                While mBytes.Count = 0 AndAlso Not mClosed
                    If Not Monitor.Wait(mBytes, 5000) Then Throw New TimeoutException("The display did not answer.")
                End While
                Dim n As Integer = Math.Min(count, mBytes.Count)
                For i As Integer = 0 To n - 1
                    buffer(offset + i) = mBytes.Dequeue()
                Next
                Return n
            End SyncLock
        End Function
    End Class

    ''' <summary>An end of the link as a Stream: reads from one channel, writes into the other.</summary>
    Friend Class Endpoint
        Inherits Stream

        Private ReadOnly mIn As Channel
        Private ReadOnly mOut As Channel

        Public Sub New(ByVal input As Channel, ByVal output As Channel)
            mIn = input
            mOut = output
        End Sub

        Public Function ReadExactly(ByVal count As Integer) As Byte()
            Dim data(count - 1) As Byte
            Dim got As Integer = 0
            While got < count
                Dim n As Integer = Read(data, got, count - got)
                If n = 0 Then Throw New EndOfStreamException
                got += n
            End While
            Return data
        End Function

        Public Overrides Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            Return mIn.Take(buffer, offset, count)
        End Function

        Public Overrides Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            mOut.Put(buffer, offset, count)
        End Sub

        Public Overrides Sub Close()
            mOut.Close()
            MyBase.Close()
        End Sub

        Public Overrides Sub Flush()
        End Sub

        Public Overrides ReadOnly Property CanRead() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property CanWrite() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property CanSeek() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property Length() As Long
            Get
                Throw New NotSupportedException
            End Get
        End Property

        Public Overrides Property Position() As Long
            Get
                Throw New NotSupportedException
            End Get
            Set(ByVal value As Long)
                Throw New NotSupportedException
            End Set
        End Property

        Public Overrides Function Seek(ByVal offset As Long, ByVal origin As SeekOrigin) As Long
            Throw New NotSupportedException
        End Function

        Public Overrides Sub SetLength(ByVal value As Long)
            Throw New NotSupportedException
        End Sub
    End Class
End Namespace
