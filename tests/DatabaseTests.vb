Imports System.IO

''' <summary>
''' Each test drives the program through its own menu items and buttons, starting from a backup file
''' loaded through the PC load path, then checks the tables on the Start form or the grid on the
''' database form; Dispose drops both default form instances so the next test begins with empty
''' tables.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' Two rows in the backup file's field order: slot, article, time, dat1, dat2, status, comment.
    ''' The first has status "ok", which loading turns into "*ok"; the second has "*ungetestet" and
    ''' an empty last field.
    ''' </summary>
    Private ReadOnly Rows() As String = {"P01.001;123456;10:11:12;24.05.12;23.05.12;ok;first", "P01.002;654321;00:00:00;01.01.01;01.01.01;*ungetestet;"}

    Public Sub New()
        ' The expected texts come from the german label tables, and xUnit builds a new instance
        ' for each test, so this sets the shared language before every test.
        selected_language = german
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a default form instance to Nothing disposes it, and the next access through
        ' Forms builds a new one.
        Forms.database = Nothing
        Forms.Start = Nothing
    End Sub

    Private Function Grid() As String()
        Dim dgv = Forms.database.dgv
        ' Reads the first seven cells of each row in grid order, so status is third
        ' (slot;article;status;time;dat1;dat2;comment). CStr turns an empty cell's Nothing into
        ' "", so the second row ends in ";".
        Return Enumerable.Range(0, dgv.RowCount).Select(Function(r) String.Join(";", Enumerable.Range(0, 7).Select(Function(c) CStr(dgv(c, r).Value)))).ToArray()
    End Function

    ''' <summary>Loads the two rows from the PC, opens Ansicht and clicks Datenbank bearbeiten.</summary>
    Private Function Unlocked() As DataGridView
        LoadBackup(Rows)
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        Forms.database.unlock_B.PerformClick()
        Return Forms.database.dgv
    End Function

    ''' <summary>Types a value into a cell as a user does: enter the cell, edit, leave edit mode.</summary>
    Private Sub Edit(dgv As DataGridView, column As Integer, row As Integer, value As String)
        dgv.CurrentCell = dgv(column, row)
        dgv.BeginEdit(True)
        ' Writing through the editing control and then calling EndEdit commits the value the way
        ' typed input is committed. LockRefusesAFaultyCell instead sets Value directly.
        dgv.EditingControl.Text = value
        dgv.EndEdit()
    End Sub

    <Fact>
    Public Sub LoadFromPcFillsTheTables()
        LoadBackup(Rows)
        Dim s = Forms.Start
        ' Only the two data rows count; the header line that holds the DB name does not.
        Assert.Equal(2, s.Rows)
        Assert.Equal({"P01.002", "654321", "00:00:00", "01.01.01", "01.01.01", "*ungetestet", ""},
                     {s.steckplatz(1), s.article(1), s.uhrzeit(1), s.dat1(1), s.dat2(1), s.status(1), s.comment(1)})
        ' "ok" from the file is stored as "*ok", while "*ungetestet" above is kept as it is.
        Assert.Equal("*ok", s.status(0))
        ' db_name is a char array, and its first 12 characters hold the name exactly as padded in
        ' the header line.
        Assert.Equal("Station 4   ", New String(s.db_name, 0, 12))
    End Sub

    <Fact>
    Public Sub ViewShowsTheRowsInGridOrder()
        LoadBackup(Rows)
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        Assert.Equal({"P01.001;123456;*ok;10:11:12;24.05.12;23.05.12;first", "P01.002;654321;*ungetestet;00:00:00;01.01.01;01.01.01;"}, Grid())
        Assert.Equal("Station 4   ", Forms.database.db_name_T.Text)
        ' Opening the view hides the Start form.
        Assert.False(Forms.Start.Visible)
    End Sub

    <Fact>
    Public Sub EditedAndDeletedRowsReachTheTablesWhenLocked()
        Dim dgv = Unlocked()
        ' With no steps queued, Answer clears Messages and cancels any dialog, so the Assert.Empty
        ' below shows that the lock opened no message box.
        Answer()
        Edit(dgv, 0, 0, "P09.009")
        Edit(dgv, 6, 0, "changed")
        Edit(dgv, 1, 1, "999999")
        Forms.database.lock_B.PerformClick()
        Dim s = Forms.Start
        ' Rows stays 2, because edits change values in place.
        Assert.Equal({"P09.009", "changed", "999999", "2"}, {s.steckplatz(0), s.comment(0), s.article(1), CStr(s.Rows)})
        Assert.Equal(database_labels(german, 10), Forms.database.lock_L.Text)
        Assert.Empty(Messages)

        Forms.database.unlock_B.PerformClick()
        dgv.Rows(0).Selected = True
        ' DataGridView does not expose ProcessDeleteKey publicly, so it is called through
        ' reflection; it deletes the selected row as the Delete key would, without needing
        ' keyboard focus.
        dgv.GetType().GetMethod("ProcessDeleteKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {Keys.Delete})
        Forms.database.lock_B.PerformClick()
        ' Deleting row 0 moves the old row 1 to index 0, with its edited article 999999 and its
        ' other fields unchanged, and Rows drops from 2 to 1.
        Assert.Equal({"1", "P01.002", "999999", "*ungetestet", "00:00:00", "01.01.01"}, {CStr(s.Rows), s.steckplatz(0), s.article(0), s.status(0), s.uhrzeit(0), s.dat1(0)})
    End Sub

    <Fact>
    Public Sub LockOfAnEmptyDatabaseKeepsItLocked()
        ' With no rows, LoadBackup writes only the header line and the Chr(26) mark, so Rows is 0.
        LoadBackup()
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        Forms.database.lock_B.PerformClick()
        Assert.Equal({"0", database_labels(german, 10)}, {CStr(Forms.Start.Rows), Forms.database.lock_L.Text})
    End Sub

    <Fact>
    Public Sub LoadReadsAFileThatAnotherProgramHasOpenForReading()
        Dim path = IO.Path.GetTempFileName()
        ' Unlike LoadBackup, this uses the default encoding and puts no line break after Chr(26).
        File.WriteAllText(path, "Station 4   ;;;;;;" & vbCrLf & Rows(0) & vbCrLf & Chr(26))
        ' The file stays open for reading with FileShare.Read while the load runs, so the load has
        ' to open it in a sharing mode that allows another reader.
        Using File.Open(path, FileMode.Open, FileAccess.Read, FileShare.Read)
            Answer(FileName(path))
            Forms.Start.vonPCLadenToolStripMenuItem.PerformClick()
        End Using
        ' Rows - 1 is the last row loaded; with one data row that is index 0.
        Assert.Equal("P01.001", Forms.Start.steckplatz(Forms.Start.Rows - 1))
    End Sub

    <Fact>
    Public Sub SaveWritesTheFileThatLoadReadsBack()
        LoadBackup(Rows)
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        ' GetTempFileName creates an empty file, and appending ".txt" gives a different path that
        ' does not exist yet, so save creates the file.
        Dim path = System.IO.Path.GetTempFileName() & ".txt"
        Answer(FileName(path))
        Forms.database.save_B.PerformClick()
        ' The saved file keeps the file field order, with status sixth, and writes the status as
        ' stored ("*ok"), not as it was loaded ("ok").
        Assert.StartsWith("Station 4   ;;;;;;" & vbCrLf & "P01.001;123456;10:11:12;24.05.12;23.05.12;*ok;first" & vbCrLf, File.ReadAllText(path))
        Dim before = Grid()

        ' Dropping the view makes the next Ansicht build its grid from the reloaded tables instead
        ' of showing the old grid.
        Forms.database = Nothing
        Answer(FileName(path))
        Forms.Start.vonPCLadenToolStripMenuItem.PerformClick()
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        ' The same grid after save and reload means the round trip loses nothing that the grid
        ' shows.
        Assert.Equal(before, Grid())
    End Sub

    <Fact>
    Public Sub BackAsksBeforeItLeaves()
        LoadBackup(Rows)
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        ' The first question is cancelled, so exactly one message (DB_saved_text index 0) is seen
        ' and the view stays open.
        Answer(Press("Cancel"))
        Forms.database.ZurückToolStripMenuItem.PerformClick()
        Assert.Equal({DB_saved_text(german, 0)}, Messages)
        Assert.True(Forms.database.Visible)

        ' The instance is kept here because Forms.database would build a new form once this one is
        ' disposed.
        Dim view = Forms.database
        Answer(Press("OK"))
        view.ZurückToolStripMenuItem.PerformClick()
        Assert.True(view.IsDisposed)
        Assert.True(Forms.Start.Visible)
    End Sub

    ''' <summary>Each check of lock_DB marks the cell red and names the fault; nothing reaches the tables.</summary>
    <Theory>
    <InlineData(0, 0, "", 2)>
    <InlineData(0, 0, "P01,001", 3)>
    <InlineData(1, 0, "1234;6", 3)>
    <InlineData(6, 0, "a;b", 3)>
    <InlineData(0, 0, "P01.01", 5)>
    <InlineData(1, 0, "12345", 5)>
    <InlineData(0, 1, "P01.001", 6)>
    Public Sub LockRefusesAFaultyCell(column As Integer, row As Integer, value As String, message As Integer)
        ' The grid is unlocked with both rows. The last case puts row 0's slot into row 1, so it
        ' is checked as a duplicate rather than as a format fault.
        Dim dgv = Unlocked()
        Answer()
        dgv(column, row).Value = value
        ' The second Answer clears any message raised by setting the value, so Messages holds only
        ' what the lock produces.
        Answer()
        Forms.database.lock_B.PerformClick()
        Assert.Equal({database_error_labels(german, message)}, Messages)
        Assert.Equal(Drawing.Color.Red, dgv(column, row).Style.BackColor)
        Assert.Equal(database_labels(german, 9), Forms.database.lock_L.Text)
        ' Slot 0 is still P01.001 in every case, including the ones that change row 0, because a
        ' refused lock copies nothing back.
        Assert.Equal("P01.001", Forms.Start.steckplatz(0))
    End Sub

    <Fact>
    Public Sub DBnameMustBePrintableAndIsCutTo12()
        LoadBackup(Rows)
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        Dim db = Forms.database
        For Each bad In {"   ", "Straße 1", ""}
            db.db_name_T.Text = bad
            Answer()
            ' Each bad name (blank, containing ß, empty) makes getDBname return "DB ?" and raises
            ' exactly one message.
            Assert.Equal("DB ?", db.getDBname())
            Assert.Equal({database_name(german, 0)}, Messages)
        Next
        db.db_name_T.Text = "Station 12 Nord"
        ' The 15-character name is cut to its first 12 characters, "Station 12 N", and the text
        ' box is rewritten with the cut name.
        Assert.Equal("Station 12 N", db.getDBname())
        Assert.Equal("Station 12 N", db.db_name_T.Text)
    End Sub

    <Fact>
    Public Sub PrintSaveAndSendWaitForTheLock()
        Unlocked()
        Dim db = Forms.database
        Answer()
        For Each b In {db.print_B, db.save_B, db.send_B}
            b.PerformClick()
        Next
        ' While the grid is unlocked, each of the three buttons answers with the same message
        ' (index 11), three in all, and the view stays open.
        Assert.Equal(Enumerable.Repeat(database_error_labels(german, 11), 3), Messages)
        Assert.True(db.Visible)
    End Sub

    <Fact>
    Public Sub PcLoadStopsAtTheEndOfFileMark()
        ' Rows(1) comes after the Chr(26) mark, so it is never read and only one row loads.
        LoadBackup(Rows(0) & vbCrLf & Chr(26) & Rows(1))
        Assert.Equal(1, Forms.Start.Rows)
    End Sub
End Class
