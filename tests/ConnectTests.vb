Imports System.IO
Imports EldaRix
Imports Xunit

''' <summary>
''' Connecting to a computer of the list from the main window, one test a way of connecting, as a
''' user does it: a computer pointing at 127.0.0.1 is added to "Default Group" as the add-computer
''' path adds it, the list is refreshed, the computer selected and the menu item clicked; then
''' what the connection wrote is read (the tools log, tblConnectionLogs, tabs.xml).
''' </summary>
Public Class ConnectTests
    Implements IDisposable

    Private ReadOnly Root As String
    Private ReadOnly ToolsLog As String
    Private ReadOnly Main As frmMain
    Private ReadOnly Prompts As New List(Of String)
    Private ReadOnly PromptWatch As Timer

    Public Sub New()
        Root = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        ToolsLog = NewToolsLog(Root)
        Main = StartMainWindow(Root)
        ' A message box would stop the test: its text is kept and it is closed.
        PromptWatch = AnswerMessageBoxes(Sub(f)
                                             Prompts.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                             f.Close()
                                         End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        PromptWatch.Dispose()
        CloseMainWindow(Main)
    End Sub

    Private Function Connections(ByVal Name As String) As List(Of clsConnectionLogs.ConnectLog)
        Return New clsConnectionLogs().GetLogs(Name, "Default Group")
    End Function

    <Fact>
    Public Sub VNCConnectStartsTheViewerWithHostPortAndScale()
        SelectNewComputer(Main, "vnchost")
        ' The viewer's switches from the options: a bare switch is written as 1.
        PS.Switches = "-quality 5 -nocursor"
        Main.mnu12.PerformClick()
        Main.VNCToolStripMenuItem.PerformClick()
        WaitFor(Function() LogText(ToolsLog).Contains("ServerScale"))
        Dim log As String = LogText(ToolsLog)
        Assert.Contains("vncviewer.exe", log)
        Assert.Contains("host=127.0.0.1", log)
        Assert.Contains("port=5900", log)
        Assert.Contains("ServerScale=2", log)
        Assert.Contains("quality=5", log)
        Assert.Contains("nocursor=1", log)
        Assert.Single(Connections("vnchost"))
        Assert.Empty(Prompts)
    End Sub

    <Fact>
    Public Sub RDPConnectOpensAConnectedTabThatClosingForgets()
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        Try
            SelectNewComputer(Main, "rdphost")
            ' The computer's own RDP settings (the properties' Terminal Services page) name the port
            ' and the desktop size (2: 1024 x 760).
            gComputer.TS_Override("rdphost", "Default Group") = True
            gComputer.TS_Resolution("rdphost", "Default Group") = "2"
            gComputer.RDPPort("rdphost", "Default Group") = CStr(CType(server.LocalEndpoint, Net.IPEndPoint).Port)
            Main.RDPToolStripMenuItem.PerformClick()
            Dim tab As DevComponents.DotNetBar.TabItem = Main.RightTab.SelectedTab
            Assert.Equal("RDPHOST", tab.Text)
            Dim session As RDPNew.SelrolioRDP = CType(tab.AttachedControl.Controls(0), RDPNew.SelrolioRDP)
            WaitFor(Function() session.RDP.Connected = 1)
            Assert.Equal(1, CInt(session.RDP.Connected))
            Assert.Equal({1024, 760}, {session.RDP.DesktopWidth, session.RDP.DesktopHeight})
            Dim row As clsConnectionLogs.ConnectLog = Connections("rdphost").Single()
            Assert.Equal("Connecting to RDP (New)", row.Message)
            Dim tabs As String = Path.Combine(Root, "data", "tabs.xml")
            Assert.Contains("rdphost", File.ReadAllText(tabs), StringComparison.OrdinalIgnoreCase)
            ' The user closes the tab with the "Close Tab" item of the tab strip's menu.
            Main.RightTab.ContextMenuStrip.Items("Tabs3").PerformClick()
            Assert.False(Main.RightTab.Tabs.Cast(Of DevComponents.DotNetBar.TabItem).Contains(tab))
            Assert.DoesNotContain("rdphost", File.ReadAllText(tabs), StringComparison.OrdinalIgnoreCase)
            Assert.Empty(Prompts)
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub VNCRowKeepsItsDisconnectTimeOnceTheViewerHasEnded()
        SelectNewComputer(Main, "vncend")
        GroupSettings.AddLogEntry("Default Group") = "True"
        Main.VNCToolStripMenuItem.PerformClick()
        ' Another group is chosen while the session runs: the note asked for at its end still goes
        ' to the computer's group.
        SelectedGroup = "Lab"
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of frmNewEntry)().Any()))
        Dim note As frmNewEntry = Application.OpenForms.OfType(Of frmNewEntry)().Single()
        note.txtSubject.Text = "checked"
        note.cmdOK.PerformClick()
        SelectedGroup = "Default Group"
        Assert.Equal("checked", MaintLog.GetLogs("vncend", "Default Group").Single().Subject)
        WaitFor(Function() Connections("vncend").Single().DisconnectTime <> Nothing)
        Dim ended As Date = Connections("vncend").Single().DisconnectTime
        Assert.NotEqual(Nothing, ended)
        ' The status window's 60 s ConnectionStatusTimer, shortened: a timer still running fires at once.
        Dim status As Object = GetType(frmMain).GetField("_ConnectStatusOld", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Main)
        Dim timer As Timers.Timer = CType(status.GetType().GetField("_ConnectionStatusTimer", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(status), Timers.Timer)
        timer.Interval = 100
        Threading.Thread.Sleep(1500)
        Assert.Equal(ended, Connections("vncend").Single().DisconnectTime)
    End Sub

    ''' <summary>Opens RDP tabs of the selected computers, each with its RDP port at Server's.</summary>
    Private Sub OpenRDPTabs(ByVal Server As Net.Sockets.TcpListener, ByVal ParamArray Names() As String)
        SelectNewComputer(Main, Names)
        For Each Name As String In Names
            ' Looked up today already, so the connect asks no name server.
            gComputer.LastDNSlookup(Name, "Default Group") = Now
            gComputer.TS_Override(Name, "Default Group") = True
            gComputer.RDPPort(Name, "Default Group") = CStr(CType(Server.LocalEndpoint, Net.IPEndPoint).Port)
        Next
        Main.RDPToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub EachRDPTabsRowGetsItsDisconnectTimeWhenTheTabCloses()
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        Try
            OpenRDPTabs(server, "rdpone")
            Dim first As DevComponents.DotNetBar.TabItem = Main.RightTab.SelectedTab
            WaitFor(Function() CType(first.AttachedControl.Controls(0), RDPNew.SelrolioRDP).RDP.Connected = 1)
            ' A second later: the next tab is the newest, and the close's time differs from the connect's.
            Threading.Thread.Sleep(1100)
            OpenRDPTabs(server, "rdptwo")
            Main.RightTab.SelectedTab = first
            Main.RightTab.ContextMenuStrip.Items("Tabs3").PerformClick()
            Dim row As clsConnectionLogs.ConnectLog = Connections("rdpone").Single()
            Assert.True(row.DisconnectTime > row.ConnectTime, row.ConnectTime & " - " & row.DisconnectTime)
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingTheRDPTabOfADottedHostNameForgetsIt()
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        Try
            OpenRDPTabs(server, "pc01.lab.local")
            Dim tabs As String = Path.Combine(Root, "data", "tabs.xml")
            Assert.Contains("pc01.lab.local", File.ReadAllText(tabs), StringComparison.OrdinalIgnoreCase)
            Main.RightTab.ContextMenuStrip.Items("Tabs3").PerformClick()
            Assert.DoesNotContain("pc01.lab.local", File.ReadAllText(tabs), StringComparison.OrdinalIgnoreCase)
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub WebBrowser443OpensHttpsOfTheHost()
        SelectNewComputer(Main, "webhost")
        Main.LoggingEnabledToolStripMenuItem.PerformClick()
        Main.Clients3_8.PerformClick()
        ' The URL's start ends at Mono (no desktop opener); the debug log tells what was opened.
        Dim log As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Root, "data"), Environment.MachineName & ".log.*").Single())
        Assert.Contains("Opening https://127.0.0.1", log)
    End Sub

    <Fact>
    Public Sub SSHStartsPuttyWithTheHost()
        SelectNewComputer(Main, "sshhost")
        Main.SSHToolStripMenuItem.PerformClick()
        WaitFor(Function() LogText(ToolsLog).Contains("putty.exe"))
        Assert.Equal("putty.exe 127.0.0.1", LogText(ToolsLog).Trim())
    End Sub

    <Fact>
    Public Sub PingWindowRaisesTheRDPConnectWhenTheHostAnswers()
        SelectNewComputer(Main, "pinghost")
        Main.PingComputerToolStripMenuItem.PerformClick()
        Dim ping As frmPing = Application.OpenForms.OfType(Of frmPing)().Single()
        Dim asked As String = ""
        AddHandler ping.ConnectRDP, Sub(h, g) asked = h & " " & g
        ping.cmbAction.SelectedItem = "Connect with Remote Desktop"
        ping.RunCommandOnUp = True
        WaitFor(Function() asked <> "")
        Assert.Equal("pinghost Default Group", asked)
        Assert.Contains("Reply from 127.0.0.1", String.Join(vbLf, ping.lstReplies.Items.Cast(Of String)()))
    End Sub

End Class
