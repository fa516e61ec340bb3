Imports System.IO

''' <summary>
''' The files of the Firebird server that a service runs. Firebird 4.0 keeps firebird.exe, its
''' alias file and firebird.conf in one folder; 2.5 keeps fbserver.exe in bin, below the folder
''' that holds aliases.conf and firebird.conf. Both files hold "name = value" lines and # comments.
''' </summary>
Public Class clsFirebirdAdmin

    ''' <summary>
    ''' The program's alias entry names its database file as its alias, as the form's _firebirdAlias
    ''' does: "FILE.FFD = D:\Data\FILE.FFD".
    ''' </summary>
    Const _DatabaseExtension As String = ".FFD"
    Const _DefaultPort As Integer = 3050

    Dim _aliasFile As String
    Dim _firebirdConf As String

    ''' <param name="p_installPath">The folder of the server's program.</param>
    ''' <param name="p_aliasFileName">databases.conf or aliases.conf. A 2.5 install always uses
    ''' aliases.conf.</param>
    Public Sub New(ByVal p_installPath As String, ByVal p_aliasFileName As String)
        Dim l_firebirdFolder As String = p_installPath
        Is25Firebird = File.Exists(Path.Combine(p_installPath, "fbserver.exe"))
        If Is25Firebird Then
            l_firebirdFolder = Path.GetDirectoryName(p_installPath.TrimEnd(Path.DirectorySeparatorChar))
            p_aliasFileName = "aliases.conf"
        End If
        _aliasFile = Path.Combine(l_firebirdFolder, p_aliasFileName)
        _firebirdConf = Path.Combine(l_firebirdFolder, "firebird.conf")
    End Sub

    Public ReadOnly Property Is25Firebird As Boolean

    ''' <summary>
    ''' Replaces the program's entry in the alias file and keeps every other line.
    ''' </summary>
    Public Sub AliasInfoToFile(ByVal p_databaseFullName As String)
        Dim l_lines As New List(Of String)
        If File.Exists(_aliasFile) Then l_lines.AddRange(File.ReadAllLines(_aliasFile))
        l_lines.RemoveAll(Function(l_line) AliasEntryPath(l_line) IsNot Nothing)
        l_lines.Add(Path.GetFileName(p_databaseFullName) & " = " & p_databaseFullName)
        File.WriteAllLines(_aliasFile, l_lines)
    End Sub

    ''' <summary>
    ''' The database path of the program's entry; Nothing when the alias file holds none.
    ''' </summary>
    Public Function AliasInfoFromFile() As String
        If File.Exists(_aliasFile) Then
            For Each l_line As String In File.ReadAllLines(_aliasFile)
                Dim l_path As String = AliasEntryPath(l_line)
                If l_path IsNot Nothing Then Return l_path
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The path that a line names when it is the program's entry, else Nothing.
    ''' </summary>
    Private Function AliasEntryPath(ByVal p_line As String) As String
        Dim l_parts As String() = p_line.Split("="c)
        If p_line.TrimStart.StartsWith("#") OrElse l_parts.Length <> 2 Then Return Nothing
        Dim l_alias As String = l_parts(0).Trim
        Dim l_path As String = l_parts(1).Trim
        If l_alias.EndsWith(_DatabaseExtension, StringComparison.OrdinalIgnoreCase) AndAlso l_path.EndsWith(l_alias, StringComparison.OrdinalIgnoreCase) Then
            Return l_path
        End If
        Return Nothing
    End Function

    Public Sub AliasShowFile()
        globalsAdmin.ShowDataWithNotepad(_aliasFile)
    End Sub

    ''' <summary>
    ''' RemoteServicePort of firebird.conf; 3050 where the line is missing or commented out.
    ''' </summary>
    Public Function GetFirebirdRunningPort() As Integer
        For Each l_line As String In File.ReadAllLines(_firebirdConf)
            Dim l_parts As String() = l_line.Split("="c)
            If l_parts.Length = 2 AndAlso l_parts(0).Trim.Equals("RemoteServicePort", StringComparison.OrdinalIgnoreCase) Then
                Return CInt(l_parts(1).Trim)
            End If
        Next
        Return _DefaultPort
    End Function

    Public Sub EditFirebirdConfiguration()
        globalsAdmin.ShowDataWithNotepad(_firebirdConf)
    End Sub

End Class
