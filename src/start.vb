''' <summary>
''' Serves as the start window: on load it picks a UI language from the operating system's locale
''' ID, records the documents and home folders and applies the texts, then its menu items open the
''' receive window, the database view, loading from PC, port selection, the about box and the
''' manual. The public arrays hold database rows by index, plus an r_ set for received data, and are
''' public so other code can reach them. Before receiving, viewing or loading from PC, a port still
''' at "NULL" triggers man_com_wahl.init(), and receiving also needs db_read to be non-zero.
''' </summary>
Public Class Start

#Region "Globale Variablen"

    'DataGridView
    Public lockDB As Integer = 1
    Public testDB As Integer = 2
    'serial Port
    Public selected_port As String = "NULL"
    'receive_data (Maßfenster)
    Public receive_data_defaultHeight As Integer
    'DB_labels
    Public db_read As Integer = 0
    ''' <summary>
    ''' Declared with upper bound 13, so each name array holds 14 characters, indexes 0 to 13.
    ''' </summary>
    Public db_name(13) As Char
    Public r_db_name(13) As Char
    'DB_main
    Public Rows, r_Rows As Integer
    Public Columns As Integer
    ''' <summary>
    ''' These arrays are parallel: one index is one row, and upper bound 250 gives 251 entries,
    ''' indexes 0 to 250.
    ''' </summary>
    Public steckplatz(250) As String
    Public uhrzeit(250) As String
    Public dat1(250) As String
    Public dat2(250) As String
    Public status(250) As String
    Public article(250) As String
    Public comment(250) As String
    Public synchronized(250) As Boolean
    'temp_db (im Empfangsmaßfenster)
    Public r_steckplatz(250) As String
    Public r_uhrzeit(250) As String
    Public r_dat1(250) As String
    Public r_dat2(250) As String
    Public r_status(250) As String
    Public r_article(250) As String
    Private HomeDir As String
    Private OwnDocsDir As String

#End Region

    'Spracheinstellung des Betriebssystems ermitteln
    Public Declare Function GetUserDefaultLCID Lib "kernel32" () As Short

    Public Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Read before load_language() runs, so the value is taken before any language texts are
        ' applied.
        receive_data_defaultHeight = receive_data.Height 'the height for the receive_data Window was saved (Receive data demo text amount is different depending on the language)
        Dim tempSpr As Integer = GetUserDefaultLCID() 'ID of operating system language
        ' Example: locale ID 2055 selects german, 3084 selects french, and 1033 or any unlisted ID
        ' falls to english.
        Select Case (tempSpr)
            Case 1031, 2055, 3079, 4103, 5127 'ermittelt welches Land
                selected_language = german
            Case 1036, 2060, 3084, 4108, 5132, 6156 'franz Kanada Frankreich, Schweiz 
                selected_language = french
            Case Else
                selected_language = english 'English is basic language

        End Select

        OwnDocsDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        ' HomeDir is the parent of the documents folder, e.g. C:\Users\name\Documents gives
        ' C:\Users\name; the manuals are looked up there.
        HomeDir = My.Computer.FileSystem.GetParentPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal))

        ' Runs only after selected_language is set, so the texts match the detected locale.
        load_language()
        Activate()
    End Sub

    ''' <summary>
    ''' Any value other than "NULL" stops the menu handlers from calling man_com_wahl.init().
    ''' </summary>
    Public Sub setPort(ByVal port As String)
        selected_port = port
    End Sub

    Public Sub getPortnamen()
        ' The result is the system's current port list and can be an empty array.
        portnamen = System.IO.Ports.SerialPort.GetPortNames()
    End Sub

    Private Sub EmpfangenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpfangenToolStripMenuItem.Click
        If (selected_port = "NULL") Then
            man_com_wahl.init()
        End If

        ' db_read of 0 means no database was read; message 9 is shown and the receive window stays
        ' closed.
        If (db_read = 0) Then
            MessageBox.Show(database_error_labels(selected_language, 9))
            Exit Sub
        Else
            Me.Hide()
            receive_data.Show()
        End If
    End Sub

    Private Sub EndeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndeToolStripMenuItem.Click
        receive_data.Close()
        Me.Close()
        End
    End Sub

    Private Sub vonPCLadenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vonPCLadenToolStripMenuItem.Click
        If (selected_port = "NULL") Then
            man_com_wahl.init()
        End If

        load_from_PC()
    End Sub

    Private Sub VerbindungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerbindungToolStripMenuItem.Click
        ' The port test runs before the selection window is shown.
        comport_test()
        man_com_wahl.Show()
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        AboutBox.Show()
    End Sub

    Private Sub DeutschToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeutschToolStripMenuItem.Click
        selected_language = german
        load_language()
    End Sub

    Private Sub EnglischToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglischToolStripMenuItem.Click
        selected_language = english
        load_language()
    End Sub

    Private Sub AnsichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnsichtToolStripMenuItem.Click
        ' Unlike receiving, this form hides before the port check and without any db_read check.
        Me.Hide()
        If (selected_port = "NULL") Then
            man_com_wahl.init()
        End If

        database.Show()
    End Sub

    Private Sub BedienungsanleitungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BedienungsanleitungToolStripMenuItem.Click
        ' The existence check is used only for French; German and English open without it, and a
        ' failed start shows the exception message.
        Dim FileInfo As New System.IO.FileInfo(HomeDir & "\ELRETRA_LC_M3_V1.1_manual_fr.pdf")

        ' A manual that cannot be opened is reported.
        Try
            If (selected_language = german) Then
                Process.Start(HomeDir & "\ELRETRA_LC_M3_V1.1_manual_de.pdf")
            ElseIf selected_language = french Then
                ' A missing French manual falls back to the English one.
                If FileInfo.Exists Then
                    Process.Start(HomeDir & "\ELRETRA_LC_M3_V1.1_manual_fr.pdf")
                Else
                    Process.Start(HomeDir & "\ELRETRA_LC_M3_V1.1_manual_en.pdf")
                End If
            Else
                Process.Start(HomeDir & "\ELRETRA_LC_M3_V1.1_manual_en.pdf")
            End If
        Catch ex As System.ComponentModel.Win32Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FranzToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FranzToolStripMenuItem.Click
        selected_language = french
        load_language()
    End Sub

End Class
