Imports Microsoft.Win32

''' <summary>One test a job of the window, through its buttons, among the stand-ins.</summary>
Public Class WindowTests
    Inherits WindowFixture

    <Fact>
    Sub Job01_StartWithoutServer_AsksForAFolderInTheUICulture()
        ' The fixture left no service, so the window starts as not installed with install
        ' disabled.
        Dim l_window As frmAdminFirebird = ShowWindow()
        Assert.True(l_window.rbNotInstalled.Checked)
        Assert.False(l_window.cmdInstallFirebird.Enabled)
        Assert.Equal("Select a suitable folder for the zennelia database", l_window.StatusInfo.Text)

        ' Only windows made after the change take the German texts; the fixture restores en-US for
        ' the next test.
        Threading.Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.GetCultureInfo("de-DE")
        l_window = ShowWindow()
        Assert.Equal("Nicht installiert", l_window.rbNotInstalled.Text)
        Assert.Equal("Wählen Sie ein Verzeichnis für die Zennelia Datenbank", l_window.StatusInfo.Text)
    End Sub

    <Fact>
    Sub Job04_Install_RunsTheSetupAndWritesAliasDatabaseAndPort()
        ' The default index 1 runs the setup that makes firebird.exe and databases.conf.
        Dim l_window As frmAdminFirebird = ShowInstalled()
        Assert.True(l_window.rbInstalledAndRunning.Checked)
        Assert.Equal(DatabaseFolder, l_window.txDatabaseFile.Text)
        Assert.Equal(DatabaseFolder, Path.GetDirectoryName(AliasPath))
        Assert.True(File.Exists(AliasPath))
        ' Port 3050 because the setup's firebird.conf has RemoteServicePort only commented out.
        Assert.Contains("firebirdsql" & vbTab & "3050/tcp", File.ReadAllText(ServicesFile))
    End Sub

    <Fact>
    Sub Job01_Status_FollowsTheServerServices()
        Dim l_window As frmAdminFirebird = ShowInstalled()
        Const l_server As String = "FirebirdServerDefaultInstance"

        ' Status 1 is Stopped, so starting becomes possible.
        SetStatus(l_server, 1)
        l_window.FirebirdCheckServer()
        Assert.True(l_window.rbInstalledStopped.Checked)
        Assert.True(l_window.cmdFirebirdServiceStart.Enabled)
        Assert.Equal("Please start the Firebird service", l_window.StatusInfo.Text)

        ' Status 2, StartPending, shows as deactivated.
        SetStatus(l_server, 2)
        l_window.FirebirdCheckServer()
        Assert.True(l_window.rbInstalledDeactivated.Checked)

        ' The Guardian of an install is no second server.
        Using l_key As RegistryKey = Registry.LocalMachine.CreateSubKey(ServicesKey & "\FirebirdGuardianDefaultInstance")
            ' This name lacks the FirebirdServer prefix, so GetServicesList leaves it out and one
            ' server remains.
            l_key.SetValue("ImagePath", Path.Combine(InstallFolder, "fbguard.exe") & " -s DefaultInstance")
        End Using
        SetStatus(l_server, 4)
        l_window.FirebirdCheckServer()
        Assert.True(l_window.rbInstalledAndRunning.Checked)

        ' A second key with the prefix and an ImagePath makes two servers, and the window then
        ' refuses to administer.
        Using l_key As RegistryKey = Registry.LocalMachine.CreateSubKey(ServicesKey & "\FirebirdServerSecondInstance")
            l_key.SetValue("ImagePath", Path.Combine(InstallFolder, "firebird.exe"))
        End Using
        l_window.FirebirdCheckServer()
        Assert.Equal("More than one Firebird server found - no administration possible", l_window.StatusInfo.Text)
        Assert.False(l_window.cmdSetDBFilename.Enabled)
    End Sub

    <Fact>
    Sub Job02_Version25_InstallsItsSetupAndIsKeptOnTheNextStart()
        Dim l_window As frmAdminFirebird = ShowWindow()
        ' A fresh window shows the label; after choosing index 0 it is hidden.
        Assert.True(l_window._lblFireBird4MinVersion.Visible)
        l_window.Close()

        l_window = ShowInstalled(0)
        Assert.False(l_window._lblFireBird4MinVersion.Visible)
        ' The setup picks 2.5 by "-2.5." in its own file name, hence bin/fbserver.exe.
        Assert.True(File.Exists(Path.Combine(WorkFolder, "Firebird", "Firebird_2_5", "bin", "fbserver.exe")))
        ' 2.5 keeps aliases.conf, which gets the database folder.
        Assert.Contains(DatabaseFolder, File.ReadAllText(Path.Combine(InstallFolder, "aliases.conf")))
        Assert.True(File.Exists(AliasPath))

        ' A new window, finding the 2.5 server, selects index 0 again.
        Assert.Equal(0, ShowWindow()._cboFirebirdVersion.SelectedIndex)
    End Sub

    <Fact>
    Sub Job03_DatabaseFolder_MovesTheAliasAndItsDatabase()
        Dim l_window As frmAdminFirebird = ShowInstalled()
        Dim l_newFolder As String = Directory.CreateDirectory(Path.Combine(WorkFolder, "Other")).FullName

        ' Choosing another folder repoints the alias, and the database must exist there.
        AnswerDialogs(Sub() l_window.cmdSetDBFilename.PerformClick(), p_folder:=l_newFolder)

        Assert.Equal(l_newFolder, l_window.txDatabaseFile.Text)
        Assert.Equal(l_newFolder, Path.GetDirectoryName(AliasPath))
        Assert.True(File.Exists(AliasPath))
    End Sub

    <Fact>
    Sub Job05_StopAndStart_ChangeTheService()
        Dim l_window As frmAdminFirebird = ShowInstalled()

        ' Stop and Start change the Status value, and the radio buttons follow it.
        l_window.cmdFirebirdServiceStop.PerformClick()
        Assert.True(l_window.rbInstalledStopped.Checked)

        l_window.cmdFirebirdServiceStart.PerformClick()
        Assert.True(l_window.rbInstalledAndRunning.Checked)
    End Sub

    <Fact>
    Sub Job06_EditAlias_OpensTheAliasFileAndWatchesItsFolder()
        Dim l_window As frmAdminFirebird = ShowInstalled()

        l_window.cmdEditAlias.PerformClick()
        ' Opened waits until notepad.exe is logged; the argument is the alias file of the install.
        Assert.Contains("notepad.exe " & Path.Combine(InstallFolder, "databases.conf"), Opened("notepad.exe"))
        Assert.True(l_window.TimerAliasCheck.Enabled)

        Directory.Delete(DatabaseFolder, True)
        Dim l_until As Date = Now.AddSeconds(3)
        ' DoEvents pumps messages so TimerAliasCheck can tick; it turns itself off on the missing
        ' folder, ending the wait within three seconds.
        While l_window.TimerAliasCheck.Enabled AndAlso Now < l_until
            Application.DoEvents()
        End While
        Assert.Equal("Database Path defined in Alias does not exist", l_window.StatusInfo.Text)
        Assert.False(l_window.TimerAliasCheck.Enabled)
    End Sub

    <Fact>
    Sub Job07_EditFirebirdSettings_OpensFirebirdConf()
        ShowInstalled().cmdEditFirebirdSettings.PerformClick()
        Assert.Contains("notepad.exe " & Path.Combine(InstallFolder, "firebird.conf"), Opened("firebird.conf"))
    End Sub

    <Fact>
    Sub Job08_Reset_KeepsNumberedBackupsAfterConfirmation()
        Dim l_window As frmAdminFirebird = ShowInstalled()
        Dim l_database As String = AliasPath
        ' The content "work" marks the file so the backup can be told from the new database.
        File.WriteAllText(l_database, "work")

        ' "No" leaves the database as it was.
        AnswerDialogs(Sub() l_window.cmdResetToDefaultDB.PerformClick(), "No")
        Assert.Equal("work", File.ReadAllText(l_database))

        Dim l_questions As List(Of String) = AnswerDialogs(Sub() l_window.cmdResetToDefaultDB.PerformClick(), "Yes")
        Assert.Equal({"Zennelia database already exists - overwrite?"}, l_questions)
        ' "Yes" moves the old file to .save.001 and writes the default database, empty here, in
        ' its place.
        Assert.Equal("work", File.ReadAllText(l_database & ".save.001"))
        Assert.Equal("", File.ReadAllText(l_database))

        AnswerDialogs(Sub() l_window.cmdResetToDefaultDB.PerformClick(), "Yes")
        ' The next reset takes the next number, .save.002, and keeps a database at the alias path.
        Assert.True(File.Exists(l_database & ".save.002"))
        Assert.True(File.Exists(l_database))

        ' With the alias folder gone, the reset ends in the failure message.
        Directory.Delete(DatabaseFolder, True)
        ' The default button "OK" answers the failure message.
        Dim l_messages As List(Of String) = AnswerDialogs(Sub() l_window.cmdResetToDefaultDB.PerformClick())
        Assert.Contains("Installation of the Zennelia default database failed", l_messages)
    End Sub

    <Fact>
    Sub Job09_MissingDatabase_IsDownloadedElseTheFailureIsShown()
        Dim l_window As frmAdminFirebird = ShowInstalled()
        ' FirebirdCheckServer downloads a missing database to the alias path.
        File.Delete(AliasPath)
        l_window.FirebirdCheckServer()
        Assert.True(File.Exists(AliasPath))

        ' The alias folder is gone, so the downloaded database cannot be copied there.
        Directory.Delete(DatabaseFolder, True)
        Dim l_messages As List(Of String) = AnswerDialogs(Sub() l_window.FirebirdCheckServer())
        Assert.Contains("Installation of the Zennelia default database failed", l_messages)

        ' An alias file without the program's entry is told at the start.
        File.WriteAllText(Path.Combine(InstallFolder, "databases.conf"), "")
        ' An empty alias file has no program entry; the message comes while the window starts, so
        ' ShowWindow runs inside AnswerDialogs.
        Assert.Contains("No entries found in alias file", AnswerDialogs(Sub() ShowWindow()))
    End Sub

    <Fact>
    Sub Job10_ServicesFile_GetsOneEntryWithThePortOfFirebirdConf()
        Dim l_window As frmAdminFirebird = ShowInstalled()
        ' Lines without firebirdsql are counted before the port changes.
        Dim l_others As Integer = File.ReadAllLines(ServicesFile).Count(Function(l) Not l.Contains("firebirdsql"))
        ' Appended after the commented line; GetFirebirdRunningPort returns the first uncommented
        ' match, 3051.
        File.AppendAllText(Path.Combine(InstallFolder, "firebird.conf"), "RemoteServicePort = 3051" & vbLf)

        l_window.FirebirdCheckServer()

        Dim l_lines As String() = File.ReadAllLines(ServicesFile)
        Assert.Equal("3051", l_window.txFirebirdPort.Text)
        ' The one firebirdsql line holds name, tab, port/tcp, two tabs and " #Firebird Server".
        Assert.Equal({"firebirdsql" & vbTab & "3051/tcp" & vbTab & vbTab & " #Firebird Server"}, l_lines.Where(Function(l) l.Contains("firebirdsql")))
        ' Every other line stays: the total is exactly one more than their count.
        Assert.Equal(l_others, l_lines.Length - 1)
    End Sub

    <Fact>
    Sub Job11_ShowDatabaseFolder_SelectsTheDatabaseInExplorer()
        ShowInstalled().cmdShowDatabaseFolder.PerformClick()
        ' Explorer gets /e,/select, with the database path, to open its folder with the file
        ' selected.
        Assert.Contains("explorer.exe /e,/select," & AliasPath, Opened("explorer.exe"))
    End Sub

    <Fact>
    Sub Job12_ShowServicesFile_OpensItInNotepad()
        ShowWindow().cmdShowServicesFile.PerformClick()
        ' The path is relative to the working folder, which the fixture sets to WorkFolder.
        Assert.Contains("notepad.exe drivers/etc/services", Opened("notepad.exe"))
    End Sub

    <Fact>
    Sub Job13_WindowsServicesAndFirewall_OpenTheirConsoles()
        Dim l_window As frmAdminFirebird = ShowWindow()
        l_window.cmdWindowsServices.PerformClick()
        l_window.cmdWindowsFirewall.PerformClick()
        ' Opened waits for each program name in turn, as both start independently.
        Assert.Contains("services.msc", Opened("services.msc"))
        Assert.Contains("control firewall.cpl", Opened("control"))
    End Sub

    <Fact>
    Sub Job14_Help_DownloadsThePdfBeforeOpeningIt()
        Dim l_help As String = Path.Combine(globalsAdmin.GetZenneliaMediaPath(), "InstallationFirebird.pdf")
        ' Deleting the PDF first proves that the click downloads it.
        If File.Exists(l_help) Then File.Delete(l_help)
        ' Mono cannot open a document (NOTES), so the opening throws here.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() ShowWindow().cmdHelp.PerformClick())
        ' "%PDF" is how a PDF file starts.
        Assert.StartsWith("%PDF", File.ReadAllText(l_help))
    End Sub

    <Fact>
    Sub Job15_Exit_AsksWhileTheAliasFolderIsMissing()
        Dim l_window As frmAdminFirebird = ShowInstalled()
        Directory.Delete(DatabaseFolder, True)

        ' "No" keeps the window open.
        Dim l_questions As List(Of String) = AnswerDialogs(Sub() l_window.cmdExit.PerformClick(), "No")
        Assert.Equal({"Database Path defined in Alias does not exist"}, l_questions)
        Assert.True(l_window.Visible)

        ' "Yes" closes it, which disposes a window shown with Show.
        AnswerDialogs(Sub() l_window.cmdExit.PerformClick(), "Yes")
        Assert.True(l_window.IsDisposed)
    End Sub

End Class
