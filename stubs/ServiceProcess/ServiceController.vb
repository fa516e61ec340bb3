' Stand-in for the Windows service manager, which Mono on Linux lacks. Its services are the keys
' under HKLM\SYSTEM\CurrentControlSet\Services (Mono's registry) that hold an ImagePath; Start and
' Stop change the value "Status" that it keeps under the service's key.
Imports Microsoft.Win32

Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController

        Const ServicesKey As String = "SYSTEM\CurrentControlSet\Services"

        Private Sub New(name As String)
            ServiceName = name
        End Sub

        Public ReadOnly Property ServiceName As String

        Public Shared Function GetServices() As ServiceController()
            Using services = Registry.LocalMachine.OpenSubKey(ServicesKey)
                If services Is Nothing Then Return New ServiceController() {}
                Return (From name In services.GetSubKeyNames()
                        Where services.OpenSubKey(name).GetValue("ImagePath") IsNot Nothing
                        Select New ServiceController(name)).ToArray()
            End Using
        End Function

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Using service = Registry.LocalMachine.OpenSubKey(ServicesKey & "\" & ServiceName)
                    Return CType(service.GetValue("Status", ServiceControllerStatus.Stopped), ServiceControllerStatus)
                End Using
            End Get
        End Property

        ''' <summary>
        ''' In this stub Start sets Running and Stop sets Stopped at once; the Windows
        ''' ServiceController only sends the request, and the status passes through StartPending or
        ''' StopPending.
        ''' </summary>
        Public Sub Start()
            SetStatus(ServiceControllerStatus.Running)
        End Sub

        Public Sub [Stop]()
            SetStatus(ServiceControllerStatus.Stopped)
        End Sub

        Private Sub SetStatus(status As ServiceControllerStatus)
            Using service = Registry.LocalMachine.OpenSubKey(ServicesKey & "\" & ServiceName, True)
                service.SetValue("Status", CInt(status))
            End Using
        End Sub

    End Class

End Namespace
