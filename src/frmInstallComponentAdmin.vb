Imports System.IO

''' <summary>
''' Downloads InstallFile from WebPath into the media folder once shown. With DownloadOnly it
''' closes when the download ends; else it runs the downloaded setup, waits for it and closes with
''' DialogResult.OK when the setup ends with exit code 0.
''' </summary>
Public Class frmInstallComponentAdmin

    Public Property InstallFile As String
    Public Property WebPath As String
    Public Property DownloadOnly As Boolean

    Private Sub frmInstallComponentAdmin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim l_localFile As String = Path.Combine(globalsAdmin.GetZenneliaMediaPath(), InstallFile)
        lbDownload.Text = WebPath & InstallFile
        Me.Refresh()
        globalsAdmin.FileDownload(WebPath & InstallFile, l_localFile, True)

        If File.Exists(l_localFile) = False Then
            Me.DialogResult = DialogResult.Abort
        ElseIf DownloadOnly Then
            Me.DialogResult = DialogResult.OK
        Else
            Try
                Dim l_process As Process = Process.Start(New ProcessStartInfo With {.FileName = l_localFile, .UseShellExecute = False})
                l_process.WaitForExit()
                Me.DialogResult = If(l_process.ExitCode = 0, DialogResult.OK, DialogResult.Abort)
            Catch ex As Exception
                Me.DialogResult = DialogResult.Abort
            End Try
        End If
    End Sub

End Class
