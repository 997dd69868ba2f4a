''' <summary>
''' The exchange with the display on its port: a command byte, a 4-byte little-endian length,
''' the payload and a one-byte XOR checksum of the payload; the display answers ACK or NAK. A
''' frame is sent again on NAK, up to glcRetry4Cmd times.
''' </summary>
Module DisplayLink
    Public Const ACK As Byte = &H6
    Public Const NAK As Byte = &H15

    ''' <summary>Opens the display's port; tests point it at the display stand-in.</summary>
    Public OpenPort As Func(Of System.IO.Stream) = AddressOf OpenSerialPort

    Private mPort As System.IO.Ports.SerialPort

    Private Function OpenSerialPort() As System.IO.Stream
        Dim speed As Integer = glComSettings
        If glPIC9600 Then speed = 9600
        mPort = New System.IO.Ports.SerialPort("COM" & glComPort, speed)
        mPort.ReadTimeout = 5000
        mPort.Open()
        Return mPort.BaseStream
    End Function

    Public Sub ClosePort(ByVal port As System.IO.Stream)
        If port IsNot Nothing Then port.Close()
        If mPort IsNot Nothing Then mPort.Close()
        mPort = Nothing
    End Sub

    Public Function Checksum(ByVal payload() As Byte) As Byte
        Dim c As Byte = 0
        For Each b As Byte In payload
            c = c Xor b
        Next
        Return c
    End Function

    Private Sub ReadExactly(ByVal port As System.IO.Stream, ByVal buffer() As Byte)
        Dim got As Integer = 0
        While got < buffer.Length
            Dim n As Integer = port.Read(buffer, got, buffer.Length - got)
            If n <= 0 Then Throw New System.IO.EndOfStreamException
            got += n
        End While
    End Sub

    Private Function ReadByte(ByVal port As System.IO.Stream) As Byte
        Dim b(0) As Byte
        ReadExactly(port, b)
        Return b(0)
    End Function

    Public Sub WriteFrame(ByVal port As System.IO.Stream, ByVal cmd As Char, ByVal payload() As Byte)
        Dim frame(payload.Length + 5) As Byte
        frame(0) = CByte(AscW(cmd))
        BitConverter.GetBytes(payload.Length).CopyTo(frame, 1)
        payload.CopyTo(frame, 5)
        frame(frame.Length - 1) = Checksum(payload)
        port.Write(frame, 0, frame.Length)
        port.Flush()
    End Sub

    ''' <summary>Reads a frame: its command, and its payload when the checksum matches (else Nothing).</summary>
    Public Function ReadFrame(ByVal port As System.IO.Stream, ByRef cmd As Char) As Byte()
        cmd = ChrW(ReadByte(port))
        Dim head(3) As Byte
        ReadExactly(port, head)
        Dim payload(BitConverter.ToInt32(head, 0) - 1) As Byte
        ReadExactly(port, payload)
        If ReadByte(port) <> Checksum(payload) Then Return Nothing
        Return payload
    End Function

    ''' <summary>Sends one frame until the display acknowledges it; False with ERROUT after glcRetry4Cmd refusals.</summary>
    Public Function SendFrame(ByVal port As System.IO.Stream, ByVal cmd As Char, ByVal payload() As Byte, ByRef ERROUT As String) As Boolean
        For i As Integer = 1 To glcRetry4Cmd
            WriteFrame(port, cmd, payload)
            If ReadByte(port) = ACK Then Return True
        Next
        ERROUT = LoadResString(626)
        Return False
    End Function

    ''' <summary>Asks the display for its frame of command cmd ('U') and reads it, acknowledging it; Nothing with ERROUT on failure.</summary>
    Public Function RequestFrame(ByVal port As System.IO.Stream, ByVal cmd As Char, ByRef ERROUT As String) As Byte()
        For i As Integer = 1 To glcRetry4Cmd
            WriteFrame(port, cmd, New Byte() {})
            If ReadByte(port) = ACK Then
                Dim answer As Char
                Dim payload() As Byte = ReadFrame(port, answer)
                If payload IsNot Nothing AndAlso answer = cmd Then
                    port.WriteByte(ACK)
                    port.Flush()
                    Return payload
                End If
                port.WriteByte(NAK)
                port.Flush()
            End If
        Next
        ERROUT = LoadResString(626)
        Return Nothing
    End Function

    ''' <summary>Opens the port, sends the frames in order and closes it; False with ERROUT on any failure.</summary>
    Public Function SendToDisplay(ByVal frames As List(Of KeyValuePair(Of Char, Byte())), ByRef ERROUT As String) As Boolean
        Dim port As System.IO.Stream = Nothing
        Try
            port = OpenPort()
            For Each f As KeyValuePair(Of Char, Byte()) In frames
                If Not SendFrame(port, f.Key, f.Value, ERROUT) Then Return False
            Next
            Return True
        Catch ex As Exception
            ERROUT = ex.Message
            Return False
        Finally
            ClosePort(port)
        End Try
    End Function

    ''' <summary>Opens the port, asks for the frame of command cmd and closes it; Nothing with ERROUT on failure.</summary>
    Public Function ReadFromDisplay(ByVal cmd As Char, ByRef ERROUT As String) As Byte()
        Dim port As System.IO.Stream = Nothing
        Try
            port = OpenPort()
            Return RequestFrame(port, cmd, ERROUT)
        Catch ex As Exception
            ERROUT = ex.Message
            Return Nothing
        Finally
            ClosePort(port)
        End Try
    End Function

    ''' <summary>The configuration frame's payload: the length of tvideocfg.ini, its bytes, then the skin's bin file.</summary>
    Public Function ConfigPayload() As Byte()
        Dim cfg As String = glPathCOMMON_APPDATA & "\temp\tvideocfg.ini"
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString("SKIN", "binFile", "", buffer, 255, glPathCOMMON_APPDATA & "\" & glCurSkin & "\info.txt")
        System.IO.Directory.CreateDirectory(glPathCOMMON_APPDATA & "\temp")
        WriteConfig(cfg)
        Dim ini() As Byte = System.IO.File.ReadAllBytes(cfg)
        Dim bin() As Byte = System.IO.File.ReadAllBytes(glPathCOMMON_APPDATA & "\" & glCurSkin & "\" & Strings.Left(buffer, n))
        Dim payload(3 + ini.Length + bin.Length) As Byte
        BitConverter.GetBytes(ini.Length).CopyTo(payload, 0)
        ini.CopyTo(payload, 4)
        bin.CopyTo(payload, 4 + ini.Length)
        Return payload
    End Function

    ''' <summary>Sends the current configuration and the skin's bin file ('C').</summary>
    Public Function ActDown(ByRef ERROUT As String) As Boolean
        Dim payload() As Byte
        Try
            payload = ConfigPayload()
        Catch ex As Exception
            ERROUT = ex.Message
            Return False
        End Try
        Return SendToDisplay(New List(Of KeyValuePair(Of Char, Byte())) From {New KeyValuePair(Of Char, Byte())("C"c, payload)}, ERROUT)
    End Function

    ''' <summary>Reads the configuration back ('U') into glMyPRJ through ReadConfig; skin gets its skin id.</summary>
    Public Function ActUp(ByRef skin As Integer, ByRef ERROUT As String) As Boolean
        Dim payload() As Byte = ReadFromDisplay("U"c, ERROUT)
        If payload Is Nothing Then Return False
        If payload.Length < 4 Then
            ERROUT = LoadResString(653)
            Return False
        End If
        Dim cfg As String = glPathCOMMON_APPDATA & "\temp\tvideocfg.ini"
        Dim ini(BitConverter.ToInt32(payload, 0) - 1) As Byte
        Array.Copy(payload, 4, ini, 0, ini.Length)
        System.IO.Directory.CreateDirectory(glPathCOMMON_APPDATA & "\temp")
        System.IO.File.WriteAllBytes(cfg, ini)
        If ReadConfig(cfg, ERROUT) = 0 Then Return False
        skin = glIdSkin
        Return True
    End Function

    ''' <summary>Checks the ring set and sends it, as a ring set file, to the display ('R').</summary>
    Public Function ActDownRing(ByRef ERROUT As String) As Boolean
        Dim file As String = glPathCOMMON_APPDATA & "\temp\rings.jtr"
        If Not glMyRings.ValidatePrj(ERROUT) Then Return False
        If System.IO.File.Exists(file) Then System.IO.File.Delete(file)
        If Not SavePrjRing(file, ERROUT) Then Return False
        Return SendToDisplay(New List(Of KeyValuePair(Of Char, Byte())) From {New KeyValuePair(Of Char, Byte())("R"c, System.IO.File.ReadAllBytes(file))}, ERROUT)
    End Function
End Module
