' Stand-in for Visual Basic's Shell, compiled into conv2: here Shell starts executable files only,
' so a batch file goes to "cmd /c <file>" (cmd is the stand-in for the Windows command processor,
' beside this file); everything else goes to Interaction.Shell unchanged.
Public Module ShellStandIn

    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus, Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        Dim file As String = Replace(PathName, """", "")
        If LCase(file).EndsWith(".bat") Then
            Return Process.Start(New ProcessStartInfo("cmd", "/c """ & file & """") With {.UseShellExecute = False}).Id
        End If
        Return Interaction.Shell(PathName, Style, Wait, Timeout)
    End Function

End Module
