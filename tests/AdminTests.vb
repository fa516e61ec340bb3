Imports Microsoft.Win32

''' <summary>The rules that the jobs rest on: services, downloads, alias and settings files.</summary>
Public Class AdminTests
    Inherits WindowFixture

    ''' <summary>
    ''' The fixture emptied the Services key, so GetServicesList(1) finds just these two keys by
    ''' their FirebirdServer prefix.
    ''' </summary>
    <Fact>
    Sub ServicesExecutablePath_TakesOffQuotesAndArguments()
        Using l_key As RegistryKey = Registry.LocalMachine.CreateSubKey(ServicesKey & "\FirebirdServerQuoted")
            ' Quoted with a space inside: the text between the quotes, "/opt/fire
            ' bird/bin/fbserver.exe", is kept, so the folder is "/opt/fire bird/bin".
            l_key.SetValue("ImagePath", """/opt/fire bird/bin/fbserver.exe"" -s DefaultInstance")
        End Using
        Using l_key As RegistryKey = Registry.LocalMachine.CreateSubKey(ServicesKey & "\FirebirdServerPlain")
            ' Unquoted: the path ends at the first space, "/opt/firebird/firebird.exe", which
            ' gives "/opt/firebird".
            l_key.SetValue("ImagePath", "/opt/firebird/firebird.exe -s DefaultInstance")
        End Using
        Dim l_folders As IEnumerable(Of String) = globalsAdmin.GetServicesList(1).Select(Function(s) globalsAdmin.GetServicesExecutablePath(s))
        ' Sorting by length (13 against 18 characters) makes the check independent of the order in
        ' which the registry lists the keys.
        Assert.Equal({"/opt/firebird", "/opt/fire bird/bin"}, l_folders.OrderBy(Function(f) f.Length))
    End Sub

    <Fact>
    Sub FileDownload_ReplacesOnlyWhenAskedAndLeavesNoFileWhenItFails()
        Dim l_server As String = Serve(New Dictionary(Of String, String) From {{"new.txt", "new"}})
        Dim l_file As String = Path.Combine(WorkFolder, "file.txt")
        File.WriteAllText(l_file, "old")

        ' With p_overwrite False an existing file makes FileDownload return at once, so "old"
        ' stays.
        globalsAdmin.FileDownload(l_server & "new.txt", l_file, False)
        Assert.Equal("old", File.ReadAllText(l_file))
        globalsAdmin.FileDownload(l_server & "new.txt", l_file, True)
        Assert.Equal("new", File.ReadAllText(l_file))

        ' The server answers 404 and WebClient throws; the file was already deleted before the
        ' attempt, so nothing is left.
        globalsAdmin.FileDownload(l_server & "missing.txt", l_file, True)
        Assert.False(File.Exists(l_file))
    End Sub

    <Fact>
    Sub InstallComponent_DownloadsOnlyAndTellsAFailedDownload()
        Dim l_server As String = Serve(New Dictionary(Of String, String) From {{"default.db", "empty"}})
        Dim l_local As String = Path.Combine(globalsAdmin.GetZenneliaMediaPath(), "default.db")

        Dim l_dialog As New frmInstallComponentAdmin With {.InstallFile = "default.db", .WebPath = l_server, .DownloadOnly = True}
        ' With DownloadOnly the Shown handler sets DialogResult, which closes the modal form, so
        ' ShowDialog returns OK once the file is there.
        Assert.Equal(DialogResult.OK, l_dialog.ShowDialog())
        Assert.Equal("empty", File.ReadAllText(l_local))

        ' Under "missing/" the server answers 404; overwriting deletes the earlier copy first, so
        ' File.Exists fails and the result is Abort.
        l_dialog = New frmInstallComponentAdmin With {.InstallFile = "default.db", .WebPath = l_server & "missing/", .DownloadOnly = True}
        Assert.NotEqual(DialogResult.OK, l_dialog.ShowDialog())
        Assert.False(File.Exists(l_local))
    End Sub

    <Fact>
    Sub Alias_IsReplacedAndReadBackKeepingTheOtherLines()
        ' With firebird.exe and no fbserver.exe the object takes WorkFolder itself as the Firebird
        ' folder and keeps the name databases.conf.
        File.WriteAllText(Path.Combine(WorkFolder, "firebird.exe"), "")
        Dim l_aliasFile As String = Path.Combine(WorkFolder, "databases.conf")
        File.WriteAllLines(l_aliasFile, {"# aliases", "employee = /db/employee.fdb"})
        Dim l_firebird As New clsFirebirdAdmin(WorkFolder, "databases.conf")
        ' "employee" lacks the .FFD ending, so the file holds no program entry yet.
        Assert.Null(l_firebird.AliasInfoFromFile())

        l_firebird.AliasInfoToFile("/one/DATA.FFD")
        ' The second call removes "DATA.FFD = /one/DATA.FFD", whose path ends with its alias, so
        ' one entry remains, appended after the kept lines.
        l_firebird.AliasInfoToFile("/two/DATA.FFD")

        Assert.Equal("/two/DATA.FFD", l_firebird.AliasInfoFromFile())
        Assert.Equal({"# aliases", "employee = /db/employee.fdb", "DATA.FFD = /two/DATA.FFD"}, File.ReadAllLines(l_aliasFile))
    End Sub

    <Fact>
    Sub Port_IsReadFromFirebirdConfElseTheDefault()
        Dim l_conf As String = Path.Combine(WorkFolder, "firebird.conf")
        ' Splitting on "=" leaves "#RemoteServicePort" as the key, which does not equal
        ' RemoteServicePort, so the default 3050 comes back.
        File.WriteAllText(l_conf, "#RemoteServicePort = 3051" & vbLf)
        Assert.Equal(3050, New clsFirebirdAdmin(WorkFolder, "databases.conf").GetFirebirdRunningPort)

        File.WriteAllText(l_conf, "RemoteServicePort = 3051" & vbLf)
        Assert.Equal(3051, New clsFirebirdAdmin(WorkFolder, "databases.conf").GetFirebirdRunningPort)
    End Sub

    <Fact>
    Sub Firebird25_IsToldByItsServerAndReadsItsAliasFileWhateverName()
        Dim l_bin As String = Directory.CreateDirectory(Path.Combine(WorkFolder, "bin")).FullName
        File.WriteAllText(Path.Combine(l_bin, "fbserver.exe"), "")
        File.WriteAllLines(Path.Combine(WorkFolder, "aliases.conf"), {"DATA.FFD = /old/DATA.FFD"})

        ' fbserver.exe makes the parent of bin the Firebird folder and forces aliases.conf,
        ' although databases.conf is passed.
        Dim l_firebird As New clsFirebirdAdmin(l_bin, "databases.conf")
        Assert.True(l_firebird.Is25Firebird)
        Assert.Equal("/old/DATA.FFD", l_firebird.AliasInfoFromFile())
        ' WorkFolder itself holds no fbserver.exe; only its bin folder does.
        Assert.False(New clsFirebirdAdmin(WorkFolder, "databases.conf").Is25Firebird)
    End Sub

End Class
