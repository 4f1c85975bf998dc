Imports System.IO
Imports System.Reflection

''' <summary>
''' Reaches the program's forms as its own code does, and answers the modal dialogs (MessageBox, file
''' and print dialogs) that a job opens, as a user would: a WinForms timer ticks inside the dialog's
''' own message loop, finds the dialog form, keeps the text a message box shows and hands the form
''' to the next answer.
''' </summary>
Friend Module Helpers
    Friend Messages As New List(Of String)
    Private answers As New Queue(Of Action(Of Form))
    Private seen As New List(Of Form)
    Private WithEvents ticker As Timer

    ''' <summary>The program's default form instances.</summary>
    Friend ReadOnly Property Forms As Global.VB_elretraLC_M3_v1101.My.MyProject.MyForms
        Get
            Return Global.VB_elretraLC_M3_v1101.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Each dialog that opens from now on gets the next answer; without one it is cancelled.</summary>
    Friend Sub Answer(ParamArray steps() As Action(Of Form))
        Messages.Clear()
        answers = New Queue(Of Action(Of Form))(steps)
        If ticker Is Nothing Then ticker = New Timer With {.Interval = 50}
        ticker.Start()
    End Sub

    ''' <summary>Clicks the dialog's button with this caption.</summary>
    Friend Function Press(caption As String) As Action(Of Form)
        Return Sub(f) AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Function

    ''' <summary>Types a file name into a file dialog and clicks its Open or Save button.</summary>
    Friend Function FileName(path As String) As Action(Of Form)
        Return Sub(f)
                   For Each c As Control In AllControls(f)
                       If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                   Next
                   AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Writes a backup file as save_DB does (DB name "Station 4") and loads it through Datenbank > von PC laden.</summary>
    Friend Sub LoadBackup(ParamArray rows() As String)
        Dim path = System.IO.Path.GetTempFileName() & ".txt"
        File.WriteAllText(path, "Station 4   ;;;;;;" & vbCrLf & String.Join("", rows.Select(Function(r) r & vbCrLf)) & Chr(26), Text.Encoding.GetEncoding(28591))
        Answer(FileName(path))
        Forms.Start.vonPCLadenToolStripMenuItem.PerformClick()
    End Sub

    Private Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each inner In AllControls(c)
                Yield inner
            Next
        Next
    End Function

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        Dim dialog As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) Then dialog = f
        Next
        If dialog Is Nothing Then Exit Sub
        seen.Add(dialog)
        Dim message = dialog.GetType().GetProperty("UIAMessage", BindingFlags.NonPublic Or BindingFlags.Instance)
        If message IsNot Nothing Then Messages.Add(message.GetValue(dialog))
        If answers.Count > 0 Then
            answers.Dequeue()(dialog)
        Else
            dialog.DialogResult = DialogResult.Cancel
        End If
    End Sub
End Module
