' Stand-in for what Windows does when a batch file is started: Windows runs .cmd/.bat files with the
' command interpreter, while Mono execs them as programs and fails. This Shell stands before
' Microsoft.VisualBasic's for the program's own unqualified calls and hands batch files to the
' cmd.exe stand-in (stubs/bin) beside the program; everything else goes to Interaction.Shell.
Public Module WindowsShell
    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus, Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        Dim f As String = PathName.Trim().Trim(""""c)
        If f.EndsWith(".cmd", StringComparison.OrdinalIgnoreCase) OrElse f.EndsWith(".bat", StringComparison.OrdinalIgnoreCase) Then
            Dim interpreter As String = IO.Path.Combine(Application.StartupPath, "cmd.exe")
            If Not IO.File.Exists(interpreter) Then interpreter = "cmd.exe"
            PathName = """" & interpreter & """ /c """ & f & """"
        End If
        Return Interaction.Shell(PathName, Style, Wait, Timeout)
    End Function
End Module
