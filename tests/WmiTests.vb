Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports EldaRix
Imports Xunit

''' <summary>
''' The jobs that ask a computer over WMI, on a computer at 127.0.0.1 (this machine answers for
''' it through the WMI stand-in): started from the running main window as a user starts them, and
''' read back from what they show or wrote (the list, the database, services.txt, the tools log).
''' </summary>
Public Class WmiTests
    Implements IDisposable

    Private ReadOnly Root As String
    Private ReadOnly ToolsLog As String
    Private ReadOnly Main As frmMain
    Private ReadOnly Prompts As New List(Of String)
    Private ReadOnly PromptWatch As Timer
    Private ReadOnly Started As New List(Of Process)

    Public Sub New()
        Root = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        ToolsLog = NewToolsLog(Root)
        Main = StartMainWindow(Root)
        ' The user has turned off the service-account notification; the jobs' own confirmations
        ' are answered Yes and kept.
        PS.DisableServiceAccountPrompt = True
        PromptWatch = AnswerMessageBoxes(Sub(f)
                                             Prompts.Add(f.Text)
                                             f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                         End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        PromptWatch.Dispose()
        CloseMainWindow(Main)
        For Each p As Process In Started
            If Not p.HasExited Then p.Kill()
        Next
    End Sub

    ''' <summary>Starts a long sleep under the given program name (a copy of sleep so named).</summary>
    Private Function StartSleep(ByVal Name As String) As Process
        Dim program As String = "sleep"
        If Name <> "sleep" Then
            program = Path.Combine(Root, Name)
            File.Copy("/bin/sleep", program)
        End If
        Dim p As Process = Process.Start(New ProcessStartInfo(program, "300") With {.UseShellExecute = False})
        Started.Add(p)
        ' Until the program is under way, the new process is still a copy of this one.
        WaitFor(Function() File.ReadAllText("/proc/" & p.Id & "/comm").Trim() = Name)
        Return p
    End Function

    <Fact>
    Public Sub ProcessesListsThisMachineAndEndsTheChosenOne()
        Dim sleeper As Process = StartSleep("sleep")
        SelectNewComputer(Main, "prochost")
        Main.Clients2_3.PerformClick()
        Dim f As frmProcesses = Application.OpenForms.OfType(Of frmProcesses)().Single()
        Dim pids = Function() f.lstProcesses.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToList()
        Assert.Contains(CStr(Process.GetCurrentProcess().Id), pids())
        Dim item As ListViewItem = f.lstProcesses.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = CStr(sleeper.Id))
        Assert.Equal("sleep", item.Text)
        item.Selected = True
        f.cmdEndProcess.PerformClick()
        Assert.True(sleeper.WaitForExit(5000))
        Assert.Equal("End Process", Prompts.Single())
        Assert.DoesNotContain(CStr(sleeper.Id), pids())
        Assert.Contains(CStr(Process.GetCurrentProcess().Id), pids())
    End Sub

    ''' <summary>The job runs on a thread of its own; it shows whom it asks in the status bar, cleared when done.</summary>
    Private Sub RunWhoIsLoggedOn()
        Dim seen As Boolean = False
        Dim watch As New Threading.Thread(Sub()
                                              Dim until As Date = Now.AddSeconds(15)
                                              Do Until Now > until OrElse (seen AndAlso Main.sp1.Text = "")
                                                  seen = seen Or Main.sp1.Text Like "Finding who is logged into*"
                                              Loop
                                          End Sub)
        watch.Start()
        Main.Clients2_5.PerformClick()
        Assert.True(WaitFor(Function() Not watch.IsAlive) And seen)
    End Sub

    <Fact>
    Public Sub WhoIsLoggedOnIsTheOwnerOfExplorerOrNobody()
        SelectNewComputer(Main, "userhost")
        RunWhoIsLoggedOn()
        Assert.Equal("", gComputer.LastUser("userhost", "Default Group"))
        StartSleep("explorer.exe")
        RunWhoIsLoggedOn()
        Assert.Equal(Environment.UserName, gComputer.LastUser("userhost", "Default Group"))
    End Sub

    <Fact>
    Public Sub VNCServiceStartsAndStops()
        Dim services As String = Path.Combine(Root, "services.txt")
        File.WriteAllText(services, "WinVNC Stopped" & vbLf)
        SelectNewComputer(Main, "vnchost")
        Main.Clients1_3_1.PerformClick()
        Assert.Equal("WinVNC Running", File.ReadAllText(services).Trim())
        Main.Clients1_3_2.PerformClick()
        Assert.Equal("WinVNC Stopped", File.ReadAllText(services).Trim())
    End Sub

    <Fact>
    Public Sub WindowsPasswordIsSetWithNetUserOnTheComputer()
        SelectNewComputer(Main, "passhost")
        Main.Clients2_6.PerformClick()
        Dim w As frmWindowsPasswordWizard = Application.OpenForms.OfType(Of frmWindowsPasswordWizard)().Single()
        w.txtNewUserName.Text = "bob"
        w.txtNewPassword.Text = "s3cret"
        w.txtNewPassword2.Text = "s3cret"
        ' Welcome, credentials, new password, then the user page's Next starts the work.
        For i As Integer = 1 To 4
            w.Wizard1.PerformNextButtonClick()
        Next
        Assert.True(WaitFor(Function() LogText(ToolsLog).Contains("cmd.exe /c net user bob s3cret")))
        Assert.True(WaitFor(Function() w.lstStatus.Items.Cast(Of ListViewItem).Any(Function(i) i.Text = "Password changed for 127.0.0.1")))
    End Sub

    ''' <summary>
    ''' Nothing in the program calls these yet (clsNetworkManagement, clsWMI.OsName): they are run
    ''' as their callers would run them.
    ''' </summary>
    <Fact>
    Public Sub OperatingSystemNameAndRebootAndShutdownAnswerForTheHost()
        SelectNewComputer(Main, "oshost")
        Dim name As String = File.ReadAllLines("/etc/os-release").First(Function(l) l.StartsWith("PRETTY_NAME=")).Substring(12).Trim(""""c)
        Assert.Equal(name & "|", New Selrolio.clsWMI("oshost").OsName)
        Dim m As New clsNetworkManagement With {.cName = "127.0.0.1", .ForceReboot = True}
        Assert.Equal("Rebooting 127.0.0.1", m.Reboots("127.0.0.1"))
        m.Reboot()
        m.Reboot("", "")
        Assert.Equal({"WMI 127.0.0.1 Win32_OperatingSystem.Reboot", "WMI 127.0.0.1 Win32_OperatingSystem.Win32Shutdown 6 0", "WMI 127.0.0.1 Win32_OperatingSystem.Reboot 6 0"},
                     File.ReadAllLines(ToolsLog))
        Assert.Empty(Prompts)
    End Sub

    <Fact>
    Public Sub PropertiesFindTheMacAndTurnRemoteDesktopOffEndingTermsrv()
        Dim termsrv As Process = StartSleep("termsrv.exe")
        ' The Windows file-sharing port answers, so the properties go on to Remote Desktop.
        Dim smb As New TcpListener(IPAddress.Loopback, 445)
        smb.Start()
        Try
            SelectNewComputer(Main, "prophost")
            gComputer.HasRDP("prophost", "Default Group") = True
            Main.EditToolStripMenuItem1.PerformClick()
            Dim props As frmComputerProperties = Application.OpenForms.OfType(Of frmComputerProperties)().Single()
            Assert.True(WaitFor(Function() props.lblTSDetected.Text = "True" And props.IP1.Value = "127.0.0.1"))
            SelectPage(props, props.cmdEnableTS)
            props.cmdEnableTS.PerformClick()
            Assert.True(termsrv.WaitForExit(5000))
            Assert.Equal("False", props.lblTSDetected.Text)

            ' This machine's own address, typed by the user; the neighbour table has no entry for it.
            Dim nic As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces().First(Function(n) n.OperationalStatus = OperationalStatus.Up AndAlso n.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso n.GetIPProperties().UnicastAddresses.Any(Function(a) a.Address.AddressFamily = AddressFamily.InterNetwork))
            props.IP1.Value = nic.GetIPProperties().UnicastAddresses.First(Function(a) a.Address.AddressFamily = AddressFamily.InterNetwork).Address.ToString()
            SelectPage(props, props.cmdResolveMac)
            props.cmdResolveMac.PerformClick()
            Assert.Equal(File.ReadAllText("/sys/class/net/" & nic.Name & "/address").Trim().ToUpper().Replace(":", "-"), props.txtMAC.Text)
            Assert.Equal({"Resolve MAC Address"}, Prompts)
        Finally
            smb.Stop()
        End Try
    End Sub

    ''' <summary>Chooses the properties page that holds the control, as a user does before clicking it.</summary>
    Private Shared Sub SelectPage(ByVal props As frmComputerProperties, ByVal c As Control)
        While Not TypeOf c Is TabPage
            c = c.Parent
        End While
        props.TabControlEX1.SelectedTab = CType(c, TabPage)
    End Sub

End Class
