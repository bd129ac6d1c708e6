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
    Private WithEvents PromptWatch As New Timer With {.Interval = 200}

    Public Sub New()
        Root = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        ToolsLog = Path.Combine(Root, "tools.log")
        Environment.SetEnvironmentVariable("EldaRix_TOOLS_LOG", ToolsLog)
        Main = StartMainWindow(Root)
        PromptWatch.Start()
    End Sub

    ''' <summary>A message box would stop the test: its text is kept and it is closed.</summary>
    Private Sub PromptWatch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles PromptWatch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                Prompts.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        PromptWatch.Dispose()
        CloseMainWindow(Main)
    End Sub

    Private Shared Sub WaitFor(ByVal Condition As Func(Of Boolean))
        Dim Until As Date = Now.AddSeconds(15)
        While Not Condition() And Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Private Function LogText() As String
        Return If(File.Exists(ToolsLog), File.ReadAllText(ToolsLog), "")
    End Function

    ''' <summary>Adds the computer at 127.0.0.1 to Default Group, refreshes the list and selects it.</summary>
    Private Sub SelectNewComputer(ByVal Name As String)
        gComputer.AddNewComputer(Name, "Default Group", "127.0.0.1")
        ' "Connect by IP address", as the computer's properties set it.
        gComputer.UseIP(Name, "Default Group") = True
        Main.GroupsTree.SelectedNode = Main.GroupsTree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Default Group")
        Main.cmdRefresh.PerformClick()
        Dim item As ListViewItem = Main.lstClients.Items.Cast(Of ListViewItem).First(Function(i) i.Text.ToUpper = Name.ToUpper)
        Main.lstClients.SelectedItems.Clear()
        item.Selected = True
    End Sub

    Private Function Connections(ByVal Name As String) As List(Of clsConnectionLogs.ConnectLog)
        Return New clsConnectionLogs().GetLogs(Name, "Default Group")
    End Function

    <Fact>
    Public Sub VNCConnectStartsTheViewerWithHostPortAndScale()
        SelectNewComputer("vnchost")
        Main.mnu12.PerformClick()
        Main.VNCToolStripMenuItem.PerformClick()
        WaitFor(Function() LogText().Contains("ServerScale"))
        Dim log As String = LogText()
        Assert.Contains("vncviewer.exe", log)
        Assert.Contains("host=127.0.0.1", log)
        Assert.Contains("port=5900", log)
        Assert.Contains("ServerScale=2", log)
        Assert.Single(Connections("vnchost"))
        Assert.Empty(Prompts)
    End Sub

    <Fact>
    Public Sub RDPConnectOpensAConnectedTabThatClosingForgets()
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        Try
            SelectNewComputer("rdphost")
            ' The computer's own RDP settings (the properties' Terminal Services page) name the port.
            gComputer.TS_Override("rdphost", "Default Group") = True
            gComputer.RDPPort("rdphost", "Default Group") = CStr(CType(server.LocalEndpoint, Net.IPEndPoint).Port)
            Main.RDPToolStripMenuItem.PerformClick()
            Dim tab As DevComponents.DotNetBar.TabItem = Main.RightTab.SelectedTab
            Assert.Equal("RDPHOST", tab.Text)
            Dim session As RDPNew.SelrolioRDP = CType(tab.AttachedControl.Controls(0), RDPNew.SelrolioRDP)
            WaitFor(Function() session.RDP.Connected = 1)
            Assert.Equal(1, CInt(session.RDP.Connected))
            Dim row As clsConnectionLogs.ConnectLog = Connections("rdphost").Single()
            Assert.Equal("Connecting to RDP (New)", row.Message)
            Dim tabs As String = Path.Combine(Root, "data", "tabs.xml")
            Assert.Contains("rdphost", File.ReadAllText(tabs), StringComparison.OrdinalIgnoreCase)
            ' The user closes the tab with the "Close Tab" item of the tab strip's menu.
            Main.RightTab.ContextMenuStrip.Items(0).PerformClick()
            Assert.False(Main.RightTab.Tabs.Cast(Of DevComponents.DotNetBar.TabItem).Contains(tab))
            Assert.DoesNotContain("rdphost", File.ReadAllText(tabs), StringComparison.OrdinalIgnoreCase)
            Assert.Empty(Prompts)
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SSHStartsPuttyWithTheHost()
        SelectNewComputer("sshhost")
        Main.SSHToolStripMenuItem.PerformClick()
        WaitFor(Function() LogText().Contains("putty.exe"))
        Assert.Equal("putty.exe 127.0.0.1", LogText().Trim())
    End Sub

    <Fact>
    Public Sub PingWindowRaisesTheRDPConnectWhenTheHostAnswers()
        SelectNewComputer("pinghost")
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
