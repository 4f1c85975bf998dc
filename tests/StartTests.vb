''' <summary>
''' Checks that Start takes its language from the locale, that the language menu relabels all forms,
''' and that the info and manual menu items show what they should. Each check drives a menu item and
''' reads captions back or collects dialog texts through Answer. Dispose drops the default AboutBox
''' and Start instances, so every test builds them anew.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.AboutBox = Nothing
        Forms.Start = Nothing
    End Sub

    <Fact>
    Public Sub StartTakesTheLanguageOfTheUsersLocale()
        ' The locale is read when Start is built and shown, so a german LANG gives german
        ' captions.
        Environment.SetEnvironmentVariable("LANG", "de_DE.UTF-8")
        Forms.Start.Show()
        Assert.Equal("Datenbank laden", Forms.Start.DatenToolStripMenuItem.Text)
        ' Dropping Start makes the next Forms.Start a new form that reads LANG again, this time
        ' french.
        Forms.Start = Nothing

        Environment.SetEnvironmentVariable("LANG", "fr_FR.UTF-8")
        Forms.Start.Show()
        Assert.Equal("Charger base de données", Forms.Start.DatenToolStripMenuItem.Text)
    End Sub

    <Fact>
    Public Sub LanguageMenuSwitchesEveryForm()
        ' The captions are read each time the lambda runs, so each check sees what every form
        ' holds after the preceding menu click.
        Dim captions = Function() {Forms.Start.DatenToolStripMenuItem.Text, Forms.receive_data.connect_B.Text, Forms.send_data.Text,
                                   Forms.database.print_B.Text, Forms.print_report.author_L.Text, Forms.noConnection.ok_B.Text, Forms.man_com_wahl.Text}
        Forms.Start.FranzToolStripMenuItem.PerformClick()
        Assert.Equal({"Charger base de données", "Charger fichier de ELRETRA LC", "Envoyer base de données", "Imprimer rapport", "Auteur:", "Oui", "Sélectionner le port COM"}, captions())
        Forms.Start.EnglischToolStripMenuItem.PerformClick()
        Assert.Equal({"Load database", "Load file from ELRETRA LC", "Send database", "Print report", "Author:", "Yes", "Select COM port"}, captions())
        Forms.Start.DeutschToolStripMenuItem.PerformClick()
        Assert.Equal({"Datenbank laden", "Datei von ELRETRA LC laden", "Datenbank senden", "Bericht drucken", "erstellt durch:", "Ja", "COM Port wählen"}, captions())
    End Sub

    <Fact>
    Public Sub InfoShowsProductVersionCompanyAndContact()
        ' English is set first, so the about box shows its english description.
        selected_language = english
        Forms.Start.InfoToolStripMenuItem.PerformClick()
        Dim about = Forms.AboutBox
        Assert.True(about.Visible)
        Assert.Equal({"ELRETRA LC M3", "Version 1.1.0.0 - 31.05.2012", "EVDAVAN + SÖHNE GmbH + Co.KG.", "contact"},
                     {about.LabelProductName.Text, about.LabelVersion.Text, about.LabelCompanyName.Text, about.contact_B.Text})
        Assert.StartsWith("RFID reader type ELRETRA LC M3+" & vbCrLf & vbCrLf & "1 = Charging cable", about.TextBoxDescription.Text)

        ' Queues no steps, so the message box the contact button opens is cancelled and its text
        ' is kept in Messages.
        Answer()
        about.contact_B.PerformClick()
        ' Exactly one message, whose address lines are separated by CR alone.
        Assert.Contains("Postfach 4711" & vbCr & "Musterstr. 1" & vbCr & "12345 Musterstadt", Assert.Single(Messages))
    End Sub

    <Fact>
    Public Sub ManualThatCannotBeOpenedIsReported()
        Answer()
        ' The manual cannot be opened here, so the item has to report it with exactly one message
        ' box instead of failing.
        Forms.Start.BedienungsanleitungToolStripMenuItem.PerformClick()
        Assert.Single(Messages)
    End Sub
End Class
