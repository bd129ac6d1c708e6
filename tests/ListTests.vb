Imports System.IO
Imports System.Reflection
Imports EldaRix
Imports Xunit

''' <summary>
''' The computer list and groups of the main window, one test a job, driven through the
''' running frmMain as a user drives it (menu items clicked, the filter box, a drop on the groups
''' tree, the imports and the export, F9's background scan, the domain tree), then what the job
''' did read back: the list, the database rows, the written file, the mail, the shown message.
''' </summary>
Public Class ListTests
    Implements IDisposable

    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "eldarix-list-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Main As frmMain
    Private ReadOnly Prompts As New List(Of String)
    Private ReadOnly PromptWatch As Timer
    Private Const Group As String = "Default Group"

    Public Sub New()
        NewToolsLog(Root)
        Main = StartMainWindow(Root)
        ' A message box would stop the test: its caption and text are kept and it is closed.
        Dim text As FieldInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm").GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        PromptWatch = AnswerMessageBoxes(Sub(f)
                                             Prompts.Add(f.Text & ": " & CStr(text.GetValue(f)))
                                             f.Close()
                                         End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        PromptWatch.Dispose()
        CloseMainWindow(Main)
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub

    Private Function Listed() As List(Of String)
        Return Main.lstClients.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.ToLower).ToList()
    End Function

    Private Shared Sub Press(ByVal Target As Control, ByVal Method As String, ByVal Key As Keys)
        GetType(Control).GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {New KeyEventArgs(Key)})
    End Sub


    <Fact>
    Public Sub ARefreshRequestRefillsTheListOnTheWindowsThread()
        SelectNewComputer(Main, "timerhost")
        ' The refill (FillClientList) sets the window's wait cursor: the threads it ran on are kept.
        Dim threads As New List(Of Integer)
        AddHandler Main.CursorChanged, Sub()
                                           SyncLock threads
                                               threads.Add(Threading.Thread.CurrentThread.ManagedThreadId)
                                           End SyncLock
                                       End Sub
        Dim request As FieldInfo = GetType(frmMain).GetField("ShouldRefresh", BindingFlags.Instance Or BindingFlags.NonPublic)
        request.SetValue(Main, True)
        Assert.True(WaitFor(Function() Not CBool(request.GetValue(Main))))
        Assert.NotEmpty(threads)
        Assert.All(threads, Sub(id) Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, id))
    End Sub

    <Fact>
    Public Sub TheComputerMenusItemsReachTheirJobs()
        SelectNewComputer(Main, "prophost")
        gComputer.Comments("prophost", Group) = "by the window"
        Dim started As String = Now.AddMinutes(-125).ToString
        Dim cLog As New clsConnectionLogs
        cLog.ConnectAction("prophost", Group, started, "Connecting to VNC", 0)
        cLog.DisconnectAction("prophost", Group, started)

        Main.EditToolStripMenuItem1.PerformClick()
        Dim props As frmComputerProperties = Open(Of frmComputerProperties)()
        Assert.True(WaitFor(Function() props.lstLog.Items.Count = 1))
        ' A session of two hours and five minutes lasted 125 minutes.
        Assert.Equal("125", props.lstLog.Items(0).SubItems(3).Text)
        Assert.Equal("by the window", props.txtComment.Text)
        Assert.Equal("127.0.0.1", props.IP1.Value)
        props.Close()

        Main.NewToolStripMenuItem1.PerformClick()
        Assert.StartsWith("New Computer", Open(Of frmComputerProperties)().Text)
        Main.FromGroupsxmlFileToolStripMenuItem.PerformClick()
        Open(Of frmImportWizard)()
        Main.DeleteToolStripMenuItem1.PerformClick()
        Assert.False(gComputer.ComputerExists("prophost", Group))
    End Sub

    <Fact>
    Public Sub EnterInTheFilterBoxListsTheMatchingComputers()
        SelectNewComputer(Main, "alpha1", "alpha2", "beta1")
        Main.txtFilter.Text = "alpha"
        Press(Main.txtFilter, "OnKeyDown", Keys.Enter)
        Assert.Equal({"alpha1", "alpha2"}, Listed().OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub DroppingAComputerOnAGroupLeavesItInBoth()
        GroupSettings.AddGroup("Lab")
        Main.tbRefreshGroups.PerformClick()
        SelectNewComputer(Main, "draghost")
        Dim lab As TreeNode = Main.GroupsTree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Lab")
        Dim p As Point = Main.GroupsTree.PointToScreen(New Point(lab.Bounds.X + 5, lab.Bounds.Y + lab.Bounds.Height \ 2))
        Dim drop As New DragEventArgs(New DataObject(Main.lstClients.SelectedItems(0)), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.GroupsTree, {drop})
        Assert.True(gComputer.ComputerExists("draghost", "Lab"))
        Assert.True(gComputer.ComputerExists("draghost", Group))
        Assert.Equal("127.0.0.1", gComputer.IPAddress("draghost", "Lab"))
    End Sub

    <Fact>
    Public Sub TheXMLExportHoldsTheSelectedComputersOfTheGroup()
        SelectNewComputer(Main, "exp1", "exp2")
        Dim file As String = Path.Combine(Root, "export.xml")
        ' The save dialog (Mono's file dialog form) is answered with the file, through its Save button.
        Using watch As Timer = Answer(Of Form)(Sub(f)
                                                     If f.GetType().Name <> "DialogForm" Then Exit Sub
                                                     f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                                     CType(f.AcceptButton, Button).PerformClick()
                                                 End Sub)
            Main.ExportComputersToolStripMenuItem.PerformClick()
        End Using
        Dim sections = XDocument.Load(file).Descendants("Section")
        Assert.Equal({"exp1", "exp2"}, sections.Select(Function(s) s.Attribute("Name").Value.ToLower).OrderBy(Function(n) n))
        Assert.All(sections, Sub(s) Assert.Contains(s.Elements("Key"), Function(k) k.Attribute("Name").Value = "IPAddress" And k.Attribute("Value").Value = "127.0.0.1"))
    End Sub

    <Fact>
    Public Sub ATSVImportListsItsComputers()
        SelectNewComputer(Main)
        Dim file As String = Path.Combine(Root, "pcs.txt")
        IO.File.WriteAllText(file, "tsv1" & vbTab & "127.0.0.1" & vbCrLf & "tsv2" & vbTab & "127.0.0.2" & vbCrLf)
        Main.Tools1_2.PerformClick()
        Dim tsv As frmImportTSV = Open(Of frmImportTSV)()
        tsv.txtFileName.Text = file
        tsv.cmbGroups.Text = Group
        tsv.cmdOK.PerformClick()
        Assert.True(WaitFor(Function() Listed().Contains("tsv1") And Listed().Contains("tsv2")))
        Assert.Equal("127.0.0.2", gComputer.IPAddress("tsv2", Group))
    End Sub

    <Fact>
    Public Sub ACSVImportThatLooksUpTheAddressStoresIt()
        Dim file As String = Path.Combine(Root, "pcs.csv")
        IO.File.WriteAllText(file, "localhost" & vbCrLf)
        Main.Tools1_1.PerformClick()
        Dim csv As frmImportCSV = Open(Of frmImportCSV)()
        csv.txtFileName.Text = file
        csv.cmbGroups.Text = Group
        csv.chkResolve.Checked = True
        csv.cmdOK.PerformClick()
        Assert.True(WaitFor(Function() Not csv.Visible))
        Assert.Equal("127.0.0.1", gComputer.IPAddress("localhost", Group))
    End Sub

    <Fact>
    Public Sub TheADPickerGivesANameThatDoesNotResolveNoAddress()
        SelectNewComputer(Main)
        ' A label longer than 63 characters can't be asked of a name server: it fails here.
        Dim unknown As String = New String("x"c, 70)
        Using watch As Timer = Answer(Of Form)(Sub(f)
                                                     If f.Text <> "Select Computers" Then Exit Sub
                                                     f.Controls.OfType(Of TextBox).Single().Text = "localhost" & vbCrLf & unknown
                                                     f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                                 End Sub)
            Main.ActiveDirectoryPickerToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("127.0.0.1", gComputer.IPAddress("localhost", Group))
        Assert.True(gComputer.ComputerExists(unknown, Group))
        Assert.Equal("", gComputer.IPAddress(unknown, Group))
    End Sub

    <Fact>
    Public Sub DeletingTheLastDomainTakesItOffTheTree()
        Using watch As Timer = Answer(Of dlgGetDomainName)(Sub(d)
                                                                d.txtNewDomain.Text = "LABDOMAIN"
                                                                d.OK_Button.PerformClick()
                                                            End Sub)
            Main.btnNewNetworkPlace.PerformClick()
        End Using
        Dim places As TreeNode = Main.GroupsTree.Nodes(1)
        Main.GroupsTree.SelectedNode = places.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "LABDOMAIN")
        Main.Domain3.PerformClick()
        Assert.Empty(places.Nodes)
    End Sub

    <Fact>
    Public Sub AComputerThatStopsAnsweringIsMailedAsOfflineAndShown()
        Dim mail As New Text.StringBuilder
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        Dim smtp = Threading.Tasks.Task.Run(Sub() ServeOneMail(server, mail))
        Try
            PS.SMTPServer = "127.0.0.1"
            PS.SMTPPort = CStr(CType(server.LocalEndpoint, Net.IPEndPoint).Port)
            PS.FromAddress = "admin@127.0.0.1"
            ' A group made in its properties that watches its computers with the ping, mails and
            ' shows a message when one goes down; its computer was online and its name no longer
            ' resolves, so the ping fails.
            Main.btnNewGroup.PerformClick()
            Dim props As frmGroupProperties = Open(Of frmGroupProperties)()
            props.txtGroupName.Text = "Watched"
            props.chkbgPing.Checked = True
            props.chkEmailOnDown.Checked = True
            props.chkPopupOnDown.Checked = True
            props.cmdOK.PerformClick()
            gComputer.AddNewComputer("gone", "Watched", "gone.invalid")
            gComputer.Online("gone", "Watched") = True
            Press(Main.lstClients, "OnKeyUp", Keys.F9)
            Assert.True(WaitFor(Function() smtp.IsCompleted And Prompts.Count > 0))
        Finally
            server.Stop()
        End Try
        Assert.Contains("Subject: Offline: gone", mail.ToString)
        Assert.Contains("Responding: False", mail.ToString)
        Assert.Contains(Prompts, Function(p) p.Contains("gone"))
    End Sub

    <Fact>
    Public Sub ARefreshFromADThatFailsKeepsTheComment()
        SelectNewComputer(Main, "adhost")
        gComputer.Comments("adhost", Group) = "kept"
        ' No directory answers on this port of the loopback.
        Dim closed As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        closed.Start()
        PS.DefaultDomainName = "127.0.0.1:" & CType(closed.LocalEndpoint, Net.IPEndPoint).Port
        closed.Stop()
        Main.RefreshCommentFromADToolStripMenuItem.PerformClick()
        Assert.Equal("kept", gComputer.Comments("adhost", Group))
    End Sub

    <Fact>
    Public Sub TheGroupPropertiesIgnoreListButtonShowsWhole()
        Main.btnNewGroup.PerformClick()
        Dim props As frmGroupProperties = Open(Of frmGroupProperties)()
        Assert.True(props.tpGeneral.ClientRectangle.Contains(props.cmdIgnoreList.Bounds), props.tpGeneral.ClientRectangle.ToString & " " & props.cmdIgnoreList.Bounds.ToString)
    End Sub

End Class
