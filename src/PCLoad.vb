' Lets the user pick a file, copies its bytes into pc_str_arr_daten as one-character strings, then
' calls database.PC_Auswertung. Start.db_read is reset to 0 first and set to 1 only after the
' whole file is read; on cancel nothing is loaded.
Imports System.IO

Module PCLoad
    Public pc_datname As String
    Public pc_str_arr_daten() As String = New String() {}


    Public Sub load_from_PC()
        Dim i As Integer
        Dim openFileDialog1 As New OpenFileDialog
        Dim monstream As FileStream 'lecture
        Dim position As Integer

        Call load_language()
        Start.db_read = 0

        openFileDialog1.Title = load_from_pc_labels(selected_language, 0)
        openFileDialog1.Filter = load_from_pc_labels(selected_language, 1)
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            monstream = New FileStream(openFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            datname = openFileDialog1.FileName
            ' With no backslash, LastIndexOf returns -1, so Substring(0) keeps the whole path.
            position = datname.LastIndexOf("\")
            pc_datname = datname.Substring(position + 1)

            ' ReDim takes an upper bound, so the array gets one spare element past the last byte.
            ReDim pc_str_arr_daten(CInt(monstream.Length))
            For i = 0 To CInt(monstream.Length - 1)
                pc_str_arr_daten(i) = Chr(monstream.ReadByte())
            Next
            monstream.Close()
            Start.db_read = 1
            database.PC_Auswertung()
        End If
    End Sub

End Module
