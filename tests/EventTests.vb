Imports System.IO
Imports System.Reflection
Imports EldaRix
Imports Xunit

''' <summary>
''' Menu items and events of the main window joined to their jobs, driven through the
''' running frmMain as a user drives it (menu items clicked, screens filled in and closed), then
''' what the job did read back: the groups tree, the open screens, the tools log, the settings file.
''' </summary>
Public Class EventTests
    Implements IDisposable

    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "eldarix-ev-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly ToolsLog As String
    Private Main As frmMain

    Public Sub New()
        ToolsLog = NewToolsLog(Root)
        Directory.CreateDirectory(Path.Combine(Root, "data"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main IsNot Nothing Then
            Try
                CloseMainWindow(Main)
            Catch
            End Try
        End If
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub


    Private Function GroupNames() As List(Of String)
        Return Main.GroupsTree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList()
    End Function

    Private Function Field(ByVal Name As String) As Object
        ' A WithEvents field is kept as _Name behind its property.
        Return GetType(frmMain).GetField("_" & Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main)
    End Function

    <Fact>
    Public Sub EachImportOpensFromItsToolsItemAndRefillsTheGroupsWhenClosed()
        Main = StartMainWindow(Root)

        ' The CSV import runs for real: it makes its group and closes itself from its worker.
        Main.Tools1_1.PerformClick()
        Dim csv As frmImportCSV = Open(Of frmImportCSV)()
        Dim file As String = Path.Combine(Root, "pcs.csv")
        IO.File.WriteAllText(file, "pc-csv,127.0.0.1" & vbCrLf)
        csv.txtFileName.Text = file
        csv.cmbGroups.Text = "CSV Group"
        csv.cmdOK.PerformClick()
        Assert.True(WaitFor(Function() GroupNames().Contains("CSV Group")))

        ' The other three: a group made while the screen is open is in the tree once it closes.
        Dim importScreens As New Dictionary(Of ToolStripMenuItem, Type) From {
            {Main.Tools1_2, GetType(frmImportTSV)}, {Main.Tools1_3, GetType(frmImportAD)}, {Main.Tools1_4, GetType(frmImportWizard)}}
        For Each item As ToolStripMenuItem In importScreens.Keys
            Main.GroupsTree.SelectedNode = Main.GroupsTree.Nodes(0).Nodes(0)
            item.PerformClick()
            Dim screen As Form = Nothing
            WaitFor(Function()
                        screen = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType() Is importScreens(item))
                        Return screen IsNot Nothing
                    End Function)
            Assert.NotNull(screen)
            Dim group As String = "After " & item.Name
            GroupSettings.AddGroup(group)
            Assert.DoesNotContain(group, GroupNames())
            screen.Close()
            Assert.True(WaitFor(Function() GroupNames().Contains(group)), item.Name)
        Next
    End Sub

    <Fact>
    Public Sub OneScaleStaysCheckedAndASearchResultsConnectReachesTheViewer()
        Main = StartMainWindow(Root)
        gComputer.AddNewComputer("srchost", "Default Group", "127.0.0.1")
        gComputer.UseIP("srchost", "Default Group") = True
        Main.cmdRefresh.PerformClick()

        Main.mnu12.PerformClick()
        Main.mnu13.PerformClick()
        Assert.Equal({False, False, True, False}, {Main.mnu11.Checked, Main.mnu12.Checked, Main.mnu13.Checked, Main.mnu14.Checked})

        Main.Tools2.PerformClick()
        Dim results As frmSearchResults = Open(Of frmSearchResults)()
        results.txtSearch.Text = "srchost"
        results.cmdSearch.PerformClick()
        ' A second search shows its results in place of the first's.
        results.cmdSearch.PerformClick()
        Assert.Equal(1, results.lstResults.Items.Count)
        results.lstResults.Items(0).Selected = True
        results.cmdConnect.PerformClick()

        ' Go to: the computer is selected in its group; Connect: the viewer runs at scale 1:3.
        Assert.Equal("srchost", Main.lstClients.SelectedItems(0).Text, ignoreCase:=True)
        Assert.True(WaitFor(Function() LogText(ToolsLog).Contains("ServerScale")))
        Dim log As String = LogText(ToolsLog)
        Assert.Contains("host=127.0.0.1", log)
        Assert.Contains("ServerScale=3", log)
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowSavesItsSizeAndListAndStopsTheBackgroundScan()
        Dim settingsFile As String = Path.Combine(Root, "data", Environment.MachineName & "-" & Environment.UserName & "-settings.xml")
        Dim before As New VNCScanSettings.clsProgramSettings(settingsFile)
        before.BackgroundScan = "True"
        Main = StartMainWindow(Root)
        Dim scanTimer As Timers.Timer = CType(Field("tmScan"), Timers.Timer)
        Assert.True(scanTimer.Enabled)

        Main.WindowState = FormWindowState.Normal
        Main.Size = New Size(900, 650)
        Application.DoEvents()
        Dim size As Size = Main.Size
        Dim listFile As String = Path.Combine(Application.StartupPath, "ListViewSettings.config")
        IO.File.Delete(listFile)
        Main.Close()

        Assert.True(IO.File.Exists(listFile))
        Assert.False(scanTimer.Enabled)
        Assert.False(CType(Field("RefreshTimer"), Timers.Timer).Enabled)
        Dim scanner As Threading.Thread = CType(Field("BackgroundScannerThread"), Threading.Thread)
        Assert.True(scanner Is Nothing OrElse WaitFor(Function() Not scanner.IsAlive))
        Dim after As New VNCScanSettings.clsProgramSettings(settingsFile)
        Assert.Equal(size.Height, after.Window_Height)
        Assert.Equal(size.Width, after.Window_Width)
    End Sub

    <Fact>
    Public Sub EachScreenJoinedHereOpensFromItsItem()
        Main = StartMainWindow(Root)
        PS.DisableServiceAccountPrompt = True
        SelectNewComputer(Main, "pc-screens")
        Dim items As New Dictionary(Of ToolStripMenuItem, Type) From {
            {Main.Tools7, GetType(frmCompanyManager)}, {Main.Tools8, GetType(frmAuth)}, {Main.Tools11, GetType(frmLogViewer)},
            {Main.Help1, GetType(frmRegister)}, {Main.Clients1_6, GetType(frmVNCPasswordWizard)}, {Main.Clients1_7, GetType(frmDiags)},
            {Main.Clients2_8, GetType(frmRenameComputer)}}
        For Each item As ToolStripMenuItem In items.Keys
            item.PerformClick()
            Assert.True(WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType() Is items(item) AndAlso f.Visible)), item.Name)
        Next
        ' With no computer chosen, the password wizards say so and close.
        Main.lstClients.SelectedItems.Clear()
        Dim wizards As Func(Of Integer) = Function() Application.OpenForms.Cast(Of Form).Count(Function(f) TypeOf f Is frmVNCPasswordWizard OrElse TypeOf f Is frmWindowsPasswordWizard)
        Dim before As Integer = wizards()
        Using AnswerMessageBoxes(Sub(m) m.Close())
            Main.Clients1_6.PerformClick()
            Main.Clients2_6.PerformClick()
            Assert.True(WaitFor(Function() wizards() = before))
        End Using
    End Sub

    <Fact>
    Public Sub ComputerPropertiesAddsAMaintenanceEntryAndPrintsTheLog()
        Main = StartMainWindow(Root)
        Main.GroupsTree.SelectedNode = Main.GroupsTree.Nodes(0).Nodes(0)
        Main.Groups5.PerformClick()
        Dim props As frmComputerProperties = Open(Of frmComputerProperties)()

        ' The maintenance page is chosen first, as a user does, so its buttons can be clicked.
        Dim page As Control = props.cmdNewEntry.Parent
        While Not TypeOf page Is TabPage
            page = page.Parent
        End While
        props.TabControlEX1.SelectedTab = CType(page, TabPage)
        props.cmdNewEntry.PerformClick()
        Dim entry As frmNewEntry = Open(Of frmNewEntry)()
        entry.txtSubject.Text = "Fan replaced"
        entry.cmdOK.PerformClick()
        Assert.True(WaitFor(Function() props.lstMaintLogs.Items.Count = 1))

        props.cmdPrintList.PerformClick()
        Assert.Contains("Fan replaced", IO.File.ReadAllText(Path.Combine(Application.StartupPath, "report.txt")))
        Assert.True(WaitFor(Function() LogText(ToolsLog).Contains("report.txt")))
        Assert.Contains("notepad", LogText(ToolsLog))

        props.lstMaintLogs.Items(0).Selected = True
        props.cmdDeleteEntry.PerformClick()
        Assert.Empty(props.lstMaintLogs.Items)
    End Sub

End Class
