Imports Microsoft.Win32

''' <summary>One test a job of the window, through its buttons, among the stand-ins.</summary>
Public Class WindowTests
    Inherits WindowFixture

    <Fact>
    Sub Job01_StartWithoutServer_AsksForAFolderInTheUICulture()
        Dim l_window As frmAdminFirebird = ShowWindow()
        Assert.True(l_window.rbNotInstalled.Checked)
        Assert.False(l_window.cmdInstallFirebird.Enabled)
        Assert.Equal("Select a suitable folder for the zennelia database", l_window.StatusInfo.Text)

        Threading.Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.GetCultureInfo("de-DE")
        l_window = ShowWindow()
        Assert.Equal("Nicht installiert", l_window.rbNotInstalled.Text)
        Assert.Equal("Wählen Sie ein Verzeichnis für die Zennelia Datenbank", l_window.StatusInfo.Text)
    End Sub

    <Fact>
    Sub Job04_Install_RunsTheSetupAndWritesAliasDatabaseAndPort()
        Dim l_window As frmAdminFirebird = ShowInstalled()
        Assert.True(l_window.rbInstalledAndRunning.Checked)
        Assert.Equal(DatabaseFolder, l_window.txDatabaseFile.Text)
        Assert.Equal(DatabaseFolder, Path.GetDirectoryName(AliasPath))
        Assert.True(File.Exists(AliasPath))
        Assert.Contains("firebirdsql" & vbTab & "3050/tcp", File.ReadAllText(ServicesFile))
    End Sub

End Class
