''' <summary>
''' Sends data to a device over the selected serial port. connect_B opens the port, waits for a "C"
''' character, then calls send_xmodem_data. It shows the result in the selected language, red for
''' failure and green for success. The shared communication_error is reset to zero once reported.
''' Closing the form, by menu or otherwise, closes the port dialog and noConnection and shows
''' database.
''' </summary>
Public Class send_data

    Public Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_language()
        selected_show_L.Text = Start.selected_port
        sendProgress.Hide()
    End Sub

    Private Sub ZurückToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZurückToolStripMenuItem.Click
        Me.Close()
        man_com_wahl.Close()
        noConnection.Close()
        database.Show()
    End Sub

    Private Sub connect_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connect_B.Click


        Dim error_message As String = ""

        connect_L.Text = communication_texts(selected_language, 12)
        connect_L.ForeColor = Color.Red
        ' Repaints the label now, so the status text appears before the waiting and sending below.
        Application.DoEvents()


        Dim port_check As Integer = 0

        port_open()
        port_check = wait_for_Chr("C", 15)  ' Auf Request warten 

        ' Only a result of 1 counts as the request having arrived; any other value shows the text
        ' at index 2.
        If port_check = 1 Then

            connect_L.Text = communication_texts(selected_language, 0)
            connect_L.ForeColor = Color.Green
            Application.DoEvents()

            send_xmodem_data()

            If communication_error <> 0 Then

                ' Codes 1 and a missing request share text 2; a code outside 1 to 3 leaves the
                ' label empty.
                Select Case communication_error
                    Case 1
                        error_message = communication_texts(selected_language, 2)
                    Case 2
                        error_message = communication_texts(selected_language, 10)
                    Case 3
                        error_message = communication_texts(selected_language, 11)
                End Select

                connect_L.Text = error_message
                connect_L.ForeColor = Color.Red
                Application.DoEvents()
                communication_error = 0
                ' Closed here because Exit Sub skips the port_close at the end.
                port_close()

                Exit Sub

            Else
                connect_L.Text = communication_texts(selected_language, 1)
                connect_L.ForeColor = Color.Green
                Application.DoEvents()
            End If
        Else
            connect_L.Text = communication_texts(selected_language, 2)
            connect_L.ForeColor = Color.Red
            Application.DoEvents()
        End If

        port_close()

        Application.DoEvents()

    End Sub

    Private Sub send_data_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        man_com_wahl.Close()
        noConnection.Close()
        database.Show()
    End Sub

End Class
