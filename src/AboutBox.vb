Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ApplicationTitle As String

        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString) + " - 31.05.2012"
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        ' Entry 0 of contact_text is the button caption, and entry 1 is used later inside the
        ' contact message.
        contact_B.Text = languages.contact_text(languages.selected_language, 0)
        ' Entries 1 to 11 of info_text for the selected language are joined with line breaks, and
        ' an extra blank line after entry 1 separates it from the rest.
        Me.TextBoxDescription.Text = languages.info_text(languages.selected_language, 1) & _
                                    vbNewLine & vbNewLine & _
                                    languages.info_text(languages.selected_language, 2) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 3) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 4) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 5) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 6) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 7) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 8) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 9) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 10) & vbNewLine & _
                                    languages.info_text(languages.selected_language, 11)

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub contact_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contact_B.Click
        Dim my_string As String
        ' Lines are separated with vbCr only, and the localized contact_text entry 1 follows a
        ' blank line after the first line.
        my_string = "EVDAVAN + SÖHNE GmbH + Co.KG." & vbCr & vbCr & languages.contact_text(languages.selected_language, 1) & vbCr & _
                    "Musterstr. 1" & vbCr & _
                    "12345 Musterstadt" & vbCr & _
                    "Tel.: +49 1234/567 0" & vbCr & _
                    "Fax: +49 1234/567 100" & vbCr & vbCr & _
                    "email: info@company.example" & vbCr & _
                    "Website: www.company.example"
        ' The message box has no caption and is modal, so the About dialog stays open beneath it
        ' until it is dismissed.
        System.Windows.Forms.MessageBox.Show(my_string)
    End Sub
End Class
