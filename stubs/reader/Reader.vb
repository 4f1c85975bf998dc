Imports System.IO
Imports System.IO.Ports

''' <summary>
''' Stand-in for the ELRETRA LC reader, the hand-held device at the other end of the serial line
''' (4800 baud 8N1), for trying and testing the PC program without it. Written from what the
''' program expects on the line; it opens its end of a pty link with SerialPort, as the program does.
'''   reader send FILE [PORT]      mode "Datenbank: Transfer M3->PC": YMODEM, 1024-byte blocks
'''   reader receive FILE [PORT]   mode "Transfer PC->M3": XMODEM-CRC, 128-byte blocks
''' PORT is the reader's end of the link, /tmp/elretra_reader unless named.
''' </summary>
Module Reader
    Const SOH As Integer = 1, STX As Integer = 2, EOT As Integer = 4, ACK As Integer = 6, NAK As Integer = 21, CPMEOF As Byte = 26
    Const C As Integer = 67

    Private port As SerialPort

    Function Main(args() As String) As Integer
        port = New SerialPort(If(args.Length > 2, args(2), "/tmp/elretra_reader"), 4800, Parity.None, 8, StopBits.One)
        port.ReadTimeout = 60000
        port.Open()
        Console.WriteLine($"reader: {args(0)} {args(1)} on {port.PortName}")
        Try
            If args(0) = "send" Then Send(args(1)) Else Receive(args(1))
        Catch ex As TimeoutException
            Console.Error.WriteLine("reader: the PC did not answer")
            Return 1
        Finally
            port.Close()
        End Try
        Return 0
    End Function

    Private Sub Send(path As String)
        Dim data = File.ReadAllBytes(path)
        Dim header(127) As Byte
        Text.Encoding.ASCII.GetBytes(IO.Path.GetFileName(path) & ChrW(0) & data.Length & ChrW(0)).CopyTo(header, 0)
        WaitFor(C)
        SendBlock(SOH, 0, header)
        WaitFor(ACK)
        WaitFor(C)
        For number = 1 To (data.Length + 1023) \ 1024
            Dim block = Enumerable.Repeat(CPMEOF, 1024).ToArray()
            Array.Copy(data, (number - 1) * 1024, block, 0, Math.Min(1024, data.Length - (number - 1) * 1024))
            SendBlock(STX, number, block)
            WaitFor(ACK)
        Next
        port.ReadTimeout = 5000
        Do
            port.BaseStream.WriteByte(EOT)
        Loop Until Answer() = ACK
        port.ReadTimeout = 60000
        WaitFor(C)
        SendBlock(SOH, 0, New Byte(127) {})
        WaitFor(ACK)
    End Sub

    Private Sub Receive(path As String)
        Dim data As New List(Of Byte)
        Dim kind As Integer
        port.ReadTimeout = 1000
        Do
            port.Write("C")
            kind = Answer()
        Loop Until kind = SOH
        port.ReadTimeout = 60000
        Do While kind = SOH
            Dim block = ReadBytes(132)
            Dim payload = block.Skip(2).Take(128).ToArray()
            Dim crc = Crc16(payload)
            If CInt(block(0)) + block(1) = 255 AndAlso block(130) = crc \ 256 AndAlso block(131) = crc Mod 256 Then
                If block(0) = (data.Count \ 128 + 1) Mod 256 Then data.AddRange(payload)
                port.BaseStream.WriteByte(ACK)
            Else
                port.BaseStream.WriteByte(NAK)
            End If
            kind = port.ReadByte()
        Loop
        If kind = EOT Then port.BaseStream.WriteByte(ACK)
        Do While data.Count > 0 AndAlso data(data.Count - 1) = CPMEOF
            data.RemoveAt(data.Count - 1)
        Loop
        File.WriteAllBytes(path, data.ToArray())
    End Sub

    ''' <summary>Start byte, block number, its complement, the data, then the CRC high byte first.</summary>
    Private Sub SendBlock(start As Integer, number As Integer, payload() As Byte)
        Dim crc = Crc16(payload)
        Dim frame = {CByte(start), CByte(number Mod 256), CByte(255 - number Mod 256)}.Concat(payload).Concat({CByte(crc \ 256), CByte(crc Mod 256)}).ToArray()
        port.BaseStream.Write(frame, 0, frame.Length)
    End Sub

    ''' <summary>The XMODEM CRC-16: polynomial &amp;H1021, start value 0, most significant bit first.</summary>
    Private Function Crc16(payload() As Byte) As Integer
        Dim crc = 0
        For Each b In payload
            crc = crc Xor (CInt(b) << 8)
            For bit = 1 To 8
                crc = If((crc And &H8000) <> 0, ((crc << 1) Xor &H1021), crc << 1) And &HFFFF
            Next
        Next
        Return crc
    End Function

    Private Sub WaitFor(wanted As Integer)
        Do
        Loop Until port.ReadByte() = wanted
    End Sub

    ''' <summary>The next byte from the PC, or -1 when none comes within the read timeout.</summary>
    Private Function Answer() As Integer
        Try
            Return port.ReadByte()
        Catch ex As TimeoutException
            Return -1
        End Try
    End Function

    Private Function ReadBytes(count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim have = 0
        Do While have < count
            have += port.Read(buffer, have, count - have)
        Loop
        Return buffer
    End Function
End Module
