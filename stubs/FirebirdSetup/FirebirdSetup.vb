' Stand-in for the Firebird setup programs, served under both setup names. Its own file name tells
' the version. It lays out the install folder of that version below the working folder, registers
' the server service FirebirdServerDefaultInstance with its ImagePath in Mono's registry, marks it
' running (the value "Status" of the stand-in service manager) and ends with 0.
Imports System.IO
Imports Microsoft.Win32

Module FirebirdSetup

    Function Main() As Integer
        Dim is25 As Boolean = Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location).Contains("-2.5.")
        Dim folder As String = Path.GetFullPath(Path.Combine("Firebird", If(is25, "Firebird_2_5", "Firebird_4_0")))
        Dim program As String = If(is25, Path.Combine(folder, "bin", "fbserver.exe"), Path.Combine(folder, "firebird.exe"))
        Directory.CreateDirectory(Path.GetDirectoryName(program))
        File.WriteAllText(program, "")
        File.WriteAllText(Path.Combine(folder, If(is25, "aliases.conf", "databases.conf")),
                          "# Database aliases: alias = full path of the database file" & vbLf)
        File.WriteAllText(Path.Combine(folder, "firebird.conf"),
                          "# Firebird server settings" & vbLf & "#RemoteServicePort = 3050" & vbLf)

        Using service = Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Services\FirebirdServerDefaultInstance")
            service.SetValue("ImagePath", """" & program & """ -s DefaultInstance")
            service.SetValue("Status", 4)
        End Using
        Console.WriteLine("Firebird " & If(is25, "2.5", "4.0") & " installed in " & folder)
        Return 0
    End Function

End Module
