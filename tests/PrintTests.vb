Imports System.IO

''' <summary>Bericht drucken on the default CUPS queue, where cups-pdf stands in for the printer, read back with pdftotext.</summary>
Public Class PrintTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.database = Nothing
        Forms.Start = Nothing
    End Sub

    Private Function PdfText(file As String) As String
        ' With "-" as the output file, pdftotext writes the text to standard output. -layout keeps
        ' each report row on one line, which the regular expressions below rely on.
        Using p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{file}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub ReportPrintsTwentyRowsAPage()
        selected_language = german
        ' 21 rows (P01.001 to P01.021), one more than a page holds, so the report needs exactly
        ' two pages.
        LoadBackup(Enumerable.Range(1, 21).Select(Function(i) $"P01.{i:000};123456;10:11:12;24.05.12;23.05.12;ok;c{i}").ToArray())
        Forms.Start.AnsichtToolStripMenuItem.PerformClick()
        Forms.database.print_B.PerformClick()
        Forms.print_report.author_T.Text = "Tester"
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' One second earlier, so a file written within the same second as the click still counts
        ' when its write time is compared.
        Dim since = Date.Now.AddSeconds(-1)
        Answer(Press("OK"))
        Forms.print_report.print_B.PerformClick()
        Assert.True(Forms.database.Visible)

        Dim pages As String() = {}
        For wait = 1 To 100
            ' Polls every 200 ms for up to about 20 s. Sorting by path length and then by name
            ' sets which of the two new files is read as the first page.
            If Directory.Exists(folder) Then pages = Directory.GetFiles(folder, "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= since).OrderBy(Function(f) f.Length).ThenBy(Function(f) f).ToArray()
            If pages.Length = 2 Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.Equal(2, pages.Length)
        Dim first = PdfText(pages(0)), second = PdfText(pages(1))
        Assert.Matches("RFID-Prüfbericht\s+Station 4\s+erstellt von : Tester", first)
        ' Between the article and the comment, four fields print as "-".
        Assert.Matches("P01.001\s+123456\s+-\s+-\s+-\s+-\s+c1\s", first)
        Assert.Contains("P01.021", second)
        ' The first page takes rows 1 to 20, so the second page holds only row 21.
        Assert.DoesNotContain("P01.020", second)
    End Sub
End Class
