Imports System.IO
Imports EldaRix
Imports Xunit

''' <summary>
''' The main window's tab menu on an RDP session tab, the remote command prompt,
''' and menu items joined to their handlers, driven through the running frmMain on computers at
''' 127.0.0.1; then what the job did is read back (the session, the tabs, the tools log, the
''' screens it opened).
''' </summary>
Public Class MenuTests
    Implements IDisposable

    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "eldarix-menu-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly ToolsLog As String = NewToolsLog(Root)
    Private ReadOnly Main As frmMain

    Public Sub New()
        Main = StartMainWindow(Root)
        PS.DisableServiceAccountPrompt = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMainWindow(Main)
    End Sub

    <Fact>
    Public Sub TabMenuReconnectsTheSessionAndClosesItsTab()
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        Try
            SelectNewComputer(Main, "tabhost")
            gComputer.TS_Override("tabhost", "Default Group") = True
            gComputer.RDPPort("tabhost", "Default Group") = CStr(CType(server.LocalEndpoint, Net.IPEndPoint).Port)
            Main.RDPToolStripMenuItem.PerformClick()
            Dim tab As DevComponents.DotNetBar.TabItem = Main.RightTab.SelectedTab
            Dim session As RDPNew.SelrolioRDP = CType(tab.AttachedControl.Controls(0), RDPNew.SelrolioRDP)
            Assert.True(WaitFor(Function() session.RDP.Connected = 1))
            server.AcceptTcpClient().Close()

            ' The user opens the tab strip's menu on the session tab.
            Main.RightTab.ContextMenuStrip.Show(Main.RightTab, New Point(10, 10))
            Assert.True(Main.Tabs2.Available And Main.Tabs3.Available)
            Main.Tabs2.PerformClick()
            Assert.True(WaitFor(Function() server.Pending() And session.RDP.Connected = 1))

            Main.Tabs3.PerformClick()
            Main.TabsMenuStrip.Close()
            Assert.False(Main.RightTab.Tabs.Cast(Of DevComponents.DotNetBar.TabItem).Contains(tab))
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub RemotePromptStartsPsexecWithCmdForTheHost()
        SelectNewComputer(Main, "prompthost")
        Main.cmdTelnet.PerformClick()
        Assert.True(WaitFor(Function() LogText(ToolsLog).Contains("psexec")))
        ' Mono reads the quoted \\host argument's backslashes as an escape; Windows keeps both.
        Assert.Matches("^psexec\.exe \W*127\.0\.0\.1 cmd$", LogText(ToolsLog).Trim())
    End Sub

    <Fact>
    Public Sub JoinedItemsReachTheirScreens()
        SelectNewComputer(Main, "ignorehost")
        Main.Clients1_9.PerformClick()
        Dim ignore As frmIgnoreList = Application.OpenForms.OfType(Of frmIgnoreList)().Single()
        Assert.Contains("127.0.0.1", ignore.lstIgnored.Items.Cast(Of Object).Select(Function(i) i.ToString()))

        Main.Tools5.PerformClick()
        Main.Groups13_2.PerformClick()
        Main.Tools1_2.PerformClick()
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of frmResolveMac).Any() And Application.OpenForms.OfType(Of frmImportAD).Any()))
        ' The TSV import lists the groups of the database.
        Dim tsv As frmImportTSV = Application.OpenForms.OfType(Of frmImportTSV)().Single()
        Assert.Contains("Default Group", tsv.cmbGroups.Items.Cast(Of String))
    End Sub

End Class
