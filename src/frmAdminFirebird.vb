' Windows Forms dialog for administering a local Firebird server: it detects the service, starts
' and stops it, installs the server, writes the database alias and provides the default database.
' FirebirdCheckServer is the hub: it reads the service list from globalsAdmin, sets buttons and
' radio buttons from the service status, and fills _firebirdInstallPath from the service
' executable. Most other handlers build a clsFirebirdAdmin from _firebirdInstallPath and
' _firebirdConfig, and they do nothing, or return True, while that path is still empty. The
' version combo box swaps the installer, config, alias and default-database file names that every
' later call uses.
Imports System.ServiceProcess
Imports System.IO

Public Class frmAdminFirebird

    ''' <summary>
    ''' Paired German and English message constants; Load copies one set into the _text_ fields
    ''' below, chosen by UI culture.
    ''' </summary>
    Const _text_SelectAliasFolder_german = "Wählen Sie ein Verzeichnis für die Zennelia Datenbank"
    Const _text_moreThanOneServer_german = "Mehr als ein Firebird Server gefunden - keine Administration möglich"
    Const _text_noFurtherAction_german = "Keine weitere Aktion erforderlich"
    Const _text_startFirebirdService_german = "Bitte starten Sie den Firebird Dienst"
    Const _text_unknownFirebirdStatus_german = "Unbekannter Status- prüfen Sie den Firebird Dienst"
    Const _text_PathDoesNotExist_german = "Verzeichnis im Alias ist nicht vorhanden"
    Const _text_DefaultDatabaseInstallationFailed_german = "Installation der Zennelia Default Datenbank fehlgeschlagen"
    Const _text_OverWriteDatabase_german = "Die Zennelia Datenbank ist bereits vorhanden - überschreiben?"

    Const _text_SelectAliasFolder_english = "Select a suitable folder for the zennelia database"
    Const _text_moreThanOneServer_english = "More than one Firebird server found - no administration possible"
    Const _text_noFurtherAction_english = "No further action required"
    Const _text_startFirebirdService_english = "Please start the Firebird service"
    Const _text_unknownFirebirdStatus_english = "Unknown status - check the Firebird service"
    Const _text_PathDoesNotExist_english = "Database Path defined in Alias does not exist"
    Const _text_DefaultDatabaseInstallationFailed_english = "Installation of the Zennelia default database failed"
    Const _text_OverWriteDatabase_english = "Zennelia database already exists - overwrite?"

    ''' <summary>
    ''' Active message texts, empty until frmAdminFirebird_Load assigns them, so no status message
    ''' can be shown correctly before Load runs.
    ''' </summary>
    Dim _text_SelectAliasFolder As String
    Dim _text_moreThanOneServer As String
    Dim _text_noFurtherAction As String
    Dim _text_startFirebirdService As String
    Dim _text_unknownFirebirdStatus As String
    Dim _text_PathDoesNotExist As String
    Dim _text_DefaultDatabaseInstallationFailed As String
    Dim _text_OverWriteDatabase As String

    ''' <summary>
    ''' Installer, config file, alias database file and default database file names;
    ''' _cboFirebirdVersion_SelectedIndexChanged overwrites all four.
    ''' </summary>
    Dim _firebirdInstallFile As String = "Firebird-4.0.2.2816-0-x64.exe"
    Dim _firebirdConfig As String = "databases.config"
    Dim _firebirdAlias As String = "FRILODB.4.FFD"
    Dim _defaultDB As String = "FRILODEFAULTDB.4.FFD"
    ''' <summary>
    ''' Folder of the running server's executable; stays Nothing until FirebirdCheckServer finds
    ''' exactly one service, and guards most handlers.
    ''' </summary>
    Dim _firebirdInstallPath As String = Nothing

    Private Sub cmdInstallFirebird_Click(sender As Object, e As EventArgs) Handles cmdInstallFirebird.Click
        ' Only an InstallFirebird result of 1 triggers the recheck, so the new service is found
        ' and _firebirdInstallPath is set before SetDatabaseAlias writes the folder chosen earlier
        ' in txDatabaseFile.
        If globalsAdmin.InstallFirebird(_firebirdInstallFile) = 1 Then
            FirebirdCheckServer()
            SetDatabaseAlias()
        End If
    End Sub

    Private Sub cmdFirebirdServiceStart_Click(sender As Object, e As EventArgs) Handles cmdFirebirdServiceStart.Click
        ' The Start call runs only when exactly one service is listed; with none or several,
        ' nothing is started but the status is still refreshed.
        Dim l_FirebirdServices As List(Of ServiceController) = globalsAdmin.GetServicesList(1)
        If l_FirebirdServices.Count = 1 Then
            l_FirebirdServices(0).Start()
        End If
        ' The half-second pause gives the service time to change state before the recheck; a
        ' service still pending falls into the unknown-status branch of FirebirdCheckServer.
        System.Threading.Thread.Sleep(500)
        FirebirdCheckServer()
    End Sub

    Private Sub cmdFirebirdServiceStop_Click(sender As Object, e As EventArgs) Handles cmdFirebirdServiceStop.Click
        Dim l_FirebirdServices As List(Of ServiceController) = globalsAdmin.GetServicesList(1)
        If l_FirebirdServices.Count = 1 Then
            l_FirebirdServices(0).Stop()
        End If
        ' Same half-second pause as the start button before the status is read again.
        System.Threading.Thread.Sleep(500)
        FirebirdCheckServer()
    End Sub

    Private Sub cmdEditAlias_Click(sender As Object, e As EventArgs) Handles cmdEditAlias.Click

        ' The alias file is opened for editing, and the once-per-second timer then rechecks the
        ' alias folder while the user edits; the timer stops itself only when the check fails.
        Dim l_firebird As New clsFirebirdAdmin(_firebirdInstallPath, _firebirdConfig)
        l_firebird.AliasShowFile()
        TimerAliasCheck.Interval = 1000
        TimerAliasCheck.Start()
    End Sub

    Private Sub frmAdminFirebird_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A missing alias folder asks before closing; any answer other than Yes cancels the close
        ' and keeps the dialog open.
        If CheckAliasPath() = False Then
            If MsgBox(_text_PathDoesNotExist, MsgBoxStyle.YesNo) <> vbYes Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmAdminFirebird_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F1 Then
            ShowHelp()
        End If
    End Sub

    Private Sub frmAdminFirebird_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The German comment marks the LCID 1031 branch; every other culture gets English messages
        ' and the control captions from the designer.
        If Threading.Thread.CurrentThread.CurrentUICulture.LCID = 1031 Then
            'German
            _text_DefaultDatabaseInstallationFailed = _text_DefaultDatabaseInstallationFailed_german
            _text_moreThanOneServer = _text_moreThanOneServer_german
            _text_noFurtherAction = _text_noFurtherAction_german
            _text_PathDoesNotExist = _text_PathDoesNotExist_german
            _text_SelectAliasFolder = _text_SelectAliasFolder_german
            _text_unknownFirebirdStatus = _text_unknownFirebirdStatus_german
            _text_OverWriteDatabase = _text_OverWriteDatabase_german
            _text_startFirebirdService = _text_startFirebirdService_german

            Me.Text = "Administration des Firebird Server"
            Me.lbDatabasePath.Text = "Pfad zur Datenbankdatei"
            Me.rbInstalledAndRunning.Text = "Service aktiv"
            Me.rbInstalledDeactivated.Text = "Installiert aber inaktiv"
            Me.rbInstalledStopped.Text = "Service angehalten"
            Me.rbNotInstalled.Text = "Nicht installiert"
            Me.cmdFirebirdServiceStart.Text = "Service starten"
            Me.cmdFirebirdServiceStop.Text = "Service anhalten"
            Me.cmdShowDatabaseFolder.Text = "Verzeichnis Datenbank anzeigen"
            Me.cmdInstallFirebird.Text = "Firebird installieren"
            Me.cmdResetToDefaultDB.Text = "Leere Datenbank installieren"
            Me.cmdEditAlias.Text = "Edit Alias"
            Me.GroupBoxSpecialFunctions.Text = "Spezielle Funktionen nur für Experten"
            Me.cmdEditFirebirdSettings.Text = "Firebird Einstellungen"
            Me.cmdHelp.Text = "Hilfe"
            Me.cmdWindowsFirewall.Text = "Windows Firewall"
            Me.cmdShowServicesFile.Text = "Services Einstellungen anzeigen"
            Me.cmdWindowsServices.Text = "Windows Dienste"

        Else
            _text_DefaultDatabaseInstallationFailed = _text_DefaultDatabaseInstallationFailed_english
            _text_moreThanOneServer = _text_moreThanOneServer_english
            _text_noFurtherAction = _text_noFurtherAction_english
            _text_PathDoesNotExist = _text_PathDoesNotExist_english
            _text_SelectAliasFolder = _text_SelectAliasFolder_english
            _text_unknownFirebirdStatus = _text_unknownFirebirdStatus_english
            _text_OverWriteDatabase = _text_OverWriteDatabase_english
            _text_startFirebirdService = _text_startFirebirdService_english
        End If
        ' Selecting index 1 runs _cboFirebirdVersion_SelectedIndexChanged when the index changes,
        ' setting the 4.x file names before the server check.
        Me._cboFirebirdVersion.SelectedIndex = 1
        ' Replaces the window title set in the German branch above, so the title is never
        ' translated.
        Me.Text = "Firebird Administration | " & Application.ProductVersion
        FirebirdCheckServer()
        CheckAliasPath()
        ' With no server found, the user must pick a database folder first; cmdSetDBFilename_Click
        ' re-enables the install button once one is chosen.
        If rbNotInstalled.Checked Then
            StatusInfo.Text = _text_SelectAliasFolder
            txDatabaseFile.Text = Nothing
            cmdInstallFirebird.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the UI from the service count: zero means not installed, several means administration
    ''' is blocked, and exactly one is read for status, install path, alias, database file, port and
    ''' the services-file entry.
    ''' </summary>
    Sub FirebirdCheckServer()
        Dim l_firebirdService As ServiceController = Nothing
        Dim l_FirebirdServices As List(Of ServiceController) = globalsAdmin.GetServicesList(1)
        If l_FirebirdServices.Count = 0 Then
            cmdInstallFirebird.Enabled = True
            cmdFirebirdServiceStart.Enabled = False
            cmdFirebirdServiceStop.Enabled = False
            cmdShowDatabaseFolder.Enabled = False
            cmdResetToDefaultDB.Enabled = False
            rbNotInstalled.Checked = True
            StatusInfo.Text = _text_SelectAliasFolder
        Else
            cmdInstallFirebird.Enabled = False
            cmdShowDatabaseFolder.Enabled = True
            cmdResetToDefaultDB.Enabled = True

            ' With several services the method stops here, so _firebirdInstallPath is not updated
            ' and choosing a database folder is disabled.
            If l_FirebirdServices.Count > 1 Then
                StatusInfo.Text = _text_moreThanOneServer
                cmdInstallFirebird.Enabled = True
                cmdInstallFirebird.Visible = False    ' it is possible to have more than one server installed _ but only the default can be used by the AdminWorker
                cmdSetDBFilename.Enabled = False
                Exit Sub
            End If
            Try

                ' Only one service reaches this loop, so each branch both sets the radio button
                ' and keeps that service for the executable-path lookup below.
                For Each l_service As ServiceController In l_FirebirdServices

                    Select Case l_service.Status
                        Case ServiceControllerStatus.Stopped
                            rbInstalledStopped.Checked = True
                            cmdFirebirdServiceStop.Enabled = False
                            cmdFirebirdServiceStart.Enabled = True
                            StatusInfo.Text = _text_startFirebirdService
                            l_firebirdService = l_service
                        Case ServiceControllerStatus.Running
                            rbInstalledAndRunning.Checked = True
                            cmdInstallFirebird.Enabled = False
                            cmdFirebirdServiceStart.Enabled = False
                            cmdFirebirdServiceStop.Enabled = True
                            StatusInfo.Text = _text_noFurtherAction
                            l_firebirdService = l_service
                        Case Else
                            rbInstalledDeactivated.Checked = True
                            StatusInfo.Text = _text_unknownFirebirdStatus
                            l_firebirdService = l_service
                    End Select
                Next
            Catch ex As Exception
                ' A failed status read shows the message and skips all alias and port handling
                ' below.
                MsgBox(ex.Message)
                Exit Sub
            End Try

            ' Every branch of the loop checks a radio button other than rbNotInstalled, so this
            ' block runs whenever the loop finished without an exception.
            If rbNotInstalled.Checked = False Then
                _firebirdInstallPath = globalsAdmin.GetServicesExecutablePath(l_firebirdService)

                ' A folder already in txDatabaseFile, for example one chosen before installing, is
                ' written to the alias file before the alias is read back below.
                If String.IsNullOrEmpty(txDatabaseFile.Text) = False Then
                    SetDatabaseAlias()
                End If

                Dim l_firebird As New clsFirebirdAdmin(_firebirdInstallPath, _firebirdConfig)
                ' A detected 2.5 server switches the combo to index 0, which swaps the file names
                ' to the 2.5 set through the SelectedIndexChanged handler.
                If l_firebird.Is25Firebird Then
                    Me._cboFirebirdVersion.SelectedIndex = 0
                End If
                ' The text box shows only the folder of the alias entry, for example D:\Data for
                ' D:\Data\FRILODB.4.FFD.
                Me.txDatabaseFile.Text = System.IO.Path.GetDirectoryName(l_firebird.AliasInfoFromFile())
                CheckDatabaseExists()

                ' The port the server reports is shown and then written into the Windows services
                ' file by AddFirebirdEntriesToServices.
                Me.txFirebirdPort.Text = l_firebird.GetFirebirdRunningPort.ToString
                AddFirebirdEntriesToServices()

            End If


        End If

    End Sub

    Private Sub cmdSetDBFilename_Click(sender As Object, e As EventArgs) Handles cmdSetDBFilename.Click

        Dim l_dialogFolder As New FolderBrowserDialog
        l_dialogFolder.RootFolder = Environment.SpecialFolder.MyComputer
        ' The dialog result is not checked; an empty selected path is what stops the handler.
        l_dialogFolder.ShowDialog()
        If String.IsNullOrEmpty(l_dialogFolder.SelectedPath) Then Exit Sub

        Me.txDatabaseFile.Text = l_dialogFolder.SelectedPath

        ' Before installation there is no install path to write an alias to, so the folder stays
        ' in the text box until cmdInstallFirebird_Click writes it.
        If rbNotInstalled.Checked Then
            cmdInstallFirebird.Enabled = True ' only Server Install for the moment
        Else
            SetDatabaseAlias()
            CheckDatabaseExists()
        End If
    End Sub

    ''' <summary>
    ''' Writes the database full name into the alias file of the current install path, then rechecks
    ''' that the alias folder exists and updates the status line.
    ''' </summary>
    Private Sub SetDatabaseAlias()
        Dim l_firebird As New clsFirebirdAdmin(_firebirdInstallPath, _firebirdConfig)

        l_firebird.AliasInfoToFile(GetDatabaseFullName())

        CheckAliasPath()
    End Sub

    Private Function GetDatabaseFullName() As String
        ' Joins the chosen folder and the alias file name, for example D:\Data and FRILODB.4.FFD
        ' give D:\Data\FRILODB.4.FFD.
        Return Path.Combine(txDatabaseFile.Text, _firebirdAlias)
    End Function

    Private Sub cmdWindowsServices_Click(sender As Object, e As EventArgs) Handles cmdWindowsServices.Click
        Dim l_process As New Process With {.StartInfo = New ProcessStartInfo With {.FileName = "services.msc"}}
        l_process.Start()

    End Sub

    ''' <summary>
    ''' Rewrites the Windows services file so that it holds a firebirdsql entry with the port from
    ''' txFirebirdPort; it is called from FirebirdCheckServer after the port is read.
    ''' </summary>
    Private Sub AddFirebirdEntriesToServices()
        Dim l_servicesFile As String = GetServicesFile()
        Dim l_FirebirdEntryExists As Boolean = False

        'Service-Name  Portnummer/Protokoll  Aliase (#Kommentar)
        Dim l_LineArray() As String = System.IO.File.ReadAllLines(l_servicesFile)
        For Each l_line In l_LineArray
            ' The match is case-insensitive and anywhere in the line, so comment lines that
            ' mention firebirdsql also count and are replaced.
            If l_line.ToLower.Contains("firebirdsql") Then l_FirebirdEntryExists = True
        Next

        Dim l_servicesFile_modified As String = l_servicesFile & ".modified"

        Dim l_streamWriter As New StreamWriter(l_servicesFile_modified, False, System.Text.Encoding.Default)
        ' With a port text of 3050 the entry reads firebirdsql, a tab, 3050/tcp, two tabs and the
        ' #Firebird Server comment.
        Dim l_FirebirdEntry = "firebirdsql" + vbTab + txFirebirdPort.Text & "/tcp" + vbTab + vbTab + " #Firebird Server"
        For Each l_line In l_LineArray
            If l_line.ToLower.Contains("firebirdsql") = False Then
                l_streamWriter.WriteLine(l_line)
            Else
                l_streamWriter.WriteLine(l_FirebirdEntry)
            End If
        Next

        If l_FirebirdEntryExists = False Then
            ' Appended only when no line matched, and written without a line break at the end of
            ' the file.
            l_streamWriter.Write(l_FirebirdEntry)
        End If
        l_streamWriter.Close()

        ' The original file is deleted and the .modified copy moved into its place; both steps
        ' need write access to the system folder.
        File.Delete(l_servicesFile)
        File.Move(l_servicesFile_modified, l_servicesFile)

    End Sub

    ''' <summary>
    ''' Runs when the Enabled state of rbNotInstalled changes; without an installed server the
    ''' start, stop and alias buttons are disabled, otherwise they follow the opposite of the
    ''' install button.
    ''' </summary>
    Private Sub cmdInstallFirebird_EnabledChanged(sender As Object, e As EventArgs) Handles rbNotInstalled.EnabledChanged
        If rbNotInstalled.Checked Then
            cmdFirebirdServiceStart.Enabled = False
            cmdFirebirdServiceStop.Enabled = False
            cmdEditAlias.Enabled = False
        Else
            cmdFirebirdServiceStart.Enabled = Not cmdInstallFirebird.Enabled
            cmdFirebirdServiceStop.Enabled = Not cmdInstallFirebird.Enabled
            cmdEditAlias.Enabled = Not cmdInstallFirebird.Enabled
        End If
    End Sub

    ''' <summary>
    ''' Ticks once per second after cmdEditAlias_Click; CheckAliasPath stops the timer the first
    ''' time the alias folder is missing.
    ''' </summary>
    Private Sub TimerAliasCheck_Tick(sender As Object, e As EventArgs) Handles TimerAliasCheck.Tick

        CheckAliasPath()
    End Sub


    ''' <summary>
    ''' Returns True when no install path is known yet or the alias folder exists; otherwise it
    ''' shows the missing-path message on a salmon background, stops the alias timer and returns
    ''' False.
    ''' </summary>
    Private Function CheckAliasPath() As Boolean

        If String.IsNullOrEmpty(_firebirdInstallPath) Then
            Return True
        End If

        Dim l_firebird As New clsFirebirdAdmin(_firebirdInstallPath, _firebirdConfig)
        Dim l_path As String = l_firebird.AliasInfoFromFile()
        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(l_path)) Then
            ' Only a status line this check colored is cleared, so other status messages stay when
            ' the path is fine.
            If StatusInfo.BackColor = Color.LightSalmon Then
                StatusInfo.Text = Nothing
                StatusInfo.BackColor = Me.txDatabaseFile.BackColor
            End If
            Return True
        Else
            StatusInfo.Text = _text_PathDoesNotExist
            StatusInfo.BackColor = Color.LightSalmon
            TimerAliasCheck.Stop()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Makes sure the database file named in the alias exists, downloading the default database and
    ''' copying it there when it is missing; returns True on success or when no install path is
    ''' known yet.
    ''' </summary>
    Private Function CheckDatabaseExists() As Boolean
        If String.IsNullOrEmpty(_firebirdInstallPath) Then
            Return True
        End If
        Dim l_firebird As New clsFirebirdAdmin(_firebirdInstallPath, _firebirdConfig)
        Dim l_path As String = l_firebird.AliasInfoFromFile()
        If System.IO.File.Exists(l_path) Then
            Return True
        Else
            If String.IsNullOrEmpty(l_path) Then
                MsgBox("No entries found in alias file")
                Return False
            Else
                Dim l_defaultDBLocalPath = System.IO.Path.Combine(globalsAdmin.GetZenneliaMediaPath(), _defaultDB)
                ' Any older local copy of the default database is deleted first, so the copy below
                ' uses only the file just downloaded.
                If System.IO.File.Exists(l_defaultDBLocalPath) Then System.IO.File.Delete(l_defaultDBLocalPath)

                ' The install dialog only downloads _defaultDB into the media folder; the copy to
                ' the alias location happens here.
                Dim l_installform As New frmInstallComponentAdmin With {.InstallFile = _defaultDB, .WebPath = "https://download.example//Data//", .DownloadOnly = True}
                l_installform.ShowDialog()
                'download and install empty

                Try
                    ' If the download produced no file, Copy throws and the failure message is
                    ' shown; an existing file at the alias path is overwritten.
                    System.IO.File.Copy(l_defaultDBLocalPath, l_path, True)
                    Return True
                Catch ex As Exception
                    MsgBox(_text_DefaultDatabaseInstallationFailed)
                    Return False
                End Try
            End If

        End If
    End Function


    ''' <summary>
    ''' Moves the current alias database to a numbered backup next to it, then CheckDatabaseExists
    ''' finds the file missing and installs the default database in its place.
    ''' </summary>
    Private Sub cmdResetToDefaultDB_Click(sender As Object, e As EventArgs) Handles cmdResetToDefaultDB.Click
        If String.IsNullOrEmpty(_firebirdInstallPath) Then
            Exit Sub
        End If
        Dim l_firebird As New clsFirebirdAdmin(_firebirdInstallPath, _firebirdConfig)
        Dim l_aliasDB As String = l_firebird.AliasInfoFromFile()
        If System.IO.File.Exists(l_aliasDB) Then
            Dim l_result As MsgBoxResult = MsgBox(_text_OverWriteDatabase, MsgBoxStyle.YesNo)
            If l_result = MsgBoxResult.No Then Exit Sub
        End If

        ' The backup number is one more than the highest suffix found, with a floor of 1; with no
        ' backups the first backup is .save.001.
        Dim l_NewCount As Integer = 1
        ' Backups are searched in the folder in txDatabaseFile, but written next to the alias
        ' file. A missing folder holds none.
        Dim l_saves As String() = If(IO.Directory.Exists(txDatabaseFile.Text), IO.Directory.GetFiles(txDatabaseFile.Text, "*.save.*"), New String() {})
        If l_saves.Length > 0 Then
            For Each l_filename In l_saves
                ' Val reads the text after the last dot, so FRILODB.4.FFD.save.007 gives 7; a
                ' non-numeric suffix gives 0 and cannot raise the count above 1.
                Dim l_fileNumber As Integer = CInt(Val(l_filename.Substring(l_filename.LastIndexOf(".") + 1)))
                l_NewCount = Math.Max(l_NewCount, l_fileNumber)
            Next
            ' With backups ending .save.003 and .save.007, the maximum is 7 and the new number is
            ' 8.
            l_NewCount = l_NewCount + 1
        End If

        ' The number is padded to three digits, so 8 becomes FRILODB.4.FFD.save.008 in the alias
        ' database's folder.
        Dim l_targetDB As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(l_aliasDB), IO.Path.GetFileName(l_aliasDB) & ".save." + l_NewCount.ToString("000"))
        If System.IO.File.Exists(l_targetDB) Then
            System.IO.File.Delete(l_targetDB)
        End If

        ' Without an existing database there is nothing to back up, and CheckDatabaseExists simply
        ' installs the default one.
        If System.IO.File.Exists(l_aliasDB) Then
            System.IO.File.Move(l_aliasDB, l_targetDB)
        End If

        CheckDatabaseExists()
    End Sub

    ''' <summary>
    ''' Opens Explorer with the database file selected, or at its folder when the file does not
    ''' exist.
    ''' </summary>
    Private Sub cmdShowDatabaseFolder_Click(sender As Object, e As EventArgs) Handles cmdShowDatabaseFolder.Click

        If String.IsNullOrEmpty(_firebirdInstallPath) Then
            Exit Sub
        End If

        Dim l_firebird As New clsFirebirdAdmin(_firebirdInstallPath, _firebirdConfig)
        Dim l_path As String = l_firebird.AliasInfoFromFile()
        Dim l_pathForExplorer As String

        If System.IO.File.Exists(l_path) Then
            l_pathForExplorer = l_path
        Else
            l_pathForExplorer = System.IO.Path.GetDirectoryName(l_path)
        End If
        Dim l_process As New Process With {.StartInfo = New ProcessStartInfo With {.FileName = "explorer.exe", .Arguments = "/e,/select," + l_pathForExplorer}}
        l_process.Start()
    End Sub

    ''' <summary>
    ''' Downloads the help PDF into the media folder and opens it with the program the system
    ''' associates with that file type; if no file arrives, a message is shown instead.
    ''' </summary>
    Private Sub ShowHelp()
        Dim l_downloadFile As String = Path.Combine("https://release.example//Release//German//", "InstallationFirebird.pdf")
        Dim l_fileDestination As String = Path.Combine(globalsAdmin.GetZenneliaMediaPath(), "InstallationFirebird.pdf")
        globalsAdmin.FileDownload(l_downloadFile, l_fileDestination, True)
        If System.IO.File.Exists(l_fileDestination) Then
            Dim l_process As New Process With {.StartInfo = New ProcessStartInfo With {.FileName = l_fileDestination}}
            l_process.Start()
        Else
            MsgBox("Helpfile not found")
        End If
    End Sub

    Private Sub rbInstalledAndRunning_CheckedChanged(sender As Object, e As EventArgs) Handles rbInstalledAndRunning.CheckedChanged

    End Sub

    ''' <summary>
    ''' Opens the server configuration for editing through clsFirebirdAdmin; without a known install
    ''' path the button does nothing.
    ''' </summary>
    Private Sub cmdEditFirebirdSettings_Click(sender As Object, e As EventArgs) Handles cmdEditFirebirdSettings.Click
        If String.IsNullOrEmpty(_firebirdInstallPath) Then
            Exit Sub
        Else

            Dim l_firebird As New clsFirebirdAdmin(_firebirdInstallPath, _firebirdConfig)
            l_firebird.EditFirebirdConfiguration()
        End If
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        ShowHelp()
    End Sub

    ''' <summary>
    ''' Builds the path of the services file under the Windows system folder, for example
    ''' C:\Windows\System32\drivers\etc\services.
    ''' </summary>
    Private Function GetServicesFile() As String

        Dim l_driversPath As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "drivers")
        Dim l_etcPath As String = System.IO.Path.Combine(l_driversPath, "etc")
        Dim l_servicesFile As String = System.IO.Path.Combine(l_etcPath, "services")
        Return l_servicesFile

    End Function
    Private Sub cmdShowServicesFile_Click(sender As Object, e As EventArgs) Handles cmdShowServicesFile.Click
        ' Opens the same services file that AddFirebirdEntriesToServices rewrites.
        globalsAdmin.ShowDataWithNotepad(GetServicesFile())
    End Sub

    Private Sub cmdWindowsFirewall_Click(sender As Object, e As EventArgs) Handles cmdWindowsFirewall.Click
        ' Opens the Windows Firewall control panel applet.
        Dim l_process As New Process With {.StartInfo = New ProcessStartInfo With {.FileName = "control", .Arguments = "firewall.cpl"}}
        l_process.Start()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Closing runs frmAdminFirebird_FormClosing, which can cancel it when the alias folder is
        ' missing.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index 0 selects the 2.5 file names and index 1 the 4.x ones; any other index leaves the
    ''' current names unchanged, and the minimum-version label is shown only for 4.x.
    ''' </summary>
    Private Sub _cboFirebirdVersion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _cboFirebirdVersion.SelectedIndexChanged
        If _cboFirebirdVersion.SelectedIndex = 0 Then
            _firebirdInstallFile = "Firebird-2.5.1.26351_1_Win32.exe"
            _firebirdConfig = "aliases.conf"
            _firebirdAlias = "FRILODB.FFD"
            _defaultDB = "FRILODEFAULTDB.FFD"
            _lblFireBird4MinVersion.Visible = False
        ElseIf _cboFirebirdVersion.SelectedIndex = 1 Then
            _firebirdInstallFile = "Firebird-4.0.2.2816-0-x64.exe"
            _firebirdConfig = "databases.conf"
            _firebirdAlias = "FRILODB.4.FFD"
            _defaultDB = "FRILODEFAULTDB.4.FFD"
            _lblFireBird4MinVersion.Visible = True
        End If
    End Sub

End Class
