Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports EldaRix
Imports Xunit

''' <summary>
''' Remote-administration jobs of the main window whose work runs on threads of their own: the
''' VNC password wizard, the speed test and the scan of a group's IP range. Each is started from
''' the running main window as a user starts it, and what it wrote is read back (the tools log,
''' the screen's log, the group's computers).
''' </summary>
Public Class AdminTests
    Implements IDisposable

    Private ReadOnly Root As String
    Private ReadOnly ToolsLog As String
    Private ReadOnly Main As frmMain
    Private ReadOnly PromptWatch As Timer

    Public Sub New()
        Root = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        ToolsLog = NewToolsLog(Root)
        Main = StartMainWindow(Root)
        ' The service-account prompt of the computer menu is answered No.
        PromptWatch = AnswerMessageBoxes(Sub(f) f.Close())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        PromptWatch.Dispose()
        CloseMainWindow(Main)
    End Sub

    <Fact>
    Public Sub VNCPasswordWizardRunsPsexecOnEachComputerAndCloses()
        PS.ScriptEngine = "psexec.exe"
        PS.WindowsUserName = "admin"
        PS.WindowsPassword = Encrypt("s3cret", "admin")
        SelectNewComputer(Main, "127.0.0.1", "127.0.0.2")
        ' Each computer is reached by its name, which is its address.
        For Each c As String In {"127.0.0.1", "127.0.0.2"}
            gComputer.UseIP(c, "Default Group") = False
        Next
        ' The reg and command files go to each host's admin share, which Mono maps to /<host>/C$
        ' (made by root only); what the run makes there is removed again.
        Dim made As String() = {"/127.0.0.1", "/127.0.0.2"}.Where(Function(s) Not Directory.Exists(s)).ToArray()
        Try
            Main.Clients1_6.PerformClick()
            Dim w As frmVNCPasswordWizard = Application.OpenForms.OfType(Of frmVNCPasswordWizard)().Single()
            w.txtNewPassword.Text = "newpw"
            ' The stored login fills the boxes, but the current user is chosen: none is sent.
            Assert.Equal("admin", w.txtWinUserName.Text)
            w.chkUseCurrent.Checked = True
            ' Welcome, credentials, choice, then the computers page's Next starts the work.
            For i As Integer = 1 To 4
                w.Wizard1.PerformNextButtonClick()
            Next
            Assert.True(WaitFor(Function() w.lstStatus.Items.Cast(Of ListViewItem).Where(Function(i) i.Text.Contains(":Finished execution")).Count() = 2), String.Join(vbLf, w.lstStatus.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)))
            Dim lines As String() = File.ReadAllLines(ToolsLog).Where(Function(l) l.StartsWith("psexec")).OrderBy(Function(l) l).ToArray()
            Assert.Equal(2, lines.Length)
            Assert.Matches("^psexec\.exe \\\\127\.0\.0\.1 -s C:\\temp\\newreg\.cmd$", lines(0))
            Assert.Matches("^psexec\.exe \\\\127\.0\.0\.2 -s C:\\temp\\newreg\.cmd$", lines(1))
            w.Wizard1.PerformFinishButtonClick()
            Assert.True(WaitFor(Function() w.IsDisposed))
            Assert.True(Main.Visible)
            ' Windows-logon mode with the stored login, whose domain is %HOST%: each computer logs
            ' on as itself, and its reg file turns the logon on.
            Main.Clients1_6.PerformClick()
            w = Application.OpenForms.OfType(Of frmVNCPasswordWizard)().Single()
            w.chkUseAlternate.Checked = True
            w.chkMSLogin.Checked = True
            w.txtACL.Text = "Administrators"
            For i As Integer = 1 To 4
                w.Wizard1.PerformNextButtonClick()
            Next
            Assert.True(WaitFor(Function() w.lstStatus.Items.Cast(Of ListViewItem).Where(Function(i) i.Text.Contains(":Finished execution")).Count() = 2))
            lines = File.ReadAllLines(ToolsLog).Where(Function(l) l.StartsWith("psexec") AndAlso l.Contains(" -u ")).OrderBy(Function(l) l).ToArray()
            Assert.Equal({"psexec.exe \\127.0.0.1 -u 127.0.0.1\admin -p s3cret -s C:\temp\mslogonacl.exe /i /o C:\temp\acl.txt", "psexec.exe \\127.0.0.1 -u 127.0.0.1\admin -p s3cret -s C:\temp\newreg.cmd",
                          "psexec.exe \\127.0.0.2 -u 127.0.0.2\admin -p s3cret -s C:\temp\mslogonacl.exe /i /o C:\temp\acl.txt", "psexec.exe \\127.0.0.2 -u 127.0.0.2\admin -p s3cret -s C:\temp\newreg.cmd"}, lines)
            Assert.Contains("""MSLogonRequired""=dword:00000001", File.ReadAllText("/127.0.0.1/C$/temp/NewReg.reg"))
            w.Wizard1.PerformFinishButtonClick()
        Finally
            For Each s As String In made
                If Directory.Exists(s) Then Directory.Delete(s, True)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub SpeedTestLogShowsItsLines()
        ' The test runs only on a computer that offers Windows file sharing (port 445 or 139).
        Dim smb As New TcpListener(IPAddress.Loopback, 139)
        smb.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        Try
            smb.Start()
        Catch ex As SocketException
            ' Another run's listener there answers as well.
        End Try
        ' The chunk goes to the host's admin share, which Mono maps to /127.0.0.1/ADMIN$; what the
        ' test makes there is removed again.
        Dim made As Boolean = Not Directory.Exists("/127.0.0.1")
        Directory.CreateDirectory("/127.0.0.1/ADMIN$")
        Try
            SelectNewComputer(Main, "127.0.0.1")
            Main.SpeedTestToolStripMenuItem.PerformClick()
            Dim f As frmSpeedTest2 = Application.OpenForms.OfType(Of frmSpeedTest2)().Single()
            f.txtSize.Text = "1"
            ' A write from the speed test's thread froze the program under Mono.
            Dim offThread As Boolean = False
            AddHandler f.txtlog.TextChanged, Sub() offThread = offThread Or f.txtlog.InvokeRequired
            f.cmdTest.PerformClick()
            Assert.True(WaitFor(Function() f.txtlog.Text.Contains("DOWNLOAD SPEED")), f.txtlog.Text)
            Assert.Contains("Creating temporary file chunk of 1MB", f.txtlog.Text)
            Assert.Contains("Writing 1MB to \\127.0.0.1\ADMIN$", f.txtlog.Text)
            Assert.False(offThread)
            ' A share that isn't there stops the test at the send, with no speed.
            f.txtShare.Text = "NONE$"
            f.cmdTest.PerformClick()
            Assert.True(WaitFor(Function() f.txtlog.Text.Contains("Error sending file") And f.cmdTest.Enabled), f.txtlog.Text)
            Application.DoEvents()
            Assert.DoesNotContain("SEND SPEED", f.txtlog.Text)
        Finally
            smb.Stop()
            If made Then Directory.Delete("/127.0.0.1", True)
        End Try
    End Sub

    <Fact>
    Public Sub GroupRangeScanFindsTheVNCListener()
        Dim vnc As New TcpListener(IPAddress.Loopback, 0)
        vnc.Start()
        Try
            GroupSettings.StartIP("Default Group") = "127.0.0.1"
            GroupSettings.EndIP("Default Group") = "127.0.0.3"
            GroupSettings.PortNum("Default Group") = CStr(CType(vnc.LocalEndpoint, IPEndPoint).Port)
            GroupSettings.DontResolveDNS("Default Group") = "True"
            Main.GroupsTree.SelectedNode = Main.GroupsTree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Default Group")
            Main.cmdScanGroup.PerformClick()
            Dim scan As frmScanning = Application.OpenForms.OfType(Of frmScanning)().Single()
            Assert.True(WaitFor(Function() scan.lblStatus.Text.StartsWith("Scan complete")), scan.lblStatus.Text)
            Assert.Equal("Scan complete. 1 computers found.", scan.lblStatus.Text)
            Assert.Equal({"127.0.0.1"}, GroupSettings.GetComputerNames_AL("Default Group").Cast(Of String).ToArray())
            Assert.True(gComputer.FoundVNC("127.0.0.1", "Default Group"))
            ' A range that runs on into the next third octet is scanned too.
            scan.Close()
            GroupSettings.StartIP("Default Group") = "127.0.0.254"
            GroupSettings.EndIP("Default Group") = "127.0.1.1"
            Main.cmdScanGroup.PerformClick()
            Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of frmScanning)().Any(Function(f) f.lblStatus.Text.StartsWith("Scan complete"))))
            ' Another group's computers, scanned from its properties (the tree's right-click menu)
            ' while "Default Group" stays selected, are that group's.
            GroupSettings.AddGroup("Office")
            GroupSettings.PortNum("Office") = GroupSettings.PortNum("Default Group")
            GroupSettings.UseIP("Office") = "True"
            gComputer.AddNewComputer("PC-01", "Office", "127.0.0.1")
            GetType(frmMain).GetField("ClickedNode", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Main, "Office")
            Main.Groups11.PerformClick()
            Dim props As frmGroupProperties = Application.OpenForms.OfType(Of frmGroupProperties)().Single()
            props.chkScanNow.Checked = True
            props.cmdOK.PerformClick()
            Assert.True(WaitFor(Function() gComputer.FoundVNC("PC-01", "Office")))
        Finally
            vnc.Stop()
        End Try
    End Sub

End Class
