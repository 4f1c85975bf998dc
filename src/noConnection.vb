''' <summary>
''' Dialog that shows entries 3 and 4 of communication_texts in the selected language; OK closes it
''' and reruns receive_data.connect_B_Click, while Cancel only closes it.
''' </summary>
Public Class noConnection

    Private Sub ok_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok_B.Click

        Me.Close()
        receive_data.connect_B_Click(0, System.EventArgs.Empty)

    End Sub

    Private Sub cancel_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel_B.Click

        Me.Close()

    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call load_language()

        error_L.Text = communication_texts(selected_language, 3)
        again_L.Text = communication_texts(selected_language, 4)
    End Sub
End Class
