''' <summary>
''' Receives one file over the serial port when connect_B is clicked, then hands it to the database
''' routines. The click handler runs the whole exchange on the UI thread: it clears the shared
''' SerialCommunication buffers and flags, opens the port, sends the start character, and reads the
''' header. It then reads data blocks with acknowledgements in a loop until datenend is 1, reads a
''' closing block, sorts the file and closes the port. State passes through SerialCommunication
''' fields such as communication_error, datlaenge, byte_da, block_count, block_length and crc_ok, so
''' the order in which they are reset matters. The other handlers set up the form, resize it and
''' return to the Start form.
''' </summary>
Public Class receive_data
    Public Sub connect_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connect_B.Click
        Dim indexx As Integer
        Dim header_length As Integer
        Dim i As Integer
        Dim i_max As Integer
        Dim error_cnt As Integer
        Dim data_Error As Integer
        Dim transfer_count As Integer

        ' crc_ok starts at 1 and is only checked after the transfer. If it is 0 there, the CRC
        ' error text is shown, but the file is still sorted and passed to the database.
        SerialCommunication.crc_ok = 1

        error_cnt = 0

        SerialCommunication.data_count = 0

        'Hier kommt alles rein was wir beim Einlesen von Daten brauchen 

        data_Error = 0
        transfer_count = 0

        SerialCommunication.datname = ""
        transfercount_L.Text = ""

        received_data_T.Text = ""
        filename_show_L.Text = ""
        bytecount_show_L.Text = ""
        connect_L.Text = ""
        crc_error_L.Text = ""
        header_T.Text = ""
        headercount_L.Text = ""

        ' Both lengths are taken before the arrays are replaced, so the blanking loops cover the
        ' previous transfer's entries. The arrays then restart empty for the next reads to fill.
        i_max = SerialCommunication.str_arr_daten.Length
        header_length = SerialCommunication.str_arr_header.Length

        For i = 0 To i_max - 1
            SerialCommunication.str_arr_daten(i) = " "
        Next
        SerialCommunication.str_arr_daten = New String() {}

        For indexx = 0 To header_length - 1
            SerialCommunication.str_arr_header(indexx) = " "
        Next indexx

        SerialCommunication.str_arr_header = New String() {}

        SerialCommunication.datenend = 0

        SerialCommunication.time_cnt = 0

        SerialCommunication.port_open() 'COM-Port öffnen

        SerialCommunication.zeitschleife_05s()

        SerialCommunication.send_C() 'den C Ascii Buchstaben senden

        connect_L.Text = languages.communication_texts(languages.selected_language, 12)
        connect_L.ForeColor = Color.Red
        ' The handler blocks the UI thread through the wait calls, so DoEvents lets the red status
        ' text paint before the wait starts.
        System.Windows.Forms.Application.DoEvents()

        SerialCommunication.zeitschleife_5s()

        SerialCommunication.read_ymodem_header()

        ' The flag is cleared before leaving so that a later click does not see the old error.
        If SerialCommunication.communication_error = 1 Then
            connect_L.Text = languages.communication_texts(languages.selected_language, 2)
            connect_L.ForeColor = Color.Red
            bytecount_show_L.Text = ""
            SerialCommunication.communication_error = 0
            receiveProgress.Hide()
            System.Windows.Forms.Application.DoEvents()
            SerialCommunication.port_close()
            Exit Sub
        End If

        ' Val returns 0 for empty or non-numeric text as well as for "0", so any unusable length
        ' ends the attempt here.
        If (Val(SerialCommunication.datlaenge) = 0) Then
            MessageBox.Show(languages.communication_texts(languages.selected_language, 13))
            SerialCommunication.datname = ""
            SerialCommunication.port_close()
            Exit Sub
        End If

        SerialCommunication.zeitschleife_05s()

        receiveProgress.Value = 1
        receiveProgress.PerformStep()

        connect_L.Text = languages.communication_texts(languages.selected_language, 0)
        connect_L.ForeColor = Color.Green
        System.Windows.Forms.Application.DoEvents()

        SerialCommunication.communication_error = 0  'das Kommunikationsfehler Flag wird rückgesetzt

        SerialCommunication.crc_ymodem_header()

        SerialCommunication.send_ACK()
        SerialCommunication.send_C()

        SerialCommunication.zeitschleife_05s()

        SerialCommunication.block_count = 0
        SerialCommunication.block_length = 0

        ' Each pass reads once, and the loop ends normally only when datenend has been set to 1.
        While SerialCommunication.datenend <> 1     'mit einer While Schleife einlesen
            SerialCommunication.read_ymodem_data()

            If SerialCommunication.byte_da <> 0 Then
                SerialCommunication.block_count = SerialCommunication.block_count + SerialCommunication.byte_da

                ' block_count sums bytes over several reads until a block is complete. For
                ' example, a block_length of 1024 gives an ACK after 1029 bytes, and the counter
                ' then restarts at 0.
                If (SerialCommunication.block_count = (SerialCommunication.block_length + 5)) Then
                    SerialCommunication.send_ACK()

                    SerialCommunication.block_count = 0
                End If

                ' Resetting here means only consecutive empty reads count, and the 21st in a row
                ' aborts the transfer.
                error_cnt = 0
                transfer_count += 1
            Else
                error_cnt += 1
                If (error_cnt > 20) Then
                    data_Error = 1
                    Exit While
                End If
            End If

            SerialCommunication.zeitschleife_2s()
        End While

        ' The label was cleared at the start and Str puts a space before positive numbers, so 5
        ' successful reads show as " :  5".
        transfercount_L.Text = transfercount_L.Text + " : " + Str(transfer_count)

        ' On abort the port is closed and the status labels are cleared, so nothing is sorted or
        ' written to the database.
        If (data_Error = 1) Then 'Kommunikationsfehler
            receiveProgress.Hide()
            SerialCommunication.port_close()

            connect_L.ForeColor = Color.Red
            connect_L.Text = languages.communication_texts(languages.selected_language, 6)
            bytecount_show_L.Text = ""
            filename_show_L.Text = ""
            SerialCommunication.communication_error = 0
            SerialCommunication.datname = ""
            SerialCommunication.str_arr_daten(0) = ChrW(26)
            System.Windows.Forms.Application.DoEvents()

            Exit Sub
        End If

        ' After the data loop, the closing block is requested, read and acknowledged before
        ' sort_file runs.
        SerialCommunication.send_C()

        SerialCommunication.zeitschleife_05s()

        receiveProgress.Value = 90
        receiveProgress.PerformStep()

        SerialCommunication.read_ymodem_empty_block()

        SerialCommunication.send_ACK()

        SerialCommunication.sort_file()

        receiveProgress.Value = 100
        receiveProgress.PerformStep()
        receiveProgress.Hide()

        bytecount_show_L.Text = SerialCommunication.datlaenge
        filename_show_L.Text = SerialCommunication.datname
        System.Windows.Forms.Application.DoEvents()

        SerialCommunication.port_close()

        If (SerialCommunication.crc_ok = 0) Then
            crc_error_L.Text = languages.communication_texts(languages.selected_language, 5)
        End If

        ' reader_Auswertung runs before synchronizeDB and only after a transfer that did not
        ' abort.
        database.reader_Auswertung()
        database.synchronizeDB()

    End Sub

    Public Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        languages.load_language()
        selected_show_L.Text = Start.selected_port
        receiveProgress.Hide()
    End Sub

    Private Sub ZurückToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZurückToolStripMenuItem.Click
        Me.Close()
        ' Me.Close raises FormClosing, which already closes these forms and shows Start, so these
        ' calls repeat that work.
        man_com_wahl.Close()
        noConnection.Close()
        Start.Show()
    End Sub

    Private Sub receive_data_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        man_com_wahl.Close()
        noConnection.Close()
        ' Restores the height that connect_L_Click may have enlarged.
        Me.Height = Start.receive_data_defaultHeight
        Start.Show()
    End Sub

    Private Sub connect_L_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles connect_L.Click
        ' Clicking the status label enlarges the form to 655, and FormClosing sets it back to
        ' Start.receive_data_defaultHeight.
        Me.Height = 655
    End Sub

End Class
