Public Class StartTests

    Private ReadOnly Property Forms As Global.VB_elretraLC_M3_v1101.My.MyProject.MyForms
        Get
            Return Global.VB_elretraLC_M3_v1101.My.MyProject.Forms
        End Get
    End Property

    <Fact>
    Public Sub StartTakesTheLanguageOfTheUsersLocale()
        Environment.SetEnvironmentVariable("LANG", "de_DE.UTF-8")
        Forms.Start.Show()
        Assert.Equal("Datenbank laden", Forms.Start.DatenToolStripMenuItem.Text)
        Forms.Start.Dispose()

        Environment.SetEnvironmentVariable("LANG", "fr_FR.UTF-8")
        Forms.Start.Show()
        Assert.Equal("Charger base de données", Forms.Start.DatenToolStripMenuItem.Text)
        Forms.Start.Dispose()
    End Sub
End Class
