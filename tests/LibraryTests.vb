Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The libraries the program builds on: 001's array sorting, 002's browser control, 003's RDP tab
''' and the clsXML settings store.
''' </summary>
Public Class LibraryTests

    Private Shared Function NewFolder() As String
        Dim p As String = Path.Combine(Path.GetTempPath(), "libtests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(p)
        Return p
    End Function

    <Fact>
    Public Sub SortsMultiDimensionalArraysFullSurfaceAndFlat()
        Dim full(,) As Integer = {{3, 1}, {2, 5}, {0, 4}}
        valdeRa.MDAs.Sorting.Sort(full, valdeRa.MDAs.MultiDimensionalSortType.Full)
        Assert.Equal(New Integer(,) {{0, 4}, {1, 3}, {2, 5}}, full)

        Dim surface(,) As Integer = {{3, 1}, {2, 5}, {0, 4}}
        valdeRa.MDAs.Sorting.Sort(surface, valdeRa.MDAs.MultiDimensionalSortType.Surface)
        Assert.Equal(New Integer(,) {{0, 4}, {2, 5}, {3, 1}}, surface)

        Dim flat(,) As Integer = {{3, 1}, {2, 5}, {0, 4}}
        valdeRa.MDAs.Sorting.Sort(flat, valdeRa.MDAs.MultiDimensionalSortType.Flat)
        Assert.Equal(New Integer(,) {{0, 1}, {2, 3}, {4, 5}}, flat)

        ' Bottom-up on rank three: rows run along dimension 0 and are ordered by the last dimension.
        Dim cube(,,) As Integer = {{{8, 7}, {6, 5}}, {{4, 3}, {2, 1}}}
        valdeRa.MDAs.Sorting.Sort(cube, valdeRa.MDAs.MultiDimensionalSortType.Full, True)
        Assert.Equal(New Integer(,,) {{{3, 4}, {1, 2}}, {{7, 8}, {5, 6}}}, cube)

        ' Elements that are not IComparable are ordered by the comparer given.
        Dim points(,) As Object = {{New Point(3, 0), New Point(1, 0)}, {New Point(0, 0), New Point(2, 0)}}
        valdeRa.MDAs.Sorting.Sort(points, Comparer(Of Point).Create(Function(p, q) p.X.CompareTo(q.X)))
        Assert.Equal(New Object(,) {{New Point(0, 0), New Point(2, 0)}, {New Point(1, 0), New Point(3, 0)}}, points)
    End Sub

    <Fact>
    Public Sub SortingRefusesRowsOfUnequalLength()
        Dim rows As Object() = {New Integer() {2, 1}, New Integer() {1}}
        Dim ex As Exception = Record.Exception(Sub() valdeRa.MDAs.Sorting.Sort(rows, New valdeRa.MDAs.MultiDimensionalArrayComparer()))
        Assert.NotNull(ex)
        Assert.IsType(Of ArgumentException)(If(ex.InnerException, ex))
    End Sub

    <Fact>
    Public Sub SelrolioBrowserNavigatesGoesHomeBackAndForward()
        Using f As New Form, browser As New SimpleBrowser.SelrolioBrowser
            f.Controls.Add(browser)
            f.Show()
            Dim bar As ToolStrip = browser.Controls.OfType(Of ToolStrip).Single()
            ' The toolbar images come from SelrolioBrowser.resx.
            Assert.NotNull(bar.Items("cmdBack").Image)
            Dim web As AxSHDocVw.AxWebBrowser = browser.Controls.OfType(Of AxSHDocVw.AxWebBrowser).Single(Function(c) c.Visible)
            Dim pages As New List(Of String)
            AddHandler web.DocumentComplete, Sub(s, e) pages.Add(CStr(e.uRL))

            browser.Navigate("http://127.0.0.1/a", False)
            Assert.True(WaitFor(Function() pages.Count = 1))
            browser.Navigate3("http://127.0.0.1/b", False)
            Assert.True(WaitFor(Function() pages.Count = 2))
            bar.Items("cmdBack").PerformClick()
            bar.Items("cmdForward").PerformClick()
            bar.Items("cmdBack").PerformClick()
            bar.Items("ToolStripButton3").PerformClick()
            Assert.True(WaitFor(Function() pages.Count = 6))
            ' Refresh reloads the page shown, here the one Back went to.
            bar.Items("cmdBack").PerformClick()
            bar.Items("ToolStripButton1").PerformClick()
            Assert.True(WaitFor(Function() pages.Count = 8))

            Assert.Equal({"http://127.0.0.1/a", "http://127.0.0.1/b", "http://127.0.0.1/a", "http://127.0.0.1/b", "http://127.0.0.1/a", "http://127.0.0.1/b", "http://127.0.0.1/a", "http://127.0.0.1/a"}, pages)
            Assert.Equal("http://127.0.0.1/b", browser.HomePage)
        End Using
    End Sub

    <Fact>
    Public Sub SelrolioRDPConnectsSeesTheDisconnectAndRunsToolbarJobs()
        Dim root As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(root, "jobs", "Cleanup"))
        File.WriteAllText(Path.Combine(root, "jobs", "Cleanup", "script.xml"), "<ApplicationSettings/>")
        Directory.CreateDirectory(Path.Combine(root, "data"))
        Dim commands As New clsXML.Settings("Commands", Path.Combine(root, "data", "commands.xml"))
        commands.SaveSettingStr("Ping IP", "Name", "Ping IP")
        commands.SaveSettingStr("Ping IP", "Command", "ping -t %IP%")

        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Try
            Using f As New Form, tab As New RDPNew.SelrolioRDP("127.0.0.1", "Office", "", "", root, "PC1")
                Dim updates As New List(Of Boolean)
                Dim jobs As New List(Of String)
                AddHandler tab.ConnectionUpdate, Sub(connected, address, group, id) updates.Add(connected)
                AddHandler tab.ExecuteCommand, Sub(computer, group, name) jobs.Add("command " & computer & " " & group & " " & name)
                AddHandler tab.Executescript, Sub(computer, group, name) jobs.Add("script " & computer & " " & group & " " & name)
                f.Controls.Add(tab)
                f.Show()
                Dim bar As ToolStrip = tab.Controls.OfType(Of ToolStrip).Single()

                ' frmMain gives the tab its server and port the same way.
                tab.RDP.Server = "127.0.0.1"
                tab.RDP.AdvancedSettings2.RDPPort = CType(listener.LocalEndpoint, IPEndPoint).Port
                tab.connect()
                Dim peer As TcpClient = listener.AcceptTcpClient()
                Assert.True(WaitFor(Function() updates.Count = 1))
                Assert.True(updates(0))
                Assert.Equal(1S, tab.RDP.Connected)
                Assert.Equal("Disconnect Session", bar.Items("cmdReconnect").Text)

                peer.Close()
                Assert.True(WaitFor(Function() updates.Count = 2))
                Assert.False(updates(1))
                Assert.Equal(0S, tab.RDP.Connected)
                Assert.Equal("Reconnect Session", bar.Items("cmdReconnect").Text)

                Using AnswerYes()
                    bar.Items("cmdExecuteCommands").PerformClick()
                End Using
                Using AnswerYes()
                    bar.Items("cmdExecuteScript").PerformClick()
                End Using
                Assert.Equal({"command PC1 Office Ping IP", "script PC1 Office Cleanup"}, jobs)
            End Using
        Finally
            listener.Stop()
            Directory.Delete(root, True)
        End Try
    End Sub

    <Fact>
    Public Sub XmlSettingsStoreWritesReadsListsAndDeletes()
        Dim root As String = NewFolder()
        Try
            Dim file As String = Path.Combine(root, "commands.xml")
            Dim writer As New clsXML.Settings("Commands", file)
            writer.SaveSettingStr("Ping IP", "Name", "Ping IP")
            writer.SaveSettingStr("Ping IP", "Command", "ping -t %IP%")
            writer.SaveSettingStr("Trace", "Name", "Trace")

            Dim reader As New clsXML.Settings("Commands", file)
            Assert.Equal("ping -t %IP%", reader.GetSettingStr("Ping IP", "Command", ""))
            Assert.Equal({"Ping IP", "Trace"}, reader.GetSectionNames())
            reader.DeleteKey("Ping IP", "Command")

            Assert.Equal("gone", New clsXML.Settings("Commands", file).GetSettingStr("Ping IP", "Command", "gone"))
        Finally
            Directory.Delete(root, True)
        End Try
    End Sub

End Class
