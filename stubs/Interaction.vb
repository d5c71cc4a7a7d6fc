' Stand-in for one member of Visual Basic's Interaction, Shell: Mono's cuts an unquoted path at its
' first space and does not take backslashes. Form1's call binds to this one, in its own namespace.
' It starts the file at PathName, backslashes as slashes, and returns the process id.
Module Interaction
    Function Shell(ByVal PathName As String, ByVal Style As AppWinStyle) As Integer
        Return System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(PathName.Replace("\", "/")) With {.UseShellExecute = False}).Id
    End Function
End Module
