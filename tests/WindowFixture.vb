Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test in a working folder of its own, with the services file that the window writes and
''' no services in the stand-in service manager. Run among the stand-ins (stubs/run.sh).
''' </summary>
Public MustInherit Class WindowFixture
    Implements IDisposable

    ''' <summary>
    ''' A new Guid per fixture object gives each test its own folder; the next two fields are built
    ''' from it, so they must stay declared after it.
    ''' </summary>
    Protected ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), "jaldanex-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly DatabaseFolder As String = Path.Combine(WorkFolder, "Data")
    Protected ReadOnly ServicesFile As String = Path.Combine(WorkFolder, "drivers", "etc", "services")
    Protected Const ServicesKey As String = "SYSTEM\CurrentControlSet\Services"
    Private ReadOnly _windows As New List(Of Form)

    Protected Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(ServicesFile))
        Directory.CreateDirectory(DatabaseFolder)
        ' The copy of the system services file gives the window real entries to keep; Job10 counts
        ' them.
        File.Copy("/etc/services", ServicesFile)
        ' The setup lays out Firebird below the working folder, so InstallFolder finds it under
        ' WorkFolder.
        Environment.CurrentDirectory = WorkFolder
        ' Passing False makes a missing key no error; removing the key starts each test with no
        ' Firebird server. Registry and working folder are shared by the process, hence the
        ' disabled parallelization.
        Registry.LocalMachine.DeleteSubKeyTree(ServicesKey, False)
        ' Tests compare English texts, and Job01 switches the thread to de-DE, so the culture is
        ' set again for each test.
        Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.GetCultureInfo("en-US")
    End Sub

    ''' <summary>The window, created and shown as the program does.</summary>
    Protected Function ShowWindow() As frmAdminFirebird
        Dim l_window As New frmAdminFirebird
        _windows.Add(l_window)
        l_window.Show()
        Return l_window
    End Function

    ''' <summary>A window that chose DatabaseFolder and installed the version of the combo index.</summary>
    Protected Function ShowInstalled(Optional p_versionIndex As Integer = 1) As frmAdminFirebird
        Dim l_window As frmAdminFirebird = ShowWindow()
        ' Index 0 installs 2.5, as Job02 shows; the default 1 gives the other setup.
        l_window._cboFirebirdVersion.SelectedIndex = p_versionIndex
        ' The folder dialog that the button opens is answered with DatabaseFolder before the
        ' install runs.
        AnswerDialogs(Sub() l_window.cmdSetDBFilename.PerformClick(), p_folder:=DatabaseFolder)
        l_window.cmdInstallFirebird.PerformClick()
        Return l_window
    End Function

    Protected ReadOnly Property InstallFolder As String
        Get
            ' Single throws unless exactly one version folder exists, Firebird_2_5 or
            ' Firebird_4_0.
            Return Directory.GetDirectories(Path.Combine(WorkFolder, "Firebird")).Single()
        End Get
    End Property

    Protected ReadOnly Property AliasPath As String
        Get
            ' Single requires exactly one FirebirdServer service; its ImagePath folder leads to
            ' the alias file, and for 2.5 the constructor steps up from bin.
            Dim l_programFolder As String = globalsAdmin.GetServicesExecutablePath(globalsAdmin.GetServicesList(1).Single())
            Return New clsFirebirdAdmin(l_programFolder, "databases.conf").AliasInfoFromFile()
        End Get
    End Property

    Protected Sub SetStatus(p_service As String, p_status As Integer)
        Using l_key As RegistryKey = Registry.LocalMachine.CreateSubKey(ServicesKey & "\" & p_service)
            ' Values are ServiceControllerStatus numbers: 1 Stopped, 2 StartPending, 4 Running.
            l_key.SetValue("Status", p_status)
        End Using
    End Sub

    ''' <summary>
    ''' Runs p_action and answers the modal dialogs that it opens: a folder dialog picks p_folder, a
    ''' message box gets p_button. Returns the texts of the message boxes.
    ''' </summary>
    Protected Function AnswerDialogs(p_action As Action, Optional p_button As String = "OK", Optional p_folder As String = Nothing) As List(Of String)
        Dim l_messages As New List(Of String)
        Const l_flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' A Windows Forms timer ticks on the UI thread, and the modal loop of a dialog opened by
        ' p_action keeps it ticking while p_action waits.
        Using l_timer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler l_timer.Tick,
                Sub()
                    ' A copy, because clicking a button closes a form while the loop runs.
                    For Each l_dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If l_dialog.GetType().Name = "MessageBoxForm" Then
                            ' The dialog types and these fields are non-public, so they are
                            ' reached by reflection.
                            l_messages.Add(CStr(l_dialog.GetType().GetField("msgbox_text", l_flags).GetValue(l_dialog)))
                            ' "&" is dropped from the caption, so "&Yes" matches "Yes"; First
                            ' throws when no button has that text.
                            l_dialog.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = p_button).PerformClick()
                        ElseIf l_dialog.GetType().Name = "DialogForm" Then
                            ' The path is set on the FolderBrowserDialog that owns the form, then
                            ' its accept button confirms it.
                            CType(l_dialog.GetType().GetField("owner", l_flags).GetValue(l_dialog), FolderBrowserDialog).SelectedPath = p_folder
                            CType(l_dialog.AcceptButton, Button).PerformClick()
                        End If
                    Next
                End Sub
            l_timer.Start()
            p_action()
        End Using
        Return l_messages
    End Function

    ''' <summary>What the stand-in Windows programs were asked to open, waiting for them to start.</summary>
    Protected Function Opened(p_expected As String) As String
        Dim l_log As String = Path.Combine(WorkFolder, "opened.log")
        ' Up to 100 tries 100 ms apart, about ten seconds, for a program that starts late.
        For l_try As Integer = 1 To 100
            If File.Exists(l_log) AndAlso File.ReadAllText(l_log).Contains(p_expected) Then Exit For
            Thread.Sleep(100)
        Next
        ' Returns the log even when the text never came, so the assert shows what was opened.
        Return If(File.Exists(l_log), File.ReadAllText(l_log), "")
    End Function

    ''' <summary>Serves p_files (name, content) from a listener on 127.0.0.1; returns its address.</summary>
    Protected Shared Function Serve(p_files As Dictionary(Of String, String)) As String
        Dim l_port As Integer
        ' Port 0 lets the system pick a free port; the probe is stopped so HttpListener can take
        ' it.
        Dim l_probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l_probe.Start()
        l_port = CType(l_probe.LocalEndpoint, IPEndPoint).Port
        l_probe.Stop()
        Dim l_address As String = "http://127.0.0.1:" & l_port & "/"
        Dim l_listener As New HttpListener
        l_listener.Prefixes.Add(l_address)
        l_listener.Start()
        Dim l_thread As New Thread(
            Sub()
                While True
                    Dim l_context As HttpListenerContext = l_listener.GetContext()
                    ' "/new.txt" gives "new.txt"; "/missing/default.db" gives
                    ' "missing/default.db", which is no key.
                    Dim l_name As String = l_context.Request.Url.AbsolutePath.TrimStart("/"c)
                    If p_files.ContainsKey(l_name) Then
                        Dim l_bytes As Byte() = Text.Encoding.UTF8.GetBytes(p_files(l_name))
                        l_context.Response.OutputStream.Write(l_bytes, 0, l_bytes.Length)
                    Else
                        l_context.Response.StatusCode = 404
                    End If
                    l_context.Response.Close()
                End While
            End Sub) With {.IsBackground = True}
        l_thread.Start()
        Return l_address
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each l_window As Form In _windows
            If Not l_window.IsDisposed Then l_window.Dispose()
        Next
        ' Leaves WorkFolder before deleting it with all it holds.
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(WorkFolder, True)
    End Sub

End Class
