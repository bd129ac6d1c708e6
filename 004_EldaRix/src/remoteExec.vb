Imports System.IO

''' <summary>
''' Runs scripts and programs on a remote computer through PS.ScriptEngine (psexec, beside the
''' program). What a hidden run prints, and how each run ends, is raised through OutPut.
''' </summary>
Public Class remoteExec
    Public Event OutPut(ByVal text As String)

    ''' <summary>
    ''' Runs the job ScriptsRoot\ScriptName (script.xml, as frmRemoteScript saves it) on Address:
    ''' checks the job's OS and processor conditions, copies the script and the job's files to
    ''' %SYSTEMDRIVE%\temp\vncscan on the computer, then runs the job's Command there with the
    ''' credentials stored for ComputerName in GroupName. With Visible set, a job saved with
    ''' "show window" runs in its own console window; otherwise the run is hidden and its output
    ''' is raised line by line. With Wait set, the call returns when the run has ended.
    ''' </summary>
    Public Sub StartScripting(ByVal Address As String, ByVal ScriptName As String, ByVal GroupName As String, ByVal ComputerName As String, ByVal Visible As Boolean, ByVal Wait As Boolean)
        Dim Creds() As String = {"", ""}
        Try
            Creds = GetUserName(GroupName, ComputerName)
        Catch ex As Exception
            DW(ex.ToString)
        End Try
        ' The built-in job of frmMain's Remote Prompt buttons: cmd on the computer, in a console.
        If ScriptName = "SelrolioRemoteCommandPrompt" Then
            Say(ComputerName & ": opening a remote command prompt")
            RunEngine(ComputerName, HostArgs(Address, Creds(0), Creds(1)) & " cmd", Visible, Wait)
            Exit Sub
        End If
        Dim JobDir As String = ScriptsRoot & "\" & ScriptName
        If Not File.Exists(JobDir & "\script.xml") Then
            Say(ComputerName & ": script " & ScriptName & " was not found in " & JobDir)
            Exit Sub
        End If
        Dim Job As New clsXML.Settings("Jobs", JobDir & "\script.xml")
        Dim Command As String = Job.GetSettingStr("Job", "Command", "")
        If Command = "" Then
            Say(ComputerName & ": script " & ScriptName & " has no command")
            Exit Sub
        End If

        Dim Info As New clsNewRemoteInfo
        Dim Details As clsNewRemoteInfo.HostDetails = Info.GetInfo(Address)
        If Not ConditionsMet(Job, Details, Info.Arc) Then
            Say(ComputerName & ": skipped " & ScriptName & " (OS " & Details.OSName & " " & Info.Arc & " does not meet the script's conditions)")
            Exit Sub
        End If

        If Creds(0) <> "" Then AuthUser(Creds(0), Creds(1), Address)

        ' The system drive's admin share, as clsDeployVNC finds it.
        Dim Drive As String = "C$"
        If Details.SystemRoot <> "" Then Drive = Left(Details.SystemRoot, 1) & "$"
        Dim Target As String = "\\" & Address & "\" & Drive & "\temp\vncscan"
        Try
            Directory.CreateDirectory(Target)
            Dim ScriptFile As String = Path.GetFileName(Job.GetSettingStr("Job", "ScriptPath", ""))
            If ScriptFile <> "" Then File.Copy(JobDir & "\" & ScriptFile, Target & "\" & ScriptFile, True)
            Dim Files(,) As String = Job.GetSettingAll("Files")
            If Files IsNot Nothing Then
                For i As Integer = 0 To Files.GetUpperBound(0)
                    If Files(i, 1) <> "" Then File.Copy(Files(i, 1), Target & "\" & Path.GetFileName(Files(i, 1)), True)
                Next
            End If
        Catch ex As Exception
            Say(ComputerName & ": copying " & ScriptName & " to " & Target & " failed: " & ex.Message)
            DW(ex.ToString)
            Exit Sub
        End Try

        Dim Args As String = HostArgs(Address, Creds(0), Creds(1))
        If Flag(Job, "UseSystemAccount") Then Args &= " -s"
        If Flag(Job, "Interactive") Then Args &= " -i"
        Args &= " -h cmd /c " & Command
        Say(ComputerName & ": running script " & ScriptName)
        RunEngine(ComputerName, Args, Visible And Flag(Job, "showwindow"), Wait)
    End Sub

    ''' <summary>
    ''' Starts Program on Address in the logged-on user's session, as User when one is given, and
    ''' does not wait for it.
    ''' </summary>
    Public Sub Execute(ByVal Program As String, ByVal Address As String, ByVal User As String, ByVal Password As String)
        Dim Args As String = HostArgs(Address, User, Password)
        Args &= " -i -d " & QuoteArgument(Program)
        RunEngine(Address, Args, False, False)
    End Sub

    ''' <summary>
    ''' Every condition list that is set must hold a value that matches: the OS entries are looked
    ''' for in the OS name (e.g. "Windows 7"), the processor entries are x86 or x64.
    ''' </summary>
    Private Function ConditionsMet(ByVal Job As clsXML.Settings, ByVal Details As clsNewRemoteInfo.HostDetails, ByVal Arc As String) As Boolean
        Dim OSList() As String = Split(Job.GetSettingStr("Job", "osversion", ""), ",")
        Dim Processors() As String = Split(Job.GetSettingStr("Job", "processor", ""), ",")
        Dim OSOk As Boolean = True
        Dim ProcOk As Boolean = True
        For Each v As String In OSList
            If v <> "" Then
                OSOk = False
                Exit For
            End If
        Next
        For Each v As String In OSList
            If v <> "" AndAlso InStr(LCase(Details.OSName), LCase(v)) > 0 Then OSOk = True
        Next
        For Each v As String In Processors
            If v <> "" Then
                ProcOk = False
                Exit For
            End If
        Next
        For Each v As String In Processors
            If v <> "" AndAlso LCase(v) = LCase(Arc) Then ProcOk = True
        Next
        Return OSOk And ProcOk
    End Function

    ''' <summary>The engine's target and, when a user is given, the credentials to run as.</summary>
    Private Shared Function HostArgs(ByVal Address As String, ByVal User As String, ByVal Password As String) As String
        Dim Args As String = QuoteArgument("\\" & Address)
        If User <> "" Then Args &= " -u " & QuoteArgument(User) & " -p " & QuoteArgument(Password)
        Return Args
    End Function

    Private Shared Function Flag(ByVal Job As clsXML.Settings, ByVal Key As String) As Boolean
        Return LCase(Job.GetSettingStr("Job", Key, "False")) = "true"
    End Function

    Private Sub RunEngine(ByVal Computer As String, ByVal Args As String, ByVal Visible As Boolean, ByVal Wait As Boolean)
        Dim Engine As String = PS.ScriptEngine
        If Engine = "" Then Engine = "psexec.exe"
        Dim p As New Process
        p.StartInfo.FileName = Application.StartupPath & "\" & Engine
        p.StartInfo.Arguments = Args
        p.StartInfo.UseShellExecute = False
        p.StartInfo.CreateNoWindow = Not Visible
        If Not Visible Then
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            AddHandler p.OutputDataReceived, Sub(sender As Object, e As DataReceivedEventArgs) If e.Data IsNot Nothing AndAlso e.Data <> "" Then Say(Computer & ": " & e.Data)
            AddHandler p.ErrorDataReceived, Sub(sender As Object, e As DataReceivedEventArgs) If e.Data IsNot Nothing AndAlso e.Data <> "" Then Say(Computer & ": " & e.Data)
        End If
        p.EnableRaisingEvents = True
        AddHandler p.Exited, Sub(sender As Object, e As EventArgs)
                                 Try
                                     Say(Computer & ": finished, exit code " & p.ExitCode)
                                 Catch ex As Exception
                                 End Try
                             End Sub
        Try
            p.Start()
            If Not Visible Then
                p.BeginOutputReadLine()
                p.BeginErrorReadLine()
            End If
            If Wait Then p.WaitForExit()
        Catch ex As Exception
            Say(Computer & ": could not start " & Engine & ": " & ex.Message)
            DW(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' One argument quoted by the Windows command-line rules: backslashes are literal unless a
    ''' quote follows them.
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal Value As String) As String
        Dim sb As New System.Text.StringBuilder
        sb.Append(Chr(34))
        Dim slashes As Integer = 0
        For Each c As Char In Value
            If c = "\"c Then
                slashes += 1
                Continue For
            End If
            If c = Chr(34) Then
                sb.Append("\"c, slashes * 2 + 1)
            Else
                sb.Append("\"c, slashes)
            End If
            slashes = 0
            sb.Append(c)
        Next
        sb.Append("\"c, slashes * 2)
        sb.Append(Chr(34))
        Return sb.ToString()
    End Function

    Private Sub Say(ByVal text As String)
        DW(text)
        RaiseEvent OutPut(text)
    End Sub
End Class

''' <summary>
''' Pushes VNC to one computer with a deployment profile; the work is clsDeployVNC's, run on its
''' own thread.
''' </summary>
Public Class RemoteCommand
    ''' <summary>
    ''' ProfileDir is the profile's folder (profiles root \ profile name). Password arrives escaped
    ''' for a cmd line (^ before ^ &amp; | &lt; &gt;), as frmDeployVNC.DeployProfile hands it on;
    ''' clsDeployVNC escapes for its own script, so the carets are taken off first.
    ''' </summary>
    Public Sub DeployVNC(ByVal PushPath As String, ByVal ProfileDir As String, ByVal Address As String, ByVal UserName As String, ByVal Password As String)
        Dim Computers As New ArrayList
        Computers.Add(Address)
        Dim Deploy As New clsDeployVNC(IO.Path.GetFileName(ProfileDir), Computers, PushPath)
        Deploy.DeploymentProfilesPath = IO.Path.GetDirectoryName(ProfileDir)
        Deploy.PushIcons = InStr(LCase(PushPath), "noicons") = 0
        Deploy.PushViewer = PS.DeployViewer
        If UserName <> "" Then
            Dim Plain As New System.Text.StringBuilder
            Dim i As Integer = 0
            While i < Len(Password)
                If Password(i) = "^"c And i + 1 < Len(Password) Then i += 1
                Plain.Append(Password(i))
                i += 1
            End While
            Deploy.AltUserName = UserName
            Deploy.AltPassword = Plain.ToString
        End If
        Dim PushThread As New System.Threading.Thread(AddressOf Deploy.Deploy)
        PushThread.Start()
    End Sub
End Class
