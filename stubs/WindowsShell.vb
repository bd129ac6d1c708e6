' Stand-in for what Windows does when a batch file is started: Windows runs .cmd/.bat files with the
' command interpreter, while Mono execs them as programs and fails. This Shell stands before
' Microsoft.VisualBasic's for the program's own unqualified calls and hands batch files to the
' cmd.exe stand-in (stubs/bin) beside the program; everything else goes to Interaction.Shell.
' The program a line starts is its quoted first part, the whole line when that is a file (an
' unquoted path may hold spaces), else its first word: "psexec.exe" \\host x.cmd starts psexec.
Public Module WindowsShell
    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus, Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        Dim f As String = PathName.Trim()
        Dim program As String = If(f.StartsWith(""""), f.Substring(1).Split(""""c)(0), If(IO.File.Exists(f), f, f.Split(" "c)(0)))
        If program.EndsWith(".cmd", StringComparison.OrdinalIgnoreCase) OrElse program.EndsWith(".bat", StringComparison.OrdinalIgnoreCase) Then
            Dim interpreter As String = IO.Path.Combine(Application.StartupPath, "cmd.exe")
            If Not IO.File.Exists(interpreter) Then interpreter = "cmd.exe"
            PathName = """" & interpreter & """ /c """ & program & """" & f.Substring(Math.Min(f.Length, program.Length + If(f.StartsWith(""""), 2, 0)))
        End If
        Return Interaction.Shell(PathName, Style, Wait, Timeout)
    End Function
End Module
