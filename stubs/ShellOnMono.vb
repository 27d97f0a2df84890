' Stand-in for Visual Basic's Shell on Mono, which can't start a path written with backslashes
' such as ".\mytar.exe": turns them into slashes and hands on to Interaction.Shell.
Module ShellOnMono
    Function Shell(ByVal PathName As String, ByVal Style As AppWinStyle, ByVal Wait As Boolean) As Integer
        Return Interaction.Shell(PathName.Replace("\", "/"), Style, Wait)
    End Function
End Module
