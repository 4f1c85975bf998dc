' Keeps the chosen serial port name and passes it to Start through setPort before calling
' comport_init. The port field starts as "NULL", and init runs comport_test only while it still
' holds that value. A combo selection applies at once, OK reapplies and reinitialises, and Cancel
' only closes.
Imports System.IO.Directory
Imports System.IO.Path
Imports System.IO.Ports


Public Class man_com_wahl

    ''' <summary>
    ''' "NULL" means no port has been chosen yet; init checks for exactly this text.
    ''' </summary>
    Dim port As String = "NULL"

    Public Sub init()
        If port = "NULL" Then
            comport_test()
        End If
        Start.setPort(port)
        comport_init()
    End Sub


    ''' <summary>
    ''' Takes effect at once, even if the dialog is later cancelled.
    ''' </summary>
    Private Sub COM_Wahl_CB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COM_Wahl_CB.SelectedIndexChanged
        port = COM_Wahl_CB.SelectedItem
        Start.setPort(port)
    End Sub

    Private Sub cancel_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel_B.Click
        Me.Close()
    End Sub

    Private Sub ok_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok_B.Click
        COM_Wahl_CB.SelectedItem = port
        Start.setPort(port)
        comport_init()
        Me.Close()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_language()
    End Sub


End Class
