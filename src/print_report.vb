' Prints the rows shown on the database form as a landscape report, twenty rows per page. The
' print button shows a print dialog once, counts the rows, and calls Print once for each block of
' twenty rows. Each Print call raises PrintPage, which Doc_PrintPage handles by drawing only the
' rows between start_position and end_position. Because of this, the block bounds and page numbers
' must be stored in the class fields before each Print call. After printing, or after the dialog
' is cancelled, the form closes and the database form is shown again.
Imports System.Drawing.Printing

Public Class print_report
  'Globals
  Dim start_position As Integer
  Dim end_position As Integer

  ''' <summary>
  ''' pages is the total page count and report_page is the 1-based number of the current page. Both
  ''' appear in the footer of every page.
  ''' </summary>
  Dim pages As Integer
  Dim report_page As Integer

  Public Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    languages.load_language()
    ' The database name is copied here so that Doc_PrintPage can print it as the line below the
    ' title.
    header_T.Text = database.db_name_T.Text

  End Sub

  Private Sub ZurückToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZurückToolStripMenuItem.Click
    'ZurückToolStripMenuItem Click
    Me.Close()
    database.Show()

  End Sub

  Private Sub print_B_Click(sender As System.Object, e As System.EventArgs) Handles print_B.Click
    'Print Button Click
    Dim doc As New PrintDocument
    Dim rowcounter As Integer
    Dim number_of_rows As Integer
    Dim dlg As PrintDialog

    'defining printing area
    rowcounter = 20

    'assigning function to print_page event
    AddHandler doc.PrintPage, AddressOf Doc_PrintPage

    'assigning report name
    doc.DocumentName = "RFID Report"
    doc.DefaultPageSettings.Landscape = True

    'open print dialog
    dlg = New PrintDialog
    dlg.Document = doc

    'assigning document
    Dim result As DialogResult = dlg.ShowDialog

    If result = Windows.Forms.DialogResult.OK Then
      ' Rows are counted only after the dialog is confirmed, so the count matches the data at
      ' print time.
      number_of_rows = database.getRows

      'calculate number of pages necessary  - - - - - - - - - - - - - - - - - - - - - - -
      pages = (number_of_rows - (number_of_rows Mod rowcounter)) / rowcounter

      If number_of_rows Mod rowcounter = 0 Then
        pages = pages
      Else
        pages = pages + 1
      End If
      '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

      'defining printing area for each page and printing
      For x = 0 To pages - 1
        ' Page x covers rows x*20 through x*20+19. For 45 rows, the third page starts at 40 and
        ' its end of 59 is clipped to 44.
        start_position = x * rowcounter
        end_position = start_position + (rowcounter - 1)

        If end_position >= number_of_rows Then
          end_position = number_of_rows - 1
        End If

        report_page = x + 1
        ' Each call runs a separate print job with the settings picked in the dialog. The handler
        ' never sets HasMorePages, so each job prints one page.
        doc.Print()
      Next
    End If

    'BackTo database
    Me.Close()
    database.Show()

  End Sub

  Private Sub Doc_PrintPage(sender As Object, e As PrintPageEventArgs)
    'printing report for defined area
    Dim f_head As New Font("Arial", 24)
    Dim line_height As Single
    Dim f As New Font("Arial", 12)
    Dim y_content As Single
    Dim x_content As Single
    Dim rand_right As Single
    Dim rand_bottom As Single
    Dim x_grundlinie As Single

    x_content = e.MarginBounds.Left
    rand_right = e.MarginBounds.Right - e.MarginBounds.Left
    rand_bottom = e.MarginBounds.Bottom - e.MarginBounds.Top
    ' One fiftieth of the printable width is the unit for every column offset, so columns scale
    ' with the paper size.
    x_grundlinie = rand_right / 50
    y_content = e.MarginBounds.Top

    ' The title is spaced by the heading font's height. After this, line_height switches to the
    ' body font for the rest of the page.
    line_height = f_head.GetHeight(e.Graphics)
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 0), f_head, Brushes.Black, x_content, y_content)
    y_content += 2 * line_height
    line_height = f.GetHeight(e.Graphics)
    e.Graphics.DrawString(header_T.Text, f, Brushes.Black, x_content, y_content)
    y_content += 2 * line_height
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 1) & author_T.Text, f, Brushes.Black, x_content, y_content)
    ' Date and time go on the same line as the author, 39 units to the right.
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 2) & Now.Date & "   " & Now.ToLongTimeString, f, Brushes.Black, x_content + 39 * x_grundlinie, y_content)
    y_content += line_height
    e.Graphics.DrawLine(Pens.Black, x_content, y_content, e.MarginBounds.Right, y_content)

    y_content += line_height
    ' Two heading rows sit above the columns. Label 14 is drawn over the column at 23 units, and
    ' labels 12 and 13 are drawn over the columns at 15 and 23 units.
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 14), f, Brushes.Black, x_content + 23 * x_grundlinie, y_content)
    y_content += line_height
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 12), f, Brushes.Black, x_content + 15 * x_grundlinie, y_content)
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 13), f, Brushes.Black, x_content + 23 * x_grundlinie, y_content)
    y_content += line_height

    ' Column headings use offsets 0, 5, 9, 15, 19, 23 and 28 units. These match the data columns
    ' drawn below.
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 5), f, Brushes.Black, x_content, y_content)
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 6), f, Brushes.Black, x_content + 5 * x_grundlinie, y_content)
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 7), f, Brushes.Black, x_content + 9 * x_grundlinie, y_content)
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 8), f, Brushes.Black, x_content + 15 * x_grundlinie, y_content)
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 9), f, Brushes.Black, x_content + 19 * x_grundlinie, y_content)
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 10), f, Brushes.Black, x_content + 23 * x_grundlinie, y_content)
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 11), f, Brushes.Black, x_content + 28 * x_grundlinie, y_content)
    y_content += 2 * line_height

    For x = start_position To end_position
      ' Synchronized rows print all seven columns. Other rows print only columns 0, 1 and 6, with
      ' dashes in the four columns between.
      If Start.synchronized(x) Then
        e.Graphics.DrawString(database.getItemText(x, 0), f, Brushes.Black, x_content, y_content)
        e.Graphics.DrawString(database.getItemText(x, 1), f, Brushes.Black, x_content + 5 * x_grundlinie, y_content)
        e.Graphics.DrawString(database.getItemText(x, 2), f, Brushes.Black, x_content + 9 * x_grundlinie, y_content)
        e.Graphics.DrawString(database.getItemText(x, 3), f, Brushes.Black, x_content + 15 * x_grundlinie, y_content)
        e.Graphics.DrawString(database.getItemText(x, 4), f, Brushes.Black, x_content + 19 * x_grundlinie, y_content)
        e.Graphics.DrawString(database.getItemText(x, 5), f, Brushes.Black, x_content + 23 * x_grundlinie, y_content)
        e.Graphics.DrawString(database.getItemText(x, 6), f, Brushes.Black, x_content + 28 * x_grundlinie, y_content)
        y_content += line_height
      Else
        e.Graphics.DrawString(database.getItemText(x, 0), f, Brushes.Black, x_content, y_content)
        e.Graphics.DrawString(database.getItemText(x, 1), f, Brushes.Black, x_content + 5 * x_grundlinie, y_content)
        e.Graphics.DrawString("-", f, Brushes.Black, x_content + 9 * x_grundlinie, y_content)
        e.Graphics.DrawString("-", f, Brushes.Black, x_content + 15 * x_grundlinie, y_content)
        e.Graphics.DrawString("-", f, Brushes.Black, x_content + 19 * x_grundlinie, y_content)
        e.Graphics.DrawString("-", f, Brushes.Black, x_content + 23 * x_grundlinie, y_content)
        e.Graphics.DrawString(database.getItemText(x, 6), f, Brushes.Black, x_content + 28 * x_grundlinie, y_content)
        y_content += line_height
      End If
    Next

    y_content += 3 * line_height
    ' The footer, for example label 3 followed by "3 / 3", is placed at the bottom margin whatever
    ' y_content is.
    e.Graphics.DrawString(languages.report_labels(languages.selected_language, 3) & report_page & " / " & pages, f, Brushes.Black, x_content, e.MarginBounds.Bottom)
    ' Both fonts are created on each page, so they are disposed here at the end of each page.
    f_head.Dispose()
    f.Dispose()

  End Sub

End Class
