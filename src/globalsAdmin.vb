Imports System.IO
Imports System.Net
Imports System.ServiceProcess
Imports Microsoft.Win32

''' <summary>
''' Helpers of the administration window: the Firebird services of this machine, downloads into
''' the media folder and Notepad.
''' </summary>
Module globalsAdmin

    Const _RY_Key_Services As String = "SYSTEM\CurrentControlSet\Services"
    Const _FirebirdServerServicePrefix As String = "FirebirdServer"
    Const _DownloadServer As String = "https://download.example//Data//"

    ''' <summary>
    ''' Kind 1, the only one asked for, is the Firebird servers. The Guardian service that a
    ''' Firebird install adds is not a server.
    ''' </summary>
    Public Function GetServicesList(ByVal p_kind As Integer) As List(Of ServiceController)
        Dim l_services As New List(Of ServiceController)
        For Each l_service As ServiceController In ServiceController.GetServices()
            If l_service.ServiceName.StartsWith(_FirebirdServerServicePrefix, StringComparison.OrdinalIgnoreCase) Then
                l_services.Add(l_service)
            End If
        Next
        Return l_services
    End Function

    ''' <summary>
    ''' The folder of the service's program, from its ImagePath. Example:
    ''' """C:\Firebird\bin\fbserver.exe"" -s DefaultInstance" gives "C:\Firebird\bin".
    ''' </summary>
    Public Function GetServicesExecutablePath(ByVal p_service As ServiceController) As String
        Dim l_imagePath As String
        Using l_key As RegistryKey = Registry.LocalMachine.OpenSubKey(_RY_Key_Services & "\" & p_service.ServiceName)
            l_imagePath = CStr(l_key.GetValue("ImagePath")).Trim
        End Using
        If l_imagePath.StartsWith("""") Then
            l_imagePath = l_imagePath.Substring(1, l_imagePath.IndexOf(""""c, 1) - 1)
        ElseIf l_imagePath.Contains(" ") Then
            l_imagePath = l_imagePath.Substring(0, l_imagePath.IndexOf(" "c))
        End If
        Return Path.GetDirectoryName(l_imagePath)
    End Function

    ''' <summary>
    ''' The folder for downloads: LastMediaPath of the installation key, else a folder under the
    ''' user's local application data. It exists after the call.
    ''' </summary>
    Public Function GetZenneliaMediaPath() As String
        Dim l_mediaPath As String = Nothing
        Using l_key As RegistryKey = Registry.CurrentUser.OpenSubKey(_RY_Key_NemGroupZennelia)
            If l_key IsNot Nothing Then l_mediaPath = CStr(l_key.GetValue(_RY_Item_LastMediaPath))
        End Using
        If String.IsNullOrEmpty(l_mediaPath) Then
            l_mediaPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Zennelia", "Media")
        End If
        Directory.CreateDirectory(l_mediaPath)
        Return l_mediaPath
    End Function

    ''' <summary>
    ''' A failed download throws nothing and leaves no file at the destination.
    ''' </summary>
    Public Sub FileDownload(ByVal p_url As String, ByVal p_destination As String, ByVal p_overwrite As Boolean)
        If File.Exists(p_destination) Then
            If p_overwrite = False Then Exit Sub
            File.Delete(p_destination)
        End If
        Try
            Using l_client As New WebClient
                l_client.DownloadFile(p_url, p_destination)
            End Using
        Catch ex As Exception
            If File.Exists(p_destination) Then File.Delete(p_destination)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads and runs the Firebird setup. Returns 1 (DialogResult.OK) only when it ended well.
    ''' </summary>
    Public Function InstallFirebird(ByVal p_installFile As String) As Integer
        Dim l_installform As New frmInstallComponentAdmin With {.InstallFile = p_installFile, .WebPath = _DownloadServer, .DownloadOnly = False}
        Return l_installform.ShowDialog()
    End Function

    Public Sub ShowDataWithNotepad(ByVal p_file As String)
        Process.Start("notepad.exe", """" & p_file & """")
    End Sub

End Module
