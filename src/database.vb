' Backs a Windows Forms screen that shows slot records, kept in arrays on the Start form, in a
' DataGridView, and lets the user unlock, edit, check and relock them. PC_Auswertung and
' reader_Auswertung parse character buffers into those arrays. Each buffer has a 20-character
' header holding a 12-character name, then semicolon-separated rows ended by CR LF, then a Chr(26)
' terminator. CreateDataTable, FillDataTable and InitDataBase then show Start.steckplatz and its
' sibling arrays through a DataTable and DataView. lock_DB checks the grid and, in lock mode,
' copies it back into the Start arrays, which save_DB writes to a file and DB_senden_Click packs
' into str_arr_daten in the same layout. synchronizeDB merges reader records into the PC rows by
' slot, keeping whichever timestamp newer judges later.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Drawing


''' <summary>
''' Grid column indices used throughout are 0 slot, 1 article, 2 status, 3 time, 4 dat1, 5 dat2 and
''' 6 comment, the order in which CreateDataTable adds the columns and FillDataTable fills them.
''' </summary>
Public Class database
    ''' <summary>
    ''' Working copy of the name text box; getDBname cuts it to 12 characters and returns it.
    ''' </summary>
    Private db_name_s As String
    ''' <summary>
    ''' Header cell padding; InitDataBase passes these to Padding in the order left, top, right,
    ''' bottom.
    ''' </summary>
    Private Const Kopf_LeftPadding As Integer = 10
    Private Const Kopf_RightPadding As Integer = 0
    Private Const Kopf_TopPadding As Integer = 2
    Private Const Kopf_BottomPadding As Integer = 2
    ''' <summary>
    ''' Body cell padding of 1 on each side.
    ''' </summary>
    Private Const Zelle_LeftPadding As Integer = 1
    Private Const Zelle_rightPadding As Integer = 1
    Private Const Zelle_TopPadding As Integer = 1
    Private Const Zelle_BottomPadding As Integer = 1
    ''' <summary>
    ''' Initial grid behaviour, applied in the InitDataBase loop; unlock_DB later changes add/delete
    ''' and the read-only state of columns 0, 1 and 6 directly on the grid.
    ''' </summary>
    Dim MultiSelect As Boolean = False
    Dim AllowUserToAddRows As Boolean = False
    Dim AllowUserToOrderColumns As Boolean = False
    Dim AllowUserToDeleteRows As Boolean = False
    Dim AllowUserToResizeColumns As Boolean = False
    Dim AllowUserToResizeRows As Boolean = False
    Dim Tabelle_ReadOnly As Boolean = True
    Dim User_AllowDrop As Boolean = True
    Dim left_margin As Integer = 60
    ''' <summary>
    ''' mDT holds the columns from CreateDataTable and mDV wraps it as the grid's data source, so
    ''' edits land in grid cells and reach the Start arrays only through lock_DB.
    ''' </summary>
    Dim mDT As DataTable
    Dim mDV As DataView
    Dim DCol As DataColumn
    ''' <summary>
    ''' Result of the last lock_DB run: set False when it starts and True only after a successful
    ''' lock-mode commit. save_DB and DB_senden_Click read it to abort.
    ''' </summary>
    Dim Eingabe_erfolgreich As Boolean = True
    ''' <summary>
    ''' DB_senden_Click replaces this array with Daten_S.ToCharArray, so its declared size does not
    ''' limit the send buffer.
    ''' </summary>
    Public charfeld(30000) As Char
    ''' <summary>
    ''' Mirrors the unlocked state so dgv_CellValueChanged knows whether to run validation.
    ''' </summary>
    Dim unlocked As Boolean
    Public Sub InitDataBase()

        'Schriftart der Datenbank
        With dgv
            .Font = New Font("Arial", 12, FontStyle.Regular)

            Dim kopf_Padding As Padding = New Padding(Kopf_LeftPadding, Kopf_TopPadding, Kopf_RightPadding, Kopf_BottomPadding)
            Dim zellenPadding As Padding = New Padding(Zelle_LeftPadding, Zelle_TopPadding, Zelle_rightPadding, Zelle_BottomPadding)

            ' CreateDataTable must run first: it sets Start.Columns, which the styling loop uses,
            ' and defines the seven columns that FillDataTable fills by position.
            CreateDataTable()

            'Schreibt den Name der DB ab
            db_name_T.Text = Start.db_name

            ' Adds one row per committed record, Start.Rows in all.
            FillDataTable()

            ' With the default column generation, grid columns only exist once DataSource is set,
            ' so the per-column styling below must come after this assignment.
            mDV = New DataView(mDT)
            .DataSource = mDV


            'Abfolge der Geraeteparameter
            For col As Integer = 0 To Start.Columns
                'Schriftart
                .Columns(col).HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Regular)
                ' The loop runs col from 0 to Start.Columns inclusive, which is all seven columns
                ' when Columns is 6.
                .Columns(col).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(col).HeaderCell.Style.Padding = kopf_Padding

                'Hitnergrundfarbe
                .Columns(col).DefaultCellStyle.BackColor = Color.FromArgb(210, 255, 180)
                ' Only the last column, the free-text comment, is left-aligned; the fixed-width
                ' fields are centred.
                If col = Start.Columns Then
                    .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Else
                    .Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If


                .Columns(col).DefaultCellStyle.Padding = zellenPadding

                'Aenderungen in der Tabelle
                dgv.Columns(col).ReadOnly = Tabelle_ReadOnly
                ' These grid-wide settings do not depend on col and are simply assigned again on
                ' each pass.
                dgv.MultiSelect = MultiSelect
                dgv.AllowUserToAddRows = AllowUserToAddRows
                dgv.AllowUserToDeleteRows = AllowUserToDeleteRows
                dgv.AllowUserToResizeColumns = AllowUserToResizeColumns
                dgv.AllowUserToResizeRows = AllowUserToResizeRows
                dgv.AllowDrop = User_AllowDrop
                dgv.Left = left_margin
                dgv.AllowUserToOrderColumns = AllowUserToOrderColumns

                ' Sizing follows the styling of each column; AllCells mode then keeps the widths
                ' fitted to content.
                .AutoResizeColumns()
                .AutoResizeRows()
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            Next
        End With
    End Sub

    ''' <summary>
    ''' Loads the language tables before any label lookup, then starts in the locked state with a
    ''' red lock label.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Sprache laden
        Call load_language()

        'Beschriftungen aendern
        lock_L.Text = database_labels(selected_language, 10)
        lock_L.ForeColor = Color.Red
        unlocked = False
        ' InitDataBase replaces this text with Start.db_name straight afterwards.
        db_name_T.Text = pc_datname
        InitDataBase()
    End Sub


    Private Sub CreateDataTable()
        ' Start.Columns is set below to the last column index, 6, not the count; InitDataBase and
        ' getRowText loop 0 To it inclusive.
        mDT = New DataTable

        'Datenbankvariable senden
        Start.Columns = 6

        'Datentyp erstellen
        'Struktur: steckplatz(), article(), status(), uhrzeit(), dat1(),dat2()
        DCol = New DataColumn
        With DCol
            ' Headers come from database_labels entries 2 to 8. The default values fill new rows;
            ' slot "P00.000" has 7 characters and article "000000" has 6, the exact lengths
            ' lock_DB requires.
            .ColumnName = database_labels(selected_language, 2)
            .DataType = GetType(String)
            .DefaultValue = "P00.000"
        End With
        mDT.Columns.Add(DCol)
        DCol = New DataColumn
        With DCol
            .ColumnName = database_labels(selected_language, 3)
            .DataType = GetType(String)
            .DefaultValue = "000000"
        End With
        mDT.Columns.Add(DCol)
        DCol = New DataColumn
        With DCol
            .ColumnName = database_labels(selected_language, 4)
            .DataType = GetType(String)
            .DefaultValue = "??????"
        End With
        mDT.Columns.Add(DCol)
        DCol = New DataColumn
        With DCol
            .ColumnName = database_labels(selected_language, 5)
            .DataType = GetType(String)
            .DefaultValue = "00:00:00"
        End With
        mDT.Columns.Add(DCol)
        DCol = New DataColumn
        With DCol
            .ColumnName = database_labels(selected_language, 6)
            .DataType = GetType(String)
            .DefaultValue = "01.01.01"
        End With
        mDT.Columns.Add(DCol)
        DCol = New DataColumn
        With DCol
            .ColumnName = database_labels(selected_language, 7)
            .DataType = GetType(String)
            .DefaultValue = "01.01.01"
        End With
        mDT.Columns.Add(DCol)
        DCol = New DataColumn
        With DCol
            .ColumnName = database_labels(selected_language, 8)
            .DataType = GetType(String)
            ' The comment default is a single space, the same value lock_DB puts in place of a
            ' DBNull comment.
            .DefaultValue = " "
        End With
        mDT.Columns.Add(DCol)
    End Sub

    ''' <summary>
    ''' Parses pc_str_arr_daten, the layout save_DB writes, into the Start arrays and counts rows in
    ''' Start.Rows. Fields per row are slot, article, time, dat1, dat2, status and comment, the
    ''' order zeile_auslesen writes. Either ";" or "," ends a field.
    ''' </summary>
    Public Sub PC_Auswertung()
        'Auswertung der DB
        Dim steckplatz_s As String
        Dim uhrzeit As String
        Dim dat1 As String
        Dim dat2 As String
        Dim article_s As String
        Dim status_s As String
        Dim comment_s As String
        Dim len As Integer
        Dim index As Integer

        ' Rows is reset before the db_read check, so when db_read is 0 the routine leaves zero
        ' records.
        Start.Rows = 0

        'Init der Bufferfelder
        steckplatz_s = ""
        uhrzeit = ""
        dat1 = ""
        dat2 = ""
        article_s = ""
        status_s = ""
        comment_s = ""

        len = pc_str_arr_daten.Length
        If Start.db_read = 0 Then
            Exit Sub
        End If

        'Index Start
        index = 0

        ' The first 12 characters are the name; slot 12 of db_name then gets a null terminator.
        ' Positions 12 to 19, six ';' plus CR LF in save_DB output, are skipped because the record
        ' loop starts at 20.
        For k = 0 To 11
            Start.db_name(k) = pc_str_arr_daten(k)
        Next
        Start.db_name(12) = vbNullChar

        For j = 20 To len - 1 'Die ersten 20 Bytes enthalten die DB Daten


            ' Chr(26) ends parsing. A record is stored only when its CR arrives, so text after the
            ' last CR never becomes a row; save_DB ends each row with CR LF before the terminator.
            If pc_str_arr_daten(j) = Chr(26) Then
                'Abbruch nach den relevanten Zeichen
                Exit Sub
            ElseIf pc_str_arr_daten(j) = vbLf Then
                'Verarbeitung der einzelnen Zeilen, die bei Carriage Return anfaengt

            ElseIf pc_str_arr_daten(j) = vbCr Then
                'Neue Zeile
                'Ende der Uebertragung nach Reaktion auf ein End of File 26 CR LF
                index = 0 'Pointer fuer die einzelnen Parameter gehen zum Feldanfang

                'Werte speichern
                'Variable kopieren
                Start.steckplatz(Start.Rows) = steckplatz_s
                Start.article(Start.Rows) = article_s
                Start.uhrzeit(Start.Rows) = uhrzeit
                Start.dat1(Start.Rows) = dat1
                Start.dat2(Start.Rows) = dat2


                ' Status always ends up containing a "*": "1" becomes "*1", while "*1" is kept as
                ' read.
                If status_s.Contains("*") Then
                    Start.status(Start.Rows) = status_s
                Else
                    Start.status(Start.Rows) = "*" & status_s
                End If

                Start.comment(Start.Rows) = comment_s
                ' Each parsed record starts as not synchronized; checkTerminal sets the flag when
                ' reader data replaces the row.
                Start.synchronized(Start.Rows) = False

                'Init der Eingabe String
                steckplatz_s = ""
                article_s = ""
                status_s = ""
                uhrzeit = ""
                dat1 = ""
                dat2 = ""
                comment_s = ""

                'Zeile incrementieren und Buffer Leeren
                Start.Rows += 1
                ' VB keeps changes to a For variable, so this skips the character after CR,
                ' normally the LF of CR LF; the LF branch would ignore it as well.
                j = j + 1

            ElseIf pc_str_arr_daten(j) = ";" Or pc_str_arr_daten(j) = "," Then
                'Strings sind durch Komma getrennt; Jedes Komma entspricht als einem neues Tabellenfeld
                index = index + 1

            Else

                ' Each other character is appended to the field picked by the number of separators
                ' seen in this row. For example, "P01.001;123456" gives slot "P01.001" at index 0
                ' and article "123456" at index 1. Index 7 or above matches no branch, so extra
                ' fields are dropped.
                If index = 0 Then
                    steckplatz_s = steckplatz_s & pc_str_arr_daten(j)
                End If
                If index = 1 Then
                    article_s = article_s & pc_str_arr_daten(j)
                End If
                If index = 2 Then
                    uhrzeit = uhrzeit & pc_str_arr_daten(j)
                End If
                If index = 3 Then
                    dat1 = dat1 & pc_str_arr_daten(j)
                End If
                If index = 4 Then
                    dat2 = dat2 & pc_str_arr_daten(j)
                End If
                If index = 5 Then
                    status_s = status_s & pc_str_arr_daten(j)
                End If
                If index = 6 Then
                    comment_s = comment_s & pc_str_arr_daten(j)
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Same framing as PC_Auswertung, but reads str_arr_daten into the Start.r_ arrays and
    ''' Start.r_Rows, and only ";" separates fields. Rows follow r_zeile_auslesen: a three-digit row
    ''' number, slot, article, time, dat1, dat2 and a status code.
    ''' </summary>
    Public Sub reader_Auswertung()

        Dim art As Integer
        Start.r_Rows = 0

        Dim steckplatz_s As String
        Dim uhrzeit As String
        Dim dat1 As String
        Dim dat2 As String
        Dim article_s As String
        Dim status_s As String
        Dim len As Integer
        Dim index As Integer

        len = str_arr_daten.Length

        'Init der Bufferfelder
        steckplatz_s = ""
        uhrzeit = ""
        dat1 = ""
        dat2 = ""
        article_s = ""
        status_s = ""


        ' Unlike PC_Auswertung, an unread database is reported to the user here.
        If Start.db_read = 0 Then
            MessageBox.Show(database_error_labels(selected_language, 7))
            Exit Sub
        End If

        'Index Start
        index = 0

        ' The reader's name goes to r_db_name; compareDBname later checks it character by
        ' character against db_name.
        For k = 0 To 11
            Start.r_db_name(k) = str_arr_daten(k)

        Next
        Start.r_db_name(12) = vbNullChar

        For j = 20 To len - 1 'Die ersten 20 Bytes enthalten die DB Daten


            If str_arr_daten(j) = Chr(26) Then
                'Abbruch nach den relevanten Zeichen
                Exit Sub
            ElseIf str_arr_daten(j) = vbLf Then
                'Verarbeitung der einzelnen Zeilen, die bei Carriage Return anfaengt

            ElseIf str_arr_daten(j) = vbCr Then
                'Neue Zeile
                'Ende der Uebertragung nach Reaktion auf ein End of File 26 CR LF
                index = 0 'Pointer fuer die einzelnen Parameter gehen zum Feldanfang

                'Variable kopieren
                Start.r_steckplatz(Start.r_Rows) = steckplatz_s
                Start.r_article(Start.r_Rows) = article_s
                Start.r_uhrzeit(Start.r_Rows) = uhrzeit
                Start.r_dat1(Start.r_Rows) = dat1
                Start.r_dat2(Start.r_Rows) = dat2

                'Endstille des Readers beschriften
                Select Case status_s
                    ' Turns the status code into label text: "1" gives status_labels entry 0, "2"
                    ' gives entry 1, and anything else, including the "0" from r_zeile_auslesen or
                    ' an empty field, gives entry 2. checkTerminal copies this text into
                    ' Start.status.
                    Case "1"
                        Start.r_status(Start.r_Rows) = status_labels(selected_language, 0)
                    Case "2"
                        Start.r_status(Start.r_Rows) = status_labels(selected_language, 1)
                    Case Else
                        Start.r_status(Start.r_Rows) = status_labels(selected_language, 2)
                End Select

                'Init der Eingabe String
                steckplatz_s = ""
                article_s = ""
                status_s = ""
                uhrzeit = ""
                dat1 = ""
                dat2 = ""

                'Zeile incrementieren und Buffer Leeren
                Start.r_Rows = Start.r_Rows + 1
                ' Skips the character after CR, as in PC_Auswertung.
                j = j + 1

            ElseIf str_arr_daten(j) = ";" Then
                'Strings sind durch Komma getrennt; Jedes Komma entspricht als einem neues Tabellenfeld
                index = index + 1

            Else
                ' Characters of field 0, the row number, are not stored anywhere.
                If index = 0 Then
                    art = 1
                End If
                If index = 1 Then
                    steckplatz_s = steckplatz_s & str_arr_daten(j)
                End If
                If index = 2 Then
                    article_s = article_s & str_arr_daten(j)
                End If
                If index = 3 Then
                    uhrzeit = uhrzeit & str_arr_daten(j)
                End If
                If index = 4 Then
                    dat1 = dat1 & str_arr_daten(j)
                End If
                If index = 5 Then
                    dat2 = dat2 & str_arr_daten(j)

                End If
                If index = 6 Then
                    status_s = status_s & str_arr_daten(j)
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Appends one DataRow per record from 0 to Start.Rows - 1, so a count of 0 leaves the table
    ''' empty. Item positions follow CreateDataTable's column order, with status at 2 although the
    ''' file stores it sixth.
    ''' </summary>
    Private Sub FillDataTable()
        Dim DRow As DataRow
        For i = 0 To Start.Rows - 1
            'Anzahl der Spalten werden von der Anzahl der Datensaetze abgezogen
            DRow = mDT.NewRow
            With DRow
                .Item(0) = Start.steckplatz(i)
                .Item(1) = Start.article(i)
                .Item(2) = Start.status(i)
                .Item(3) = Start.uhrzeit(i)
                .Item(4) = Start.dat1(i)
                .Item(5) = Start.dat2(i)
                .Item(6) = Start.comment(i)
            End With
            mDT.Rows.Add(DRow)
        Next
        'Gitter ordnen
        dgv.AutoResizeColumns()
        dgv.AutoResizeRows()
    End Sub

    ''' <summary>
    ''' Printing is refused while unlocked (check_lock) or when the grid has no rows; otherwise this
    ''' form hides and print_report opens.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print_B.Click

        'Inhalt der Datenbank drucken
        If check_lock() = False Then
            Exit Sub
        End If

        If dgv.RowCount = 0 Then
            MessageBox.Show(database_error_labels(selected_language, 7))
            Exit Sub
        End If

        Me.Hide()
        print_report.Show()

    End Sub

    ''' <summary>
    ''' Runs its guards in order: locked, valid name, rows present, then lock_DB in lock mode, which
    ''' checks the grid again and commits it to the Start arrays. Only then does the file dialog
    ''' open. The file matches, byte for byte, the layout PC_Auswertung reads.
    ''' </summary>
    Private Sub save_DB(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save_B.Click

        'Sicherung als Text auf den PC
        Dim s_Row As String
        Dim index1, index2 As Integer
        Dim fs As FileStream

        If check_lock() = False Then
            Exit Sub
        End If
        ' getDBname also refreshes Start.db_name; for a bad name it shows a message and returns
        ' "DB ?", which stops the save.
        If getDBname.Contains("DB ?") Then
            Exit Sub
        End If

        If dgv.RowCount = 0 Then
            MessageBox.Show(database_error_labels(selected_language, 7))
            Exit Sub
        End If


        ' After check_lock the grid is already locked; this run checks and commits again, and any
        ' failure leaves Eingabe_erfolgreich False.
        lock_DB(Start.lockDB)

        If Eingabe_erfolgreich = False Then
            Exit Sub
        End If


        Dim SaveFile = New SaveFileDialog()
        SaveFile.Title = save_to_pc_labels(selected_language, 0)

        SaveFile.FileName = "Backup.txt"

        SaveFile.Filter = save_to_pc_labels(selected_language, 1)
        If (SaveFile.ShowDialog() = DialogResult.OK) Then
            ' FileMode.Create overwrites an existing file of that name.
            fs = New FileStream(SaveFile.FileName, FileMode.Create)

            'Schreibt den Namen in die Datei
            getDBname()
            'deb_name:12, steckl:5, article:5, uhr:8, dat1:8, dat2:8 status:1 cr 10 lf 20
            For index1 = 0 To 11
                ' Header: 12 name characters, padded with spaces by getDBname, then six ';' and CR
                ' LF, making the 20-byte prefix PC_Auswertung skips.
                fs.WriteByte(Asc(Start.db_name(index1)))
            Next
            fs.WriteByte(Asc(";"))
            fs.WriteByte(Asc(";"))
            fs.WriteByte(Asc(";"))
            fs.WriteByte(Asc(";"))
            fs.WriteByte(Asc(";"))
            fs.WriteByte(Asc(";"))
            fs.WriteByte(Asc(Chr(13))) 'CR
            fs.WriteByte(Asc(Chr(10))) 'LF

            ' Writing stops at the first row whose slot cell is DBNull or empty, such as a blank
            ' new-row placeholder.
            For index1 = 0 To dgv.RowCount - 1
                'wenn erste Zelle leer, wurde die Tabellenende erreicht
                If dgv.Item(0, index1).Value Is DBNull.Value Then
                    Exit For
                End If
                If dgv.Item(0, index1).Value = "" Then 'Kontrolle des Tabellenendes
                    Exit For
                End If

                ' A row looks like "P01.001;123456;08:30:00;24.05.10;24.05.11;*1;note" and is
                ' followed by CR LF.
                s_Row = zeile_auslesen(index1)
                For index2 = 0 To s_Row.Length - 1

                    fs.WriteByte(Asc(s_Row.Chars(index2)))
                Next
                fs.WriteByte(Asc(Chr(13))) 'CR
                fs.WriteByte(Asc(Chr(10))) 'LF

            Next
            ' Written after the last CR LF, so every row already ends in CR before the marker
            ' where PC_Auswertung stops.
            fs.WriteByte(Asc(Chr(26))) 'End of File
            fs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Reads columns in the order 0, 1, 3, 4, 5, 2, 6 (slot, article, time, dat1, dat2, status,
    ''' comment), the field order PC_Auswertung expects; + on the cell values joins them as text.
    ''' </summary>
    Private Function zeile_auslesen(ByVal reihe) As String
        Dim s_Row As String
        s_Row = ""
        s_Row += dgv.Item(0, reihe).Value + ";"
        s_Row += dgv.Item(1, reihe).Value + ";"
        s_Row += dgv.Item(3, reihe).Value + ";"
        s_Row += dgv.Item(4, reihe).Value + ";"
        s_Row += dgv.Item(5, reihe).Value + ";"
        s_Row += dgv.Item(2, reihe).Value + ";"
        s_Row += dgv.Item(6, reihe).Value
        zeile_auslesen = s_Row
    End Function
    ''' <summary>
    ''' Builds the reader row: a row number from getIndexStr (row 0 gives "000"), five grid fields
    ''' and a fixed "0" status, with no comment. For example
    ''' "004;P01.001;123456;08:30:00;24.05.10;24.05.11;0", whose seven fields reader_Auswertung
    ''' reads at indices 0 to 6.
    ''' </summary>
    Private Function r_zeile_auslesen(ByVal reihe) As String
        Dim s_Row As String
        s_Row = ""
        s_Row += getIndexStr(reihe) + ";"
        s_Row += dgv.Item(0, reihe).Value + ";"
        s_Row += dgv.Item(1, reihe).Value + ";"
        s_Row += dgv.Item(3, reihe).Value + ";"
        s_Row += dgv.Item(4, reihe).Value + ";"
        s_Row += dgv.Item(5, reihe).Value + ";"
        s_Row += "0"

        r_zeile_auslesen = s_Row
    End Function
    ''' <summary>
    ''' AllowUserToAddRows serves as the unlocked marker: unlock_DB sets it True and only a
    ''' successful lock-mode lock_DB clears it.
    ''' </summary>
    Private Function check_lock()
        If dgv.AllowUserToAddRows = True Then
            MessageBox.Show(database_error_labels(selected_language, 11))
            check_lock = False
        Else
            check_lock = True
        End If
    End Function
    Private Sub DB_entsperren(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unlock_B.Click
        Call unlock_DB()
    End Sub

    ''' <summary>
    ''' Only slot, article and comment become editable; status, time and the two dates stay
    ''' read-only.
    ''' </summary>
    Private Sub unlock_DB()
        dgv.Columns(0).ReadOnly = False
        dgv.Columns(1).ReadOnly = False
        dgv.Columns(6).ReadOnly = False

        dgv.AllowUserToAddRows = True
        dgv.AllowUserToDeleteRows = True
        lock_L.Text = database_labels(selected_language, 9)
        lock_L.ForeColor = Color.Green
        ' While unlocked is True, every cell change runs a test-mode validation.
        unlocked = True
    End Sub

    ''' <summary>
    ''' The lock button passes Start.lockDB, so a full check is followed by a commit and relock.
    ''' </summary>
    Private Sub DB_sperren(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lock_B.Click
        Call lock_DB(Start.lockDB)
    End Sub

    ''' <summary>
    ''' Checks rows 0 to toRow. On the first failing cell it colours that cell red, shows a message
    ''' and returns, leaving Eingabe_erfolgreich False and the grid unlocked. With mode Start.testDB
    ''' it stops after the checks; any other mode commits the grid to the Start arrays and relocks
    ''' it.
    ''' </summary>
    Private Sub lock_DB(ByVal mode)


        'sperren der Datenbank nach Eingabe neuer Werte

        Dim Msg As DialogResult
        Dim toRow As Integer
        Dim ctr As Integer
        Dim ctr2 As Integer
        'Farben sichern
        Dim col_backup As Color
        'Kontrollvariablen auf Richtigkeit
        Dim correct As Boolean = True
        Dim correct_2 As Boolean = True
        Dim correct_3 As Boolean = True
        Dim Msg_2 As DialogResult
        Dim Msg_3 As DialogResult


        'Datenbank wird vollstaendig ueberprueft
        If dgv.RowCount = 0 Then
            ' An empty grid gives -1, so every loop below is skipped. When the last row's slot is
            ' blank, such as the placeholder row shown while adding is allowed, that row is left
            ' out: 5 rows with a blank last one give toRow 3.
            toRow = -1
        ElseIf dgv(0, dgv.RowCount - 1).Value Is DBNull.Value Or dgv(0, dgv.RowCount - 1).Value = "" Then
            'Es wird nicht die letzte Zeile ueberprueft
            toRow = dgv.RowCount - 2
        Else
            toRow = dgv.RowCount - 1
        End If

        'Farbe sichern
        col_backup = dgv.Columns(0).DefaultCellStyle.BackColor

        'Fehlereingabe
        Eingabe_erfolgreich = False
        'Fehlerbehandlung
        'Steckplatz korrekt ?
        For ctr = 0 To toRow
            'loest Fehlermeldung aus
            If dgv(0, ctr).Value Is DBNull.Value Then
                ' A DBNull slot is caught first, before any ToString call on it.
                correct_3 = False
                dgv(0, ctr).Style.BackColor = Color.Red
                Msg_3 = MessageBox.Show(database_error_labels(selected_language, 2))

                Exit Sub
            End If

            If dgv(0, ctr).Value = "" Then
                correct_3 = False
                dgv(0, ctr).Style.BackColor = Color.Red
                Msg_3 = MessageBox.Show(database_error_labels(selected_language, 2))
                Exit Sub
            End If
            ' Each passed check restores the saved colour, which clears red left by an earlier
            ' failed run.
            dgv(0, ctr).Style.BackColor = col_backup

            ' Commas and semicolons are rejected in slot, article and comment because they split
            ' fields in the saved and sent text.
            If dgv(0, ctr).Value.ToString.Contains(",") Or dgv(0, ctr).Value.ToString.Contains(";") Then
                correct = False
                dgv(0, ctr).Style.BackColor = Color.Red
                Msg = MessageBox.Show(database_error_labels(selected_language, 3))
                Exit Sub
            End If
            dgv(0, ctr).Style.BackColor = col_backup

            ' The slot must be exactly 7 characters, like the default "P00.000".
            If dgv(0, ctr).Value.ToString.Length <> 7 Then
                correct_2 = False
                dgv(0, ctr).Style.BackColor = Color.Red
                Msg_2 = MessageBox.Show(database_error_labels(selected_language, 5))
                Exit Sub
            End If

            'Uebertragen der Werte in die Grundlagen
            Start.steckplatz(ctr) = dgv(0, ctr).Value
            dgv(0, ctr).Style.BackColor = col_backup

            'Article
            If dgv(1, ctr).Value.ToString.Contains(",") Or dgv(1, ctr).Value.ToString.Contains(";") Then
                correct = False
                dgv(1, ctr).Style.BackColor = Color.Red
                Msg = MessageBox.Show(database_error_labels(selected_language, 3))
                Exit Sub
            End If
            dgv(1, ctr).Style.BackColor = col_backup

            ' The article must be exactly 6 characters, like the default "000000".
            If dgv(1, ctr).Value.ToString.Length <> 6 Then
                correct_2 = False
                dgv(1, ctr).Style.BackColor = Color.Red
                Msg_2 = MessageBox.Show(database_error_labels(selected_language, 5))
                Exit Sub
            End If

            'Korrekter Eintrag
            dgv(1, ctr).Style.BackColor = col_backup

            'Comment
            'Beschraenkung der Eingabe
            If dgv(6, ctr).Value.ToString.Contains(",") Or dgv(6, ctr).Value.ToString.Contains(";") Then
                correct = False
                dgv(6, ctr).Style.BackColor = Color.Red
                Msg = MessageBox.Show(database_error_labels(selected_language, 3))
                Exit Sub
            End If
            dgv(6, ctr).Style.BackColor = col_backup
        Next ctr
        'Vergleich mit anderen Eintraegen
        For ctr = 0 To toRow - 1
            ' Compares each pair of slot values once, ctr2 always above ctr; the first duplicate
            ' marks both cells red and stops.
            For ctr2 = ctr + 1 To toRow
                'Welches Feld wird abgefragt?
                If dgv(0, ctr).Value = dgv(0, ctr2).Value Then
                    dgv(0, ctr).Style.BackColor = Color.Red
                    dgv(0, ctr2).Style.BackColor = Color.Red
                    correct = False
                    Msg = MessageBox.Show(database_error_labels(selected_language, 6))
                    Exit Sub
                Else
                    dgv(0, ctr).Style.BackColor = col_backup
                    dgv(0, ctr2).Style.BackColor = col_backup
                End If

            Next ctr2
        Next ctr


        ' Test mode returns here: nothing is copied, and the lock state and Eingabe_erfolgreich
        ' (False) stay as they were.
        If (mode = Start.testDB) Then
            'nur testen
            Exit Sub
        End If

        If correct_3 = True And correct_2 = True And correct = True Then
            'Uebertragen der Werte in die Grundlegenden Felder
            For ctr = 0 To toRow
                'Kopierfunktion
                Start.steckplatz(ctr) = dgv(0, ctr).Value
                Start.article(ctr) = dgv(1, ctr).Value
                Start.status(ctr) = dgv(2, ctr).Value
                Start.uhrzeit(ctr) = dgv(3, ctr).Value
                Start.dat1(ctr) = dgv(4, ctr).Value
                Start.dat2(ctr) = dgv(5, ctr).Value
                ' A DBNull comment becomes a single space in the grid before copying, so
                ' Start.comment receives text.
                If dgv(6, ctr).Value Is DBNull.Value Then
                    dgv(6, ctr).Value = " "
                End If
                Start.comment(ctr) = dgv(6, ctr).Value
            Next
            ' Start.Rows becomes the number of checked rows; array entries beyond it stay but fall
            ' outside the count.
            Start.Rows = toRow + 1

            'Speicher den Namen im Array
            If db_name_T.Text.Length = 0 Then
                ' An empty name becomes "DB ?", which getDBname then reports as invalid.
                db_name_T.Text = "DB ?"
            End If

            ' Copies the name, padded to 12 characters, into Start.db_name.
            getDBname()

            ' Relocks the grid to the same state InitDataBase sets up.
            dgv.Columns(0).ReadOnly = True
            dgv.Columns(1).ReadOnly = True
            dgv.Columns(6).ReadOnly = True
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            Eingabe_erfolgreich = True
            lock_L.Text = database_labels(selected_language, 10)
            lock_L.ForeColor = Color.Red
            unlocked = False
        End If
    End Sub
    ''' <summary>
    ''' Uses the same guards and commit as save_DB, then builds str_arr_daten in the same header,
    ''' rows and Chr(26) layout, which reader_Auswertung parses, before opening send_data.
    ''' </summary>
    Public Sub DB_senden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles send_B.Click

        Dim ctr As Integer
        Dim ctr1 As Integer
        Dim Daten_S As String 'Datei wird in einen String gemuenzt

        If check_lock() = False Then
            Exit Sub
        End If

        If getDBname.Contains("DB ?") Then
            Exit Sub
        End If

        If dgv.RowCount = 0 Then
            MessageBox.Show(database_error_labels(selected_language, 7))
            Exit Sub
        End If

        lock_DB(Start.lockDB)

        If Eingabe_erfolgreich = False Then
            Exit Sub
        End If

        Daten_S = ""

        ' Unlike save_DB, only a DBNull slot cell ends the rows here.
        For ctr = 0 To dgv.RowCount - 1
            'wenn erste Zelle leer, wurde die Tabellenende erreicht
            If dgv.Item(0, ctr).Value Is DBNull.Value Then
                Exit For
            End If
            ' Each row comes from r_zeile_auslesen and ends with CR LF.
            Daten_S += r_zeile_auslesen(ctr) + vbCrLf

        Next
        Daten_S += Chr(26)
        ' Daten_S now ends with Chr(26), so the copied data carries its own end marker.
        charfeld = Daten_S.ToCharArray
        'Grundlegende Funktion String in Char wandeln: Variable.ToCharArray
        'Strings werden als Char Array Uebergeben
        ReDim str_arr_daten(charfeld.Length + 20)

        'Tabellenname berschreiben
        getDBname()
        ' Header written as in save_DB: 12 name characters, six ';', then CR LF in slots 18 and
        ' 19.
        For ctr = 0 To 11
            str_arr_daten(ctr) = Start.db_name(ctr)
        Next
        str_arr_daten(12) = ";" 'Zuweisung der Datenbanknames
        str_arr_daten(13) = ";" 'Zuweisung der Datenbanknames
        str_arr_daten(14) = ";" 'Zuweisung der Datenbanknames
        str_arr_daten(15) = ";" 'Zuweisung der Datenbanknames
        str_arr_daten(16) = ";" 'Zuweisung der Datenbanknames
        str_arr_daten(17) = ";" 'Zuweisung der Datenbanknames
        str_arr_daten(18) = vbCr
        str_arr_daten(19) = vbLf

        ' The row data starts right after the 20-character header.
        For ctr1 = 0 To charfeld.Length - 1
            str_arr_daten(20 + ctr1) = charfeld(ctr1)
        Next

        ' send_data opens only after the buffer is complete.
        Me.Hide()
        send_data.Show()


    End Sub


    Private Sub ZurückToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZurückToolStripMenuItem.Click

        'Frage nach dem Speichern der Informationen in der Datenbank
        Dim response As Integer
        ' OK closes this form and shows Start; Cancel keeps the form open.
        response = MessageBox.Show(DB_saved_text(selected_language, 0), "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If response = vbOK Then
            Me.Close()
            Start.Show()
        Else
            Exit Sub 'Es wird nicht neu abgelesen
        End If

    End Sub
    ''' <summary>
    ''' Merges reader records into the PC records only when the reader's name matches, checked by
    ''' compareDBname. It updates only the Start arrays and does not touch the grid.
    ''' </summary>
    Public Sub synchronizeDB()

        Dim ctr As Integer

        'Reihenfolge Steckplatz, Artikel, Status, Uhrzeit, Datum vor Datum zurück

        'Frage ob der Reader der Richtige ist
        If compareDBname() = -1 Then
            MessageBox.Show(database_error_labels(selected_language, 10))
            Exit Sub
        End If

        'Alle Records ueberpruefen
        For ctr = 0 To Start.r_Rows - 1

            'Beide Stati anpassen
            checkTerminal(ctr)

        Next

    End Sub
    ''' <summary>
    ''' For one reader record, finds the first PC row with the same slot where newer returns 1. It
    ''' copies article, time, both dates and status text, marks the row synchronized and stops. The
    ''' PC comment is kept. If newer returns -1 the search goes on, though lock_DB allows no
    ''' duplicate slots.
    ''' </summary>
    Private Sub checkTerminal(ByVal index As Integer)

        Dim ctr As Integer

        For ctr = 0 To Start.Rows - 1
            'Wenn die Krankenschwester einen Menschen ablegt und nach einem Tag erst aktualiesiert wurde beide Farben aktualisieren.
            If Start.steckplatz(ctr) = Start.r_steckplatz(index) Then
                If (newer(ctr, index) = 1) Then
                    Start.article(ctr) = Start.r_article(index)
                    Start.uhrzeit(ctr) = Start.r_uhrzeit(index)
                    Start.dat1(ctr) = Start.r_dat1(index)
                    Start.dat2(ctr) = Start.r_dat2(index)
                    Start.status(ctr) = Start.r_status(index)
                    Start.synchronized(ctr) = True

                    Exit For
                End If

                'Achtung EXIT FOR geht nur innerhalb der For Schleife
            End If
        Next ctr
    End Sub

    ''' <summary>
    ''' Writing to column 0 raises CellValueChanged, which runs test validation while the grid is
    ''' unlocked.
    ''' </summary>
    Private Sub unnummerRecords()

        Dim ctr As Integer

        'Leert die erste Spalte aller Records
        For ctr = 0 To dgv.RowCount - 1
            dgv(0, ctr).Value = ""
        Next
    End Sub

    ''' <summary>
    ''' Numbers rows from 1 in three digits: row 0 gives "001", row 9 gives "010", row 99 gives
    ''' "100".
    ''' </summary>
    Private Sub nummerRecords()

        Dim ctr As Integer

        Dim str1 As String = ""

        'Nummeriert die Records dreistellig in der ersten Spalte
        For ctr = 0 To dgv.RowCount - 1
            If ctr + 1 < 10 Then
                str1 = "00" & ctr + 1
            ElseIf ctr + 1 > 99 Then
                str1 = "" & ctr + 1
            Else
                str1 = "0" & ctr + 1
            End If
            dgv(0, ctr).Value = str1
        Next

    End Sub

    ''' <summary>
    ''' Turns a zero-based index into at least three digits: 5 gives "005", 42 gives "042", 123
    ''' gives "123".
    ''' </summary>
    Private Function getIndexStr(ByVal index As Integer)
        Dim str1 As String
        str1 = ""
        'Dreistelleige Zahl per String
        If index < 10 Then
            str1 = "00" & index
        ElseIf index > 99 Then
            str1 = "" & index
        Else
            str1 = "0" & index
        End If
        getIndexStr = str1
    End Function

    ''' <summary>
    ''' Copies the name box into Start.db_name padded with spaces to 12 characters, and returns the
    ''' name or "DB ?" after showing a message for a bad name. Callers use it both for this side
    ''' effect and to test the result.
    ''' </summary>
    Public Function getDBname()
        'Entnimmt den Namen der Datenbank aus der Values

        Dim cmp As Object
        Dim out As Object

        cmp = False
        out = True

        For i = 0 To 11
            Start.db_name(i) = " "c 'init der Werte
        Next i
        Start.db_name(12) = vbNullChar

        'Iteration des Namens aus dem Tabellennamenstring, Maximale Länge des Values String ist 12 Zeichen
        db_name_s = db_name_T.Text

        Dim ctr, ctr2 As Integer
        ctr = db_name_s.Length

        ' Example: a 14-character name "ABCDEFGHIJKLMN" loses its last 2 characters and becomes
        ' "ABCDEFGHIJKL" in the box as well.
        If ctr > 12 Then 'Maximale Laenge 12 Zeichen laut Pflichtenheft
            db_name_s = db_name_s.Remove(12, ctr - 12)
            ctr = 12

            db_name_T.Text = db_name_s
        End If

        'Kopiert den string in ein Array; copyt den String vom Feld 0 des Strings db_name_S ins Feld 0 des char array db_name; laenge lesen, die in ctr steht
        db_name_s.CopyTo(0, Start.db_name, 0, ctr)

        'Testet auf unerlaubte Zeichen im String
        For ctr2 = 0 To ctr - 1
            ' Allowed character codes are 32 to 122; a tab (9) or '{' (123) makes the name
            ' invalid.
            If Asc(Start.db_name(ctr2)) > 122 Or Asc(Start.db_name(ctr2)) < 32 Then
                cmp = True
            End If
        Next ctr2
        'Prueft ob der Name nur aus Leerzeichen besteht
        If cmp = False Then
            ' out stays True only if each character is a space, so a blank name counts as invalid;
            ' an empty name skips the loop and also stays True.
            out = True
            For ctr2 = 0 To ctr - 1
                If Asc(Start.db_name(ctr2)) <> 32 Then
                    out = False
                End If
            Next
        End If

        'Fehler:
        If cmp = True Or db_name_s.Contains("DB ?") Or db_name_s = "" Or out = True Then
            ' On any error the box shows "DB ?", and callers such as save_DB and DB_senden_Click
            ' stop on it.
            db_name_s = "DB ?"
            db_name_T.Text = db_name_s
            MessageBox.Show(database_name(selected_language, 0))
        End If

        getDBname = db_name_s
    End Function

    ''' <summary>
    ''' Returns -1 at the first of the 12 name positions where db_name and r_db_name differ, and 0
    ''' when all 12 match.
    ''' </summary>
    Public Function compareDBname()
        'Vergleicht den Namen der Datenbank

        Dim ctr As Integer

        For ctr = 0 To 11
            If Start.db_name(ctr) <> Start.r_db_name(ctr) Then
                compareDBname = -1
                Exit Function
            End If
        Next ctr

        compareDBname = 0
    End Function

    ''' <summary>
    ''' Returns the committed record count, not the grid's RowCount, which can include unsaved or
    ''' placeholder rows.
    ''' </summary>
    Public Function getRows()
        getRows = Start.Rows
    End Function

    ''' <summary>
    ''' Returns 1 when the reader record at r_index should replace row index, and -1 when the PC row
    ''' is newer. It never returns 0. The date fields are compared first, in the order year, month,
    ''' day, and the first field that differs decides. Only if all three match are the time fields
    ''' compared, in the order hour, minute, second. Both dat1 and uhrzeit strings must be at least
    ''' 8 characters, or Substring throws.
    ''' </summary>
    Public Function newer(ByVal index As Integer, ByVal r_index As Integer)

        Dim sec_DB, sec_r_DB, min_DB, min_r_DB, hour_DB, hour_r_DB As Integer
        Dim day_DB, day_r_DB, month_DB, month_r_DB, year_DB, year_r_DB As Integer

        ' dat1 is read as year at characters 0 to 1, month at 3 to 4 and day at 6 to 7; "24.05.10"
        ' gives year 24, month 5, day 10. Val turns non-digits such as the "??" default into 0.
        day_DB = Val(Start.dat1(index).Substring(6, 2))
        day_r_DB = Val(Start.r_dat1(r_index).Substring(6, 2))
        month_DB = Val(Start.dat1(index).Substring(3, 2))
        month_r_DB = Val(Start.r_dat1(r_index).Substring(3, 2))
        year_DB = Val(Start.dat1(index).Substring(0, 2))
        year_r_DB = Val(Start.r_dat1(r_index).Substring(0, 2))

        If year_r_DB > year_DB Then Return 1
        If year_r_DB < year_DB Then Return -1

        If month_r_DB > month_DB Then Return 1
        If month_r_DB < month_DB Then Return -1

        If day_r_DB > day_DB Then Return 1
        If day_r_DB < day_DB Then Return -1

        ' Reached only when the dates match; "08:30:15" gives hour 8, minute 30, second 15.
        sec_DB = Val(Start.uhrzeit(index).Substring(6, 2))
        sec_r_DB = Val(Start.r_uhrzeit(r_index).Substring(6, 2))
        min_DB = Val(Start.uhrzeit(index).Substring(3, 2))
        min_r_DB = Val(Start.r_uhrzeit(r_index).Substring(3, 2))
        hour_DB = Val(Start.uhrzeit(index).Substring(0, 2))
        hour_r_DB = Val(Start.r_uhrzeit(r_index).Substring(0, 2))

        If hour_r_DB > hour_DB Then Return 1
        If hour_r_DB < hour_DB Then Return -1

        If min_r_DB > min_DB Then Return 1
        If min_r_DB < min_DB Then Return -1

        If sec_r_DB > sec_DB Then Return 1
        If sec_r_DB < sec_DB Then Return -1

        'Gleiche Zeit aktualisieren
        Return 1

    End Function

    ''' <summary>
    ''' Joins columns 0 to Start.Columns of a grid row, each value followed by a tab, the last one
    ''' included: "P01.001&lt;TAB&gt;123456&lt;TAB&gt;…&lt;TAB&gt;".
    ''' </summary>
    Public Function getRowText(ByVal row As Integer)
        'gibt einen Reihe aus
        Dim rtext As String
        Dim ctr As Integer

        rtext = ""
        For ctr = 0 To Start.Columns
            rtext = rtext + dgv(ctr, row).Value + Chr(9)
        Next

        getRowText = rtext
    End Function

    ''' <summary>
    ''' Starting from "" makes the + join return the cell value of column item in row row as text.
    ''' </summary>
    Public Function getItemText(ByVal row As Integer, ByVal item As Integer)
        'gibt einen Wert zurueck
        Dim rtext As String

        rtext = ""
        rtext = rtext + dgv(item, row).Value
        getItemText = rtext

    End Function

    ''' <summary>
    ''' While unlocked, every committed cell edit runs the checks in test mode, so a bad value is
    ''' marked red and reported at once, but nothing is copied until the user locks.
    ''' </summary>
    Private Sub dgv_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellValueChanged

        If unlocked = True Then
            'Eintrag auslösen
            Call lock_DB(Start.testDB)
        End If

    End Sub
End Class
