Imports System.IO
Imports System.Threading

''' <summary>
''' The jobs that talk to the reader, against the stand-in reader (stubs/reader) on a socat link whose
''' program end is /dev/ttyUSB0.
''' </summary>
Public Class SerialTests
    Implements IDisposable

    ''' <summary>
    ''' Runs for the whole test and holds both ends of the serial link; Dispose kills it.
    ''' </summary>
    Private ReadOnly socat As Process
    Private reader As Process
    ''' <summary>
    ''' Each test instance gets its own new temporary folder for the files the reader writes and
    ''' reads.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        selected_language = german
        ' socat joins two raw ptys with echo off and creates the program's link /dev/ttyUSB0 and
        ' the reader's link /tmp/elretra_reader. Because socat creates them after it starts, the
        ' loop waits until both exist.
        socat = Process.Start("socat", "pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=/tmp/elretra_reader")
        Do Until File.Exists("/dev/ttyUSB0") AndAlso File.Exists("/tmp/elretra_reader")
            Thread.Sleep(50)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In {reader, socat}
            ' A reader that has already finished, or one that was never started, is skipped,
            ' because Kill on an exited process throws.
            If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
        Next
        ' Removing the links keeps the next test's wait loop from finding stale ones before its
        ' own socat has made them.
        File.Delete("/dev/ttyUSB0")
        File.Delete("/tmp/elretra_reader")
        ' The open forms are copied first, because disposing a form changes Application.OpenForms
        ' while it is being walked.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Forms.Start = Nothing
    End Sub

    ''' <summary>Starts the stand-in reader in its mode ("send" or "receive") on FILE and waits until its port is open.</summary>
    Private Sub StartReader(mode As String, file As String)
        ' Runs reader.exe from the test output folder under mono, with the mode and the quoted
        ' file, and redirects standard output so its first line can be read.
        reader = Process.Start(New ProcessStartInfo("mono", $"""{Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "reader.exe")}"" {mode} ""{file}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The reader prints this line only after port.Open, so the read blocks until the reader is
        ' listening on its end.
        reader.StandardOutput.ReadLine()
    End Sub

    ''' <summary>Einstellungen > COM Port auswählen: the linked port chosen and confirmed.</summary>
    Private Sub ChooseLinkedPort()
        Forms.Start.VerbindungToolStripMenuItem.PerformClick()
        Forms.man_com_wahl.COM_Wahl_CB.SelectedItem = "/dev/ttyUSB0"
        Forms.man_com_wahl.ok_B.PerformClick()
    End Sub

    <Fact>
    Public Sub ComPortChoiceListsAndSetsTheLinkedPort()
        Forms.Start.VerbindungToolStripMenuItem.PerformClick()
        ' The port list includes the pty link, which shows that the program lists device names
        ' like this one.
        Assert.Contains("/dev/ttyUSB0", Forms.man_com_wahl.COM_Wahl_CB.Items.Cast(Of String))
        Forms.man_com_wahl.COM_Wahl_CB.SelectedItem = "/dev/ttyUSB0"
        Forms.man_com_wahl.ok_B.PerformClick()
        Assert.Equal("/dev/ttyUSB0", Forms.Start.selected_port)
        Assert.Equal("/dev/ttyUSB0", Forms.Start.SerialPort.PortName)
        ' 4800 baud is what the reader process opens its end with.
        Assert.Equal(4800, Forms.Start.SerialPort.BaudRate)
    End Sub

    <Fact>
    Public Sub SendPutsTheGridOnTheReader()
        ChooseLinkedPort()
        LoadBackup("P01.001;123456;10:11:12;24.05.12;23.05.12;ok;first", "P01.002;654321;00:00:00;01.01.01;01.01.01;*ungetestet;")
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        Dim received = Path.Combine(folder, "db1.csv")
        StartReader("receive", received)
        Forms.database.send_B.PerformClick()
        Forms.send_data.connect_B.PerformClick()
        ' Label index 1 after the transfer has gone through.
        Assert.Equal(communication_texts(german, 1), Forms.send_data.connect_L.Text)
        ' The reader exits after the EOT and writes its file on the way out; this waits up to 10 s
        ' for that.
        reader.WaitForExit(10000)
        ' On the reader, each row gets a three-digit index, the status becomes "0" and the comment
        ' is dropped. The reader strips the Chr(26) padding, so the file ends with the last CR LF.
        Assert.Equal("Station 4   ;;;;;;" & vbCrLf & "000;P01.001;123456;10:11:12;24.05.12;23.05.12;0" & vbCrLf & "001;P01.002;654321;00:00:00;01.01.01;01.01.01;0" & vbCrLf, File.ReadAllText(received))
    End Sub

    ''' <summary>Writes the reader's file db1.csv: the DB name, six ';', CR LF, then "index;slot;article;time;dat1;dat2;status" rows.</summary>
    Private Function ReaderFile(name As String, ParamArray rows() As String) As String
        Dim file = Path.Combine(folder, "db1.csv")
        ' With no rows, the file is empty and the reader sends only the header block and no data
        ' blocks.
        IO.File.WriteAllText(file, If(rows.Length = 0, "", name & ";;;;;;" & vbCrLf & String.Join("", rows.Select(Function(r) r & vbCrLf)) & Chr(26)))
        Return file
    End Function

    ''' <summary>Loads four rows from the PC, has the stand-in send the reader file and clicks receive.</summary>
    Private Sub Receive(readerFile As String)
        ChooseLinkedPort()
        LoadBackup("P01.001;123456;10:11:12;24.05.12;23.05.12;ok;first", "P01.002;654321;00:00:00;01.01.01;01.01.01;*ungetestet;",
                   "P01.003;333333;10:00:00;24.12.12;24.12.12;ok;", "P01.004;444444;00:00:00;01.01.01;01.01.01;;")
        ' In send mode, the reader waits for the program's 'C' before sending block 0, so it can
        ' start before the click.
        StartReader("send", readerFile)
        Forms.Start.EmpfangenToolStripMenuItem.PerformClick()
        Forms.receive_data.connect_B.PerformClick()
    End Sub

    Private Function Table(row As Integer) As String
        Dim s = Forms.Start
        ' Seven fields joined with ';', the last being the synchronized flag, which prints as True
        ' or False.
        Return String.Join(";", s.steckplatz(row), s.article(row), s.uhrzeit(row), s.dat1(row), s.dat2(row), s.status(row), s.synchronized(row))
    End Function

    <Fact>
    Public Sub ReceiveTakesTheNewerReaderRows()
        Answer()
        Receive(ReaderFile("Station 4   ", "000;P01.001;111111;12:00:00;24.06.01;20.06.12;1", "001;P01.002;222222;13:00:00;24.06.12;24.06.12;2",
                           "002;P01.003;999999;10:00:00;23.12.20;24.01.12;1", "003;P01.004;555555;14:00:00;24.06.12;24.06.12;0"))
        Assert.Empty(Messages)
        ' Rows 0, 1 and 3 take the reader's values, with codes 1, 2 and 0 shown as ok, austauschen
        ' and ungetestet, and are marked synchronized. Row 2 keeps the PC's article 333333, its
        ' dates and "*ok" with synchronized False.
        Assert.Equal({"P01.001;111111;12:00:00;24.06.01;20.06.12;ok;True", "P01.002;222222;13:00:00;24.06.12;24.06.12;austauschen;True",
                      "P01.003;333333;10:00:00;24.12.12;24.12.12;*ok;False", "P01.004;555555;14:00:00;24.06.12;24.06.12;ungetestet;True"},
                     Enumerable.Range(0, 4).Select(AddressOf Table))
        ' The label shows the file name that was read from block 0.
        Assert.Equal("db1.csv", Forms.receive_data.filename_show_L.Text)
    End Sub

    <Fact>
    Public Sub ReceiveFromAnotherDatabaseChangesNothing()
        Answer()
        Receive(ReaderFile("Station 5   ", "000;P01.001;111111;12:00:00;24.06.12;20.06.12;1"))
        ' The reader's DB name "Station 5" differs from the loaded "Station 4", so there is one
        ' message (index 10) and row 0 keeps its PC values unsynchronized.
        Assert.Equal({database_error_labels(german, 10)}, Messages)
        Assert.Equal("P01.001;123456;10:11:12;24.05.12;23.05.12;*ok;False", Table(0))
    End Sub

    <Fact>
    Public Sub ReceiveOfAnEmptyDatabaseSaysSoAndClosesThePort()
        Answer()
        Receive(ReaderFile(""))
        Assert.Equal({communication_texts(german, 13)}, Messages)
        ' Even with nothing to take over, the job closes the port afterwards.
        Assert.False(Forms.Start.SerialPort.IsOpen)
    End Sub

    <Fact>
    Public Sub ReceiveNeedsADatabaseFromThePc()
        ChooseLinkedPort()
        Answer()
        Forms.Start.EmpfangenToolStripMenuItem.PerformClick()
        ' Without a database loaded from the PC, the receive item stops with label index 9.
        Assert.Equal({database_error_labels(german, 9)}, Messages)
    End Sub

    <Fact>
    Public Sub WithoutAReaderReceiveAndSendReportNoConnection()
        ChooseLinkedPort()
        LoadBackup("P01.001;123456;10:11:12;24.05.12;23.05.12;ok;first")
        Forms.Start.EmpfangenToolStripMenuItem.PerformClick()
        Forms.receive_data.connect_B.PerformClick()
        ' The link exists but no reader process answers, so the label shows index 2 and the
        ' noConnection form appears.
        Assert.Equal(communication_texts(german, 2), Forms.receive_data.connect_L.Text)
        Assert.True(Forms.noConnection.Visible)

        Forms.receive_data.Close()
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        Forms.database.send_B.PerformClick()
        Forms.send_data.connect_B.PerformClick()
        Assert.Equal(communication_texts(selected_language, 2), Forms.send_data.connect_L.Text)
    End Sub

    <Fact>
    Public Sub BuildCrcIsTheXmodemCrc()
        ' crc is the shared field that build_CRC updates one byte at a time, so it must start at
        ' 0. "123456789" is the standard check input for the XMODEM CRC-16, whose check value is
        ' &H31C3.
        crc = 0
        For Each c In "123456789"
            build_CRC(AscW(c))
        Next
        Assert.Equal(&H31C3, crc)
    End Sub

    <Fact>
    Public Sub SendBlockFramesNumberComplementDataAndCrcHighByteFirst()
        ChooseLinkedPort()
        port_open()
        ' 256 blocks of 128 characters, cycling A to Z, so the data in each block can be told
        ' apart.
        Dim payload = String.Concat(Enumerable.Range(0, 256 * 128).Select(Function(i) ChrW(65 + i Mod 26)))
        ' zsp holds one string per character, and send_block reads a block's data from it.
        zsp = payload.Select(Function(c) CStr(c)).ToArray()
        ' Every block's CRC is preset to &H1234, so the frame's last two bytes are known without
        ' computing them.
        crc_s = Enumerable.Repeat(&H1234L, 256).ToArray()
        ' Opens the reader's end of the link directly, so the test reads the raw frames without a
        ' reader process.
        Using other As New IO.Ports.SerialPort("/tmp/elretra_reader", 4800) With {.ReadTimeout = 5000}
            other.Open()
            ' Block 256 goes out as number 0.
            For Each index In {1, 255}
                ' send_block(i) sends zsp characters i*128 to i*128+127 as block number (i+1) Mod
                ' 256. For example, index 1 gives number 2 with complement 253, and index 255
                ' gives number 0 with complement 255.
                send_block(index)
                ' 133 bytes: start byte, number, complement, 128 data bytes and two CRC bytes.
                Dim frame(132) As Byte
                Dim have = 0
                Do While have < 133
                    ' Read can return fewer bytes than asked for, so the loop continues until the
                    ' whole frame is in.
                    have += other.Read(frame, have, 133 - have)
                Loop
                Assert.Equal({1, (index + 1) Mod 256, 255 - (index + 1) Mod 256}, frame.Take(3).Select(Function(b) CInt(b)))
                Assert.Equal(payload.Substring(index * 128, 128), Text.Encoding.ASCII.GetString(frame, 3, 128))
                ' The high byte comes first: &H12, then &H34.
                Assert.Equal({&H12, &H34}, frame.Skip(131).Select(Function(b) CInt(b)))
            Next
        End Using
        port_close()
    End Sub

    <Fact>
    Public Sub ClosingBlockWaitEndsWhenTheReaderSendsNone()
        ChooseLinkedPort()
        port_open()
        Dim watch = Stopwatch.StartNew()
        Using late As New CancellationTokenSource()
            ' Frees the wait after 30 s should it not end by itself.
            Task.Delay(30000, late.Token).ContinueWith(Sub(t) File.WriteAllBytes("/tmp/elretra_reader", New Byte(132) {}), TaskContinuationOptions.OnlyOnRanToCompletion)
            ' No reader runs, so nothing arrives on the link; the wait has to give up by itself
            ' within 20 s, well before the 30 s fallback.
            read_ymodem_empty_block()
            late.Cancel()
        End Using
        port_close()
        Assert.InRange(watch.Elapsed.TotalSeconds, 0, 20)
    End Sub

    <Fact>
    Public Sub SortFileKeepsOnlyTheBlocksData()
        ' Builds a 133-entry frame as single-character strings: Chr(1) start, number, complement,
        ' data padded with Chr(26) to 128, and two placeholder CRC characters.
        Dim block = Function(number As Integer, data As String) {CStr(Chr(1)), Chr(number), Chr(255 - number)}.Concat(data.PadRight(128, Chr(26)).Select(Function(c) CStr(c))).Concat({"c", "c"})
        ' Two blocks, then Chr(4) and a Nothing entry that ends the array.
        str_arr_daten = block(1, "abc").Concat(block(2, "def")).Concat({Chr(4), Nothing}).ToArray()
        block_length = 128
        sort_file()
        ' Only the data survives: headers, CRC characters and the Chr(26) padding are dropped,
        ' which leaves "abc" followed by "def".
        Assert.Equal("abcdef", String.Concat(str_arr_daten))
    End Sub

    <Fact>
    Public Sub FileInfoAcceptsOnlyDb1ToDb4()
        For Each [case] In {("db1.csv", True), ("db4.csv", True), ("db5.csv", False), ("db1.txt", False)}
            Dim name = [case].Item1, accepted = [case].Item2
            ' Block 0 in the same layout as the reader's header: start byte, number 0, complement
            ' 255, name, NUL, length, NUL, then NUL padding to 133 entries.
            Dim block0 = Chr(1) & Chr(0) & Chr(255) & name & Chr(0) & "123" & Chr(0)
            str_arr_header = block0.PadRight(133, Chr(0)).Select(Function(c) CStr(c)).ToArray()
            Forms.receive_data.received_data_T.Text = "data"
            find_fileinfo(133)
            ' The name and the length are taken from block 0 whether or not the name is accepted.
            Assert.Equal({name, "123"}, {datname, datlaenge})
            Assert.Equal(If(accepted, Drawing.Color.Black, Drawing.Color.Red), Forms.receive_data.filename_show_L.ForeColor)
            ' An accepted name shows in black and keeps the received text; any other name shows in
            ' red and clears the text box.
            Assert.Equal(If(accepted, "data", ""), Forms.receive_data.received_data_T.Text)
        Next
    End Sub
End Class
