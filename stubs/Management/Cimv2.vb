' WMI stand-in (System.Management): the root\cimv2 classes the program asks for, answered by this
' machine whatever computer the scope names. Win32_Process: the processes in /proc (Terminate ends
' one, GetOwner gives its user; Create starts a command line, a cmd.exe line with the cmd.exe
' stand-in beside the program, as WindowsShell does). Win32_OperatingSystem: /etc/os-release;
' Reboot and Win32Shutdown only append "WMI <host> Win32_OperatingSystem.<method> <flags>" to the
' tools log ($EldaRix_TOOLS_LOG, else tools.log beside the program, as the stubs/bin tools choose
' it). Win32_Service: the lines "<Name> <Running|Stopped>" of services.txt beside that log.
' Win32_NetworkAdapterConfiguration: the network interfaces (loopback aside). Any other class or
' method throws, naming it, as a missing WMI class does.
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Namespace Global.System.Management

    Friend Module Cimv2

        Private Declare Function readlink Lib "libc" (ByVal path As String, ByVal buf As Byte(), ByVal size As Integer) As Integer

        Friend Function Instances(ByVal scope As ManagementScope, ByVal className As String) As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            Select Case LCase(className)
                Case "win32_process"
                    For Each d As String In Directory.GetDirectories("/proc")
                        Dim pid As Integer
                        If Integer.TryParse(Path.GetFileName(d), pid) AndAlso Running(pid) Then
                            Try
                                found.Add(ProcessOf(scope, pid))
                            Catch ex As IOException
                                ' It ended while it was read.
                            End Try
                        End If
                    Next
                Case "win32_operatingsystem"
                    Dim caption As String = Environment.OSVersion.VersionString
                    If File.Exists("/etc/os-release") Then
                        For Each line As String In File.ReadAllLines("/etc/os-release")
                            If line.StartsWith("PRETTY_NAME=") Then caption = line.Substring(12).Trim(""""c)
                        Next
                    End If
                    found.Add(Instance(scope, "Win32_OperatingSystem", "Caption", caption, "Version", Environment.OSVersion.Version.ToString(), "CSDVersion", ""))
                Case "win32_service"
                    If File.Exists(ServicesFile) Then
                        For Each line As String In File.ReadAllLines(ServicesFile)
                            Dim f() As String = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                            If f.Length >= 2 Then found.Add(Instance(scope, "Win32_Service", "Name", f(0), "State", f(1)))
                        Next
                    End If
                Case "win32_networkadapterconfiguration"
                    For Each ni As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                        If ni.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                        Dim addresses As List(Of String) = ni.GetIPProperties().UnicastAddresses.Select(Function(a) a.Address).OrderBy(Function(a) If(a.AddressFamily = AddressFamily.InterNetwork, 0, 1)).Select(Function(a) a.ToString().Split("%"c)(0)).ToList()
                        Dim enabled As Boolean = ni.OperationalStatus = OperationalStatus.Up AndAlso addresses.Count > 0
                        Dim mac As String = String.Join(":", ni.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2")))
                        found.Add(Instance(scope, "Win32_NetworkAdapterConfiguration", "IPEnabled", enabled, "IPAddress", If(enabled, addresses.ToArray(), Nothing), "MACAddress", If(mac = "", Nothing, mac)))
                    Next
                Case Else
                    Throw New NotSupportedException("Invalid class " & className)
            End Select
            Return found
        End Function

        ''' <summary>A method of an instance; the out-parameters go back into args.</summary>
        Friend Function Invoke(ByVal o As ManagementObject, ByVal methodName As String, ByVal args As Object()) As Object
            Select Case LCase(o.ClassName & "." & methodName)
                Case "win32_process.terminate"
                    Dim pid As Integer = CInt(o("ProcessId"))
                    Try
                        Diagnostics.Process.GetProcessById(pid).Kill()
                        Dim until As Date = Now.AddSeconds(5)
                        While Running(pid) And Now < until
                            Threading.Thread.Sleep(50)
                        End While
                        Return 0UI
                    Catch ex As Exception
                        Return 2UI
                    End Try
                Case "win32_process.getowner"
                    args(0) = Owner(CInt(o("ProcessId")))
                    args(1) = Environment.UserDomainName
                    Return 0UI
                Case "win32_operatingsystem.reboot", "win32_operatingsystem.win32shutdown"
                    Dim flags As String = If(args Is Nothing, "", String.Join(" ", args.Where(Function(a) a IsNot Nothing AndAlso CStr(a) <> "")))
                    File.AppendAllText(ToolsLog, ("WMI " & o.Scope.Host & " " & o.ClassName & "." & methodName & " " & flags).TrimEnd() & vbLf)
                    Return 0UI
                Case "win32_service.startservice", "win32_service.stopservice"
                    Dim wanted As String = If(LCase(methodName) = "startservice", "Running", "Stopped")
                    If CStr(o("State")) = wanted Then Return If(wanted = "Running", 10UI, 5UI)
                    Dim lines() As String = File.ReadAllLines(ServicesFile)
                    For i As Integer = 0 To lines.Length - 1
                        If LCase(lines(i).Trim() & " ").StartsWith(LCase(CStr(o("Name"))) & " ") Then lines(i) = CStr(o("Name")) & " " & wanted
                    Next
                    File.WriteAllLines(ServicesFile, lines)
                    o("State") = wanted
                    Return 0UI
            End Select
            Throw New NotSupportedException("Invalid method " & o.ClassName & "." & methodName)
        End Function

        ''' <summary>A static method of a class: Win32_Process.Create starts the command line.</summary>
        Friend Function Invoke(ByVal c As ManagementClass, ByVal methodName As String, ByVal inParameters As ManagementBaseObject) As ManagementBaseObject
            If LCase(c.ClassName & "." & methodName) <> "win32_process.create" Then Throw New NotSupportedException("Invalid method " & c.ClassName & "." & methodName)
            Dim line As String = CStr(inParameters("CommandLine")).Trim()
            Dim program As String
            Dim arguments As String = ""
            If line.StartsWith("""") Then
                program = line.Substring(1, line.IndexOf(""""c, 1) - 1)
                arguments = line.Substring(program.Length + 2).Trim()
            ElseIf line.Contains(" ") Then
                program = line.Substring(0, line.IndexOf(" "c))
                arguments = line.Substring(program.Length + 1).Trim()
            Else
                program = line
            End If
            If LCase(program.Substring(program.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)) = "cmd.exe" Then
                program = Path.Combine(Application.StartupPath, "cmd.exe")
                If Not File.Exists(program) Then program = "cmd.exe"
            End If
            Dim result As New ManagementBaseObject With {.ClassName = "__PARAMETERS"}
            Try
                Dim p As Diagnostics.Process = Diagnostics.Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False})
                result("ProcessId") = CUInt(p.Id)
                result("ReturnValue") = 0UI
            Catch ex As Exception
                ' 9: path not found.
                result("ReturnValue") = 9UI
            End Try
            Return result
        End Function

        Private Function Instance(ByVal scope As ManagementScope, ByVal className As String, ByVal ParamArray values() As Object) As ManagementObject
            Dim o As New ManagementObject With {.Scope = scope, .ClassName = className}
            For i As Integer = 0 To values.Length - 1 Step 2
                o(CStr(values(i))) = values(i + 1)
            Next
            Return o
        End Function

        ''' <summary>A process of /proc: its name (the command's file name), id, resident size, program and command line.</summary>
        Private Function ProcessOf(ByVal scope As ManagementScope, ByVal pid As Integer) As ManagementObject
            Dim dir As String = "/proc/" & pid
            Dim name As String = File.ReadAllText(dir & "/comm").TrimEnd(ControlChars.Lf)
            Dim argv() As String = File.ReadAllText(dir & "/cmdline").Split(New Char() {ControlChars.NullChar}, StringSplitOptions.RemoveEmptyEntries)
            ' The kernel keeps 15 characters of the name; the command line has all of it.
            If name.Length = 15 Then
                For Each a As String In argv.Take(2)
                    If Path.GetFileName(a).StartsWith(name) Then name = Path.GetFileName(a)
                Next
            End If
            Dim rss As ULong = 0
            For Each line As String In File.ReadAllLines(dir & "/status")
                If line.StartsWith("VmRSS:") Then rss = CULng(line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)(1)) * 1024UL
            Next
            Dim buf(4095) As Byte
            Dim n As Integer = readlink(dir & "/exe", buf, buf.Length)
            Return Instance(scope, "Win32_Process", "Name", name, "ProcessId", CUInt(pid), "WorkingSetSize", rss,
                            "ExecutablePath", If(n > 0, Text.Encoding.UTF8.GetString(buf, 0, n), Nothing),
                            "CommandLine", If(argv.Length > 0, String.Join(" ", argv), Nothing))
        End Function

        ''' <summary>True while the process is there and has not ended (a zombie has).</summary>
        Private Function Running(ByVal pid As Integer) As Boolean
            Try
                Dim stat As String = File.ReadAllText("/proc/" & pid & "/stat")
                Return stat.Substring(stat.LastIndexOf(")"c) + 2, 1) <> "Z"
            Catch ex As IOException
                Return False
            End Try
        End Function

        ''' <summary>The user name of the process's real user id (/etc/passwd), or the id itself.</summary>
        Private Function Owner(ByVal pid As Integer) As String
            Dim uid As String = File.ReadAllLines("/proc/" & pid & "/status").First(Function(l) l.StartsWith("Uid:")).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)(1)
            For Each line As String In File.ReadAllLines("/etc/passwd")
                Dim f() As String = line.Split(":"c)
                If f.Length > 2 AndAlso f(2) = uid Then Return f(0)
            Next
            Return uid
        End Function

        Private ReadOnly Property ToolsLog As String
            Get
                Dim log As String = Environment.GetEnvironmentVariable("EldaRix_TOOLS_LOG")
                Return If(String.IsNullOrEmpty(log), Path.Combine(Application.StartupPath, "tools.log"), log)
            End Get
        End Property

        Private ReadOnly Property ServicesFile As String
            Get
                Return Path.Combine(Path.GetDirectoryName(ToolsLog), "services.txt")
            End Get
        End Property

    End Module

End Namespace
