' Drives a serial-port file exchange. It receives a file that begins with a YMODEM-style header
' block and continues in 128- or 1024-byte data blocks, and it sends a file as 128-byte XMODEM CRC
' blocks. Received bytes are kept one character per array element: read_ymodem_header parses the
' name and length, read_ymodem_data appends each poll's bytes, crc_data checks every framed block,
' and sort_file then strips the framing. Sending pads the data into zsp, computes each block's CRC
' into crc_s, and sends the blocks through send_block, waiting for an ACK after each one. All
' routines share the module fields, report through communication_error and crc_ok, and block the
' calling thread with busy-wait delays.
Imports System.IO.Ports
Module SerialCommunication

    ''' <summary>
    ''' Only cleared to 0 here, on a CRC mismatch in crc_ymodem_header or crc_data, so a caller must
    ''' set it before a check for the result to mean anything.
    ''' </summary>
    Public crc_ok As Integer
    ''' <summary>
    ''' 0 means success, 1 means fewer than 133 header bytes had arrived, 2 means a data block was
    ''' not acknowledged after one retry, and 3 means the closing EOT was not acknowledged.
    ''' </summary>
    Public communication_error As Integer
    ''' <summary>
    ''' Set to 1 when an EOT byte (4) is read, and never reset in this module.
    ''' </summary>
    Public datenend As Integer
    ''' <summary>
    ''' Header bytes: index 0 is the block start byte, 1 and 2 the block number pair, 3 to 130 the
    ''' payload, and 131 and 132 the CRC.
    ''' </summary>
    Public str_arr_header(-1) As String
    ''' <summary>
    ''' Received data with its block framing until sort_file removes it, and also the source buffer
    ''' for sending.
    ''' </summary>
    Public str_arr_daten(-1) As String
    ''' <summary>
    ''' Send buffer holding str_arr_daten padded with Chr(26) to whole 128-byte blocks.
    ''' </summary>
    Public zsp(-1) As String
    Public crc_s(-1) As Long
    Public gr_com_nr As String
    Public portnamen() As String
    Public datname, datlaenge As String
    Public time_cnt As Integer
    Public byte_da As Integer
    ''' <summary>
    ''' Count of bytes appended so far, used as the write offset for the next poll.
    ''' </summary>
    Public data_count As Integer
    Public data As Long
    ''' <summary>
    ''' Running CRC register shared by build_CRC and its callers and kept within 0 to 65535, so
    ''' callers reset it to 0 before each block.
    ''' </summary>
    Public crc As Long
    ''' <summary>
    ''' Stays 0 until data is seen, then becomes 128 if the stream starts with SOH (1) and 1024
    ''' otherwise.
    ''' </summary>
    Public block_length As Integer
    Public block_count As Integer




    ''' <summary>
    ''' Sets 4800 baud, 8N1, no flow control, and RTS/DTR low; it must run while the port is closed,
    ''' because SerialPort rejects a PortName change on an open port.
    ''' </summary>
    Sub comport_init()

        Start.SerialPort.PortName = Start.selected_port
        Start.SerialPort.BaudRate = 4800
        Start.SerialPort.DataBits = 8
        Start.SerialPort.Parity = Parity.None
        Start.SerialPort.StopBits = StopBits.One
        Start.SerialPort.RtsEnable = False
        Start.SerialPort.DtrEnable = False
        Start.SerialPort.Handshake = Handshake.None

    End Sub


    ''' <summary>
    ''' Fills the selection box from portnamen after Start.getPortnamen, preselects the last name,
    ''' and stores it in gr_com_nr; with no ports the box stays empty and gr_com_nr keeps its old
    ''' value.
    ''' </summary>
    Sub comport_test()

        Dim ind, c_z As Integer
        man_com_wahl.COM_Wahl_CB.Items.Clear()
        Start.getPortnamen()
        c_z = portnamen.GetLength(0)
        If c_z > 0 Then
            gr_com_nr = portnamen(c_z - 1)
            For ind = 0 To c_z - 1
                man_com_wahl.COM_Wahl_CB.Items.Add(portnamen(ind))
            Next
            man_com_wahl.COM_Wahl_CB.SelectedItem = portnamen(c_z - 1)
        End If

    End Sub


    Sub port_open()
        Start.SerialPort.Open()
    End Sub


    Sub port_close()
        Start.SerialPort.Close()
    End Sub

    ''' <summary>
    ''' In XMODEM/YMODEM, 'C' is the receiver's request to start in CRC mode.
    ''' </summary>
    Sub send_C()
        Start.SerialPort.Write("C")
    End Sub


    ''' <summary>
    ''' ACK (6) confirms a good block, and NAK (21) asks for a resend.
    ''' </summary>
    Sub send_ACK()
        Start.SerialPort.Write(Chr(6))
    End Sub


    Sub send_NAK()
        Start.SerialPort.Write(Chr(21))
    End Sub


    Sub send_STX()

        Start.SerialPort.Write(Chr(2))
    End Sub

    Sub send_SOH()

        Start.SerialPort.Write(Chr(1))
    End Sub

    Sub send_EOT()
        Start.SerialPort.Write(Chr(4))
    End Sub

    ''' <summary>
    ''' Chr(26) is the CP/M end-of-file byte that pads a final block.
    ''' </summary>
    Sub send_CPMEOF()
        Start.SerialPort.Write(Chr(26))
    End Sub


    Sub send_Chr(ByVal data As Char)
        Start.SerialPort.Write(data)

    End Sub

    ''' <summary>
    ''' Writes only element 0, straight to the base stream, so values above 127 bypass the port's
    ''' text encoding.
    ''' </summary>
    Sub send_byte(ByVal data() As Byte)
        Start.SerialPort.BaseStream.Write(data, 0, 1)

    End Sub


    ''' <summary>
    ''' Waits 2 s so trailing bytes can arrive, then reads and discards everything buffered.
    ''' </summary>
    Sub empty_Com_port()
        Dim cnt As Integer
        zeitschleife_2s()
        byte_da = Start.SerialPort.BytesToRead
        If byte_da <> 0 Then
            For cnt = 0 To byte_da - 1
                data = Start.SerialPort.ReadByte
            Next

        End If
    End Sub

    ''' <summary>
    ''' Polls time + 1 times, each after a 2 s busy wait, and returns 1 as soon as wait_char is
    ''' read, otherwise 0; with time = 5 it waits up to about 12 s. Bytes before the match are
    ''' consumed, while bytes after it in the same batch stay buffered.
    ''' </summary>
    Function wait_for_Chr(ByVal wait_char As Char, ByVal time As Integer) As Integer
        Dim cnt As Integer
        Dim empfangschar As Char
        Dim ready_for_receive As Integer = 0
        For cnt = 0 To time
            zeitschleife_2s()
            byte_da = Start.SerialPort.BytesToRead
            If byte_da <> 0 Then
                For ind = 0 To byte_da - 1
                    data = Start.SerialPort.ReadByte
                    empfangschar = Chr(data)
                    If empfangschar = wait_char Then
                        ready_for_receive = 1
                        Exit For
                    End If
                Next
            End If
            If ready_for_receive = 1 Then
                Exit For
            End If
        Next
        If ready_for_receive = 1 Then
            wait_for_Chr = 1
        Else
            wait_for_Chr = 0
        End If
    End Function

    ''' <summary>
    ''' Expects a whole 133-byte header block to be buffered already; with fewer bytes it closes the
    ''' port, sets communication_error to 1, and reads nothing.
    ''' </summary>
    Sub read_ymodem_header()
        Dim value, ind As Integer
        Dim empfangschar As Char
        ReDim str_arr_daten(1)
        byte_da = Start.SerialPort.BytesToRead
        If byte_da < 133 Then
            port_close()
            communication_error = 1
            noConnection.Show()
            Exit Sub
        Else
            ' The array is sized to the byte count, so bytes beyond 133 are stored as well and
            ' passed on to find_fileinfo.
            ReDim str_arr_header(byte_da)
        End If
        receive_data.receiveProgress.Value = 0
        receive_data.receiveProgress.PerformStep()
        receive_data.receiveProgress.Show()
        communication_error = 0
        For ind = 0 To byte_da - 1
            value = Start.SerialPort.ReadByte
            empfangschar = Chr(value)
            If empfangschar = ChrW(4) Then
                datenend = 1
            End If
            str_arr_header(ind) = empfangschar
            receive_data.header_T.Text = receive_data.header_T.Text & Str(value)

        Next
        find_fileinfo(byte_da)

        receive_data.headercount_L.Text = byte_da

    End Sub

    ''' <summary>
    ''' Appends every currently buffered byte to str_arr_daten from index data_count onward, first
    ''' copying the old contents out through h_arr_daten because ReDim without Preserve clears the
    ''' array. If the first byte of a poll is EOT, it is acknowledged and nothing from that poll is
    ''' stored.
    ''' </summary>
    Sub read_ymodem_data()


        Dim value, ind, cnt, c_z As Integer
        Dim empfangschar As Char
        byte_da = Start.SerialPort.BytesToRead
        If byte_da = 0 Then
            receive_data.connect_L.Text = communication_texts(selected_language, 6)
            Exit Sub
        Else
            receive_data.connect_L.Text = communication_texts(selected_language, 7)
        End If
        c_z = data_count
        Dim h_arr_daten(c_z) As String
        For ind = 0 To c_z - 1
            h_arr_daten(ind) = str_arr_daten(ind)
        Next
        ReDim str_arr_daten(c_z + byte_da)

        For ind = 0 To c_z - 1
            str_arr_daten(ind) = h_arr_daten(ind)
        Next
        For cnt = 0 To byte_da - 1
            value = Start.SerialPort.ReadByte
            empfangschar = Chr(value)

            ' Only a leading EOT ends the transfer, because a later byte 4 in the batch can belong
            ' to a block's payload or CRC and is stored as data.
            If cnt = 0 AndAlso empfangschar = ChrW(4) Then
                datenend = 1
                send_ACK()
                receive_data.transfercount_L.Text = data_count + cnt
                Exit For
            End If
            str_arr_daten(c_z + cnt) = empfangschar
            receive_data.received_data_T.Text = receive_data.received_data_T.Text & Str(value)
        Next

        If block_length = 0 Then
            If str_arr_daten(0) = Chr(1) Then
                block_length = 128
            Else
                block_length = 1024
            End If

        End If
        data_count = data_count + byte_da
        ' The percentage divides data_count by the file length plus one block and is capped at 80;
        ' datlaenge must be numeric or CDbl throws. For example, datlaenge "1000", block_length
        ' 128 and data_count 532 give 53200 \ 1128 = 47.
        If 100 * data_count \ (CDbl(datlaenge) + block_length) < 80 Then
            receive_data.receiveProgress.Value = 100 * data_count \ (CDbl(datlaenge) + block_length)
        Else
            receive_data.receiveProgress.Value = 80
        End If
        receive_data.receiveProgress.PerformStep()

    End Sub

    ''' <summary>
    ''' The bytes are neither stored nor checked, and any bytes read past 132 in the last poll are
    ''' dropped too.
    ''' </summary>
    Sub read_ymodem_empty_block()
        Dim ind, cnt, value, polls As Integer
        cnt = 0
        ' Discards incoming bytes until at least 132 have been counted, polling every 0.5 s for
        ' at most 5 s.
        Do While cnt < 132 And polls < 10
            byte_da = Start.SerialPort.BytesToRead
            cnt = cnt + byte_da
            For ind = 0 To byte_da - 1
                value = Start.SerialPort.ReadByte
            Next
            zeitschleife_05s()
            polls = polls + 1
        Loop
    End Sub


    ''' <summary>
    ''' The file name runs from payload index 3 to the first NUL, and the length text runs from
    ''' there to the next NUL. For example, "db2.csv" NUL "4096" NUL gives datname "db2.csv" and
    ''' datlaenge "4096".
    ''' </summary>
    Sub find_fileinfo(ByVal count As Integer)
        Dim pos, status As Integer
        datname = ""
        datlaenge = ""
        For ind = 3 To count
            If str_arr_header(ind) = ChrW(0) Then
                pos = ind + 1
                Exit For
            End If
            datname = datname & str_arr_header(ind)
        Next
        For ind = pos To count
            If str_arr_header(ind) = ChrW(0) Then
                Exit For
            End If

            datlaenge = datlaenge & str_arr_header(ind)
        Next

        ' Only db1.csv to db4.csv are accepted, and the case-sensitive comparison treats DB1.CSV
        ' as unknown; an unknown name turns the label red and clears the received-data text.
        status = String.Compare("db1.csv", datname)
        If status = 0 Then
            receive_data.filename_show_L.ForeColor = Color.Black
            Exit Sub
        End If
        status = String.Compare("db2.csv", datname)
        If status = 0 Then
            receive_data.filename_show_L.ForeColor = Color.Black
            Exit Sub
        End If
        status = String.Compare("db3.csv", datname)
        If status = 0 Then
            receive_data.filename_show_L.ForeColor = Color.Black
            Exit Sub
        End If
        status = String.Compare("db4.csv", datname)
        If status = 0 Then
            receive_data.filename_show_L.ForeColor = Color.Black
            Exit Sub
        End If
        receive_data.filename_show_L.ForeColor = Color.Red
        receive_data.received_data_T.Text = ""

    End Sub

    ''' <summary>
    ''' Recomputes the CRC over indices 3 to 130 and compares it with the big-endian value in 131
    ''' and 132, then shows both values in receive_data labels.
    ''' </summary>
    Sub crc_ymodem_header()
        Dim ind As Integer
        Dim cnt As Integer
        Dim long_check As Long
        crc = 0
        cnt = 133
        For ind = 3 To cnt - 3
            data = Asc(str_arr_header(ind))
            build_CRC(data)
        Next
        long_check = Asc(str_arr_header(cnt - 2)) * 256 + Asc(str_arr_header(cnt - 1))

        If long_check <> crc Then
            crc_ok = 0
        End If
        receive_data.crc_L.Text = crc
        receive_data.crc_t_L.Text = long_check
    End Sub

    ''' <summary>
    ''' Checks each complete frame of block_length + 5 elements and skips any shorter remainder; it
    ''' must run before sort_file removes the framing. For example, with 128-byte blocks and 400
    ''' elements, 400 Mod 133 = 1 leaves 3 frames, and frame 2 has its payload at 269 and its CRC at
    ''' 397 and 398.
    ''' </summary>
    Sub crc_data()
        Dim ind As Integer
        Dim cnt, anz_blocks, loeschen, start_wert As Integer
        Dim long_check As Long
        Dim laenge As Integer
        laenge = str_arr_daten.Length()
        If str_arr_daten(0) = Chr(1) Then
            block_length = 128
        Else
            block_length = 1024
        End If
        loeschen = laenge Mod (block_length + 5)
        anz_blocks = (laenge - loeschen) / (block_length + 5)
        For cnt = 0 To anz_blocks - 1
            crc = 0

            start_wert = 3 + cnt * block_length + cnt * 5
            For ind = 0 To block_length - 1
                data = Asc(str_arr_daten(start_wert + ind))
                build_CRC(data)
            Next
            long_check = Asc(str_arr_daten(start_wert + block_length)) * 256 + Asc(str_arr_daten(start_wert + block_length + 1))
            If long_check <> crc Then
                crc_ok = 0
            End If
            receive_data.crc_L.Text = crc
            receive_data.crc_t_L.Text = long_check

        Next

    End Sub

    ''' <summary>
    ''' Feeds one byte, MSB first, into the XMODEM CRC-16 with polynomial 0x1021. The byte moves to
    ''' the high 8 bits and is XORed in, and each of 8 rounds doubles the register, drops bit 16 by
    ''' subtracting 65536, and XORs 0x1021 if the top bit was set.
    ''' </summary>
    Sub build_CRC(ByVal data As Long)
        Dim xcnt As Integer
        data = data * 256
        crc = data Xor crc
        For xcnt = 0 To 7
            If crc >= 32768 Then
                crc = crc * 2
                If crc > 65535 Then
                    crc = crc - 65536
                End If
                crc = crc Xor &H1021
            Else
                crc = crc * 2
                If crc > 65535 Then
                    crc = crc - 65536
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Removes the 3 leading and 2 trailing framing bytes from each complete frame and packs the
    ''' payloads end to end; block_length must already be set.
    ''' </summary>
    Sub sort_file()

        Dim ind As Integer
        Dim cnt, anz_blocks, loeschen, start_wert As Integer
        Dim laenge As Integer
        laenge = str_arr_daten.Length()
        Dim h_arr_daten(laenge) As String
        loeschen = laenge Mod (block_length + 5)
        anz_blocks = (laenge - loeschen) / (block_length + 5)
        For cnt = 0 To anz_blocks - 1
            start_wert = 3 + cnt * block_length + cnt * 5
            For ind = 0 To block_length - 1
                h_arr_daten(cnt * block_length + ind) = str_arr_daten(start_wert + ind)
            Next
        Next
        ReDim str_arr_daten(anz_blocks * block_length)
        For cnt = 0 To anz_blocks * block_length - 1
            ' Padding bytes (26) are skipped, which leaves those slots Nothing instead of
            ' shortening the array.
            If h_arr_daten(cnt) = ChrW(26) Then
            Else
                str_arr_daten(cnt) = h_arr_daten(cnt)
            End If


        Next

    End Sub


    ''' <summary>
    ''' Length - 1 is taken as the byte count. For example, c_z = 300 gives modulo 44 and 2 full
    ''' blocks, so slots 256 to 383 are padded with Chr(26), bytes 0 to 299 are copied over them,
    ''' and 3 blocks are sent. When c_z is a multiple of 128, the padding block is built but not
    ''' sent.
    ''' </summary>
    Sub send_xmodem_data()

        send_data.sendProgress.Value = 0
        send_data.sendProgress.PerformStep()
        send_data.sendProgress.Show()
        Dim anz_blocks, pos As Integer
        Dim ind, cnt, c_z, pruefung, modulo, block_hilfe As Integer
        Dim data_character As Char
        c_z = str_arr_daten.Length() - 1

        modulo = c_z Mod 128
        anz_blocks = (c_z - modulo) / 128
        block_hilfe = anz_blocks + 1
        block_hilfe = block_hilfe * 128

        ReDim zsp(block_hilfe)

        For cnt = 0 To 127
            zsp(anz_blocks * 128 + cnt) = Chr(26)
        Next


        For cnt = 0 To c_z - 1
            zsp(cnt) = str_arr_daten(cnt)

        Next

        If modulo <> 0 Then
            anz_blocks = anz_blocks + 1
        End If
        ReDim crc_s(anz_blocks)
        For ind = 0 To anz_blocks - 1
            crc = 0
            pos = ind * 128
            For cnt = 0 To 127
                data_character = zsp(pos + cnt)
                data = Asc(data_character)
                build_CRC(data)
            Next
            crc_s(ind) = crc
        Next
        ' Each block gets one retry; a second miss leaves pruefung at 0, which ends the transfer
        ' with error 2 and no EOT. Progress advances only on first-try success and stays at or
        ' below 80.
        For ind = 0 To anz_blocks - 1

            send_block(ind)
            pruefung = wait_for_Chr(Chr(6), 5)
            If pruefung = 0 Then
                send_block(ind)
                pruefung = wait_for_Chr(Chr(6), 5)
                If pruefung = 0 Then
                    Exit For
                End If
            Else
                If ((ind / anz_blocks) * 100) <= 80 Then
                    send_data.sendProgress.Value = (ind / anz_blocks) * 100
                End If
            End If

            send_data.sendProgress.PerformStep()

        Next
        If pruefung = 0 Then
            communication_error = 2
            send_data.sendProgress.Hide()
            Exit Sub
        Else
            communication_error = 0
        End If

        ' The EOT must also be acknowledged, otherwise the error is 3, and leftover input is
        ' drained afterwards.
        send_EOT()
        send_data.sendProgress.Value = 90
        send_data.sendProgress.PerformStep()
        pruefung = wait_for_Chr(Chr(6), 5)
        send_data.sendProgress.Value = 100
        send_data.sendProgress.PerformStep()

        If pruefung = 1 Then
            communication_error = 0
        Else
            communication_error = 3
        End If
        empty_Com_port()
        send_data.sendProgress.Hide()

    End Sub

    ''' <summary>
    ''' Sends a 133-byte frame: SOH, the block number and its complement, 128 bytes of zsp from
    ''' index * 128, then crc_s(index) high byte first. For example, index 255 sends 0 and 255, and
    ''' a CRC of 4660 splits into 18 and 52.
    ''' </summary>
    Sub send_block(ByVal index As Integer)
        Dim data_character As Char
        Dim byte_arr(1), hilfe(1) As Byte
        Dim high, low As Integer
        send_SOH()
        ' Block numbers start at 1 and wrap at 256. The second byte is 255 minus the block number.
        byte_arr(0) = (1 + index) Mod 256
        send_byte(byte_arr)
        byte_arr(0) = 255 - (1 + index) Mod 256
        send_byte(byte_arr)
        For cnt = 0 To 127

            data_character = zsp(index * 128 + cnt)
            hilfe(0) = Asc(data_character)
            send_byte(hilfe)

        Next
        low = crc_s(index) Mod 256
        high = (crc_s(index) - low) / 256

        byte_arr(0) = high
        send_byte(byte_arr)
        byte_arr(0) = low
        send_byte(byte_arr)

    End Sub

    Sub zeitschleife_05s()
        Dim pre_ticks As Double
        pre_ticks = DateAndTime.Timer
        ' Busy wait on Timer (seconds since midnight, so the difference is taken modulo a day). It
        ' blocks the calling thread for the whole time.
        While (DateAndTime.Timer - pre_ticks + 86400) Mod 86400 < 0.5

        End While
    End Sub

    ''' <summary>
    ''' Same busy wait as zeitschleife_05s, lasting 2 s; it runs before each poll in wait_for_Chr
    ''' and empty_Com_port.
    ''' </summary>
    Sub zeitschleife_2s()
        Dim pre_ticks As Double
        pre_ticks = DateAndTime.Timer
        While (DateAndTime.Timer - pre_ticks + 86400) Mod 86400 < 2

        End While
    End Sub

    Sub zeitschleife_5s()
        Dim pre_ticks As Double
        pre_ticks = DateAndTime.Timer
        While (DateAndTime.Timer - pre_ticks + 86400) Mod 86400 < 5

        End While
    End Sub

End Module
