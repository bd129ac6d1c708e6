Imports System.IO
Imports EldaRix
Imports Xunit

''' <summary>
''' Jobs of the Tools and computer menus driven through the running main window
''' as a user drives them (item clicked, window filled in, saved, opened again), then what the job
''' kept read back: the script editor, the passbook, the company editor, the diagnostics window,
''' the maintenance log viewer, the snapshot.
''' </summary>
Public Class ToolsMenuTests
    Implements IDisposable

    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "eldarix-tm-" & Guid.NewGuid().ToString("N"))
    Private Main As frmMain

    Public Sub New()
        NewToolsLog(Root)
        Main = StartMainWindow(Root)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            CloseMainWindow(Main)
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub


    <Fact>
    Public Sub ScriptNotesComeBackInTheEditorAndItsAttachedFileKeepsItsBytesWhenSavedAgain()
        Dim attached As String = Path.Combine(Root, "payload.txt")
        File.WriteAllText(attached, "payload")
        Main.Tools10_1.PerformClick()
        Dim scripts As frmEditScripts = Open(Of frmEditScripts)()
        scripts.cmdAdd.PerformClick()
        Dim editor As frmRemoteScript = Open(Of frmRemoteScript)()
        editor.txtJobName.Text = "Backup"
        editor.txtScript.Text = "echo hi"
        editor.txtNotes.Text = "Nightly backup"
        editor.lstFiles.Items.Add(attached) ' as Add File lists the chosen file
        editor.cmdSaveClose.PerformClick()

        Open(Of frmEditScripts)().lstScripts.Items(0).Selected = True
        scripts.EditScriptToolStripMenuItem.PerformClick()
        editor = Open(Of frmRemoteScript)()
        Assert.Equal("Nightly backup", editor.txtNotes.Text)
        editor.cmdSaveClose.PerformClick()
        Assert.Equal("payload", File.ReadAllText(Path.Combine(Root, "jobs", "Backup", "payload.txt")))
        ' A Windows CMD Shell script first changes to the folder it is copied to, once.
        Assert.Equal({"%SYSTEMDRIVE%", "cd \temp\vncscan", "echo hi"}, File.ReadAllLines(Path.Combine(Root, "jobs", "Backup", "script.cmd")).Take(3))
        ' A script file that can't be written is reported.
        Directory.CreateDirectory(Path.Combine(Root, "jobs", "Locked", "script.cmd"))
        scripts.cmdAdd.PerformClick()
        editor = Open(Of frmRemoteScript)()
        editor.txtJobName.Text = "Locked"
        editor.txtScript.Text = "echo hi"
        Dim told As Integer = 0
        Using AnswerMessageBoxes(Sub(m)
                                     told += 1
                                     m.Close()
                                 End Sub)
            editor.cmdSaveClose.PerformClick()
        End Using
        Assert.Equal(1, told)
    End Sub

    <Fact>
    Public Sub DebugLoggingStaysOffAcrossAStart()
        Assert.False(Module1.ShouldDebug)
        Assert.False(Main.LoggingEnabledToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub PassbookListsAVncAccountAddedThroughItsItemAndCloses()
        Main.Tools8.PerformClick()
        Dim book As frmAuth = Open(Of frmAuth)()
        Using t As Timer = Answer(Of frmNewRunAs)(Sub(f)
                                                       f.txtName.Text = "Office VNC"
                                                       f.txtPassword.Text = "secret"
                                                       f.txtPassword2.Text = "secret"
                                                       f.OK_Button.PerformClick()
                                                   End Sub)
            book.AddVNCAccountToolStripMenuItem.PerformClick()
        End Using
        Assert.Contains("Office VNC", book.cmbAccounts.Items.Cast(Of String))
        Assert.Contains("Office VNC", New clsPassBook().ListAccounts("VNC").Cast(Of String))
        book.CloseToolStripMenuItem.PerformClick()
        Assert.True(book.IsDisposed)
    End Sub

    <Fact>
    Public Sub CompanyCityComesBack()
        Main.Tools7.PerformClick()
        Dim companies As frmCompanyManager = Open(Of frmCompanyManager)()
        companies.cmdNewCompany.PerformClick()
        Dim info As frmCompanyInfo = Open(Of frmCompanyInfo)()
        info.txtCompanyName.Text = "Acme"
        info.txtCity.Text = "Springfield"
        info.cmdOK.PerformClick()
        Assert.Equal("Acme", companies.cmbCompany.Text)
        companies.cmdEditCompany.PerformClick()
        info = Open(Of frmCompanyInfo)()
        Assert.Equal("Springfield", info.txtCity.Text)
        ' A user added on the users tab, the company renamed: the user stays with it.
        info.TabControl1.SelectedTab = info.TabPage3
        info.cmdAdd.PerformClick()
        Dim user As frmUserProperties = Open(Of frmUserProperties)()
        user.txtUserName.Text = "jdoe"
        user.cmdOK.PerformClick()
        info.txtCompanyName.Text = "Acme Ltd"
        info.cmdOK.PerformClick()
        Assert.Equal({"jdoe"}, New VNCScanSettings.Company("Acme Ltd").EnumerateUsers())
        ' A new company under that name is refused, and the first keeps its city.
        companies.cmdNewCompany.PerformClick()
        info = Open(Of frmCompanyInfo)()
        info.txtCompanyName.Text = "Acme Ltd"
        Using AnswerMessageBoxes(Sub(m) m.Close())
            info.cmdOK.PerformClick()
        End Using
        Assert.Equal("Springfield", New VNCScanSettings.Company("Acme Ltd").City)
    End Sub

    <Fact>
    Public Sub DiagnosticsPingTheAddressOfAComputerKeptByIPAndEndAPingThatThrowsAsAFailedCheck()
        ' A label longer than 63 characters can't be asked of a name server: it fails here.
        Dim unknown As String = New String("x"c, 70)
        SelectNewComputer(Main, unknown)
        Main.Clients1_7.PerformClick()
        Dim diags As frmDiags = Open(Of frmDiags)()
        Assert.Equal("127.0.0.1 in the Default Group", diags.lblRunningOn.Text)
        diags.cmdControl.PerformClick()
        Assert.True(WaitFor(Function() diags.cmdControl.Text = "&Start"))
        Assert.Contains("127.0.0.1 replied to the PING", diags.txtOutput.Text)
        Assert.Equal("Idle...", diags.lblStatus.Text)

        diags.CheckComputer(unknown, "Default Group")
        diags.cmdControl.PerformClick()
        Assert.True(WaitFor(Function() diags.txtOutput.Text.Contains(unknown & " PING failed")), diags.txtOutput.Text)
        Assert.True(WaitFor(Function() diags.cmdControl.Text = "&Start"))
        Assert.Equal("Idle...", diags.lblStatus.Text)
        diags.Button2.PerformClick()
        Assert.True(diags.IsDisposed)
    End Sub

    <Fact>
    Public Sub AnEntryAddedThroughTheLogViewerIsListedAndOpensWithItsSubject()
        ' Entries are keyed by the second they were made in; the viewer's entry comes in a later one.
        Dim made As String = Now.ToString
        Call New VNCScanSettings.MaintenanceLogs("PC-01").AddLog("PC-01", "Installed VNC", "")
        Assert.True(WaitFor(Function() Now.ToString <> made))
        Main.Tools11.PerformClick()
        Dim viewer As frmLogViewer = Open(Of frmLogViewer)()
        viewer.NewEntryToolStripMenuItem.PerformClick()
        Dim entry As frmNewEntry = Open(Of frmNewEntry)()
        entry.txtSubject.Text = "Replaced the disk"
        entry.cmdOK.PerformClick()
        Assert.True(WaitFor(Function() viewer.lstLogs.Items.Count = 2))
        viewer.lstLogs.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(2).Text = "Replaced the disk").Selected = True
        viewer.OpenLogEntryToolStripMenuItem.PerformClick()
        Assert.Equal("Replaced the disk", Open(Of frmNewEntry)().txtSubject.Text)
    End Sub

    <Fact>
    Public Sub SnapshotIsTakenOnlyWhereAVNCServerGreetsAndIsSaved()
        PS.DisableServiceAccountPrompt = True
        SelectNewComputer(Main, "127.0.0.1")
        Dim vnc As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        vnc.Start()
        gComputer.PortNum("127.0.0.1", "Default Group") = CStr(CType(vnc.LocalEndpoint, Net.IPEndPoint).Port)
        vnc.Stop()
        Main.cmdSnapshot.PerformClick()
        Dim snap As frmSnapShot = Open(Of frmSnapShot)()
        Assert.True(WaitFor(Function() snap.lblStatus.Text.StartsWith("Could not capture 127.0.0.1")), snap.lblStatus.Text)
        Assert.False(snap.cmdSave.Enabled)
        snap.Close()

        vnc = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        vnc.Start()
        Try
            gComputer.PortNum("127.0.0.1", "Default Group") = CStr(CType(vnc.LocalEndpoint, Net.IPEndPoint).Port)
            Threading.Tasks.Task.Run(Sub()
                                         Using c As Net.Sockets.TcpClient = vnc.AcceptTcpClient()
                                             c.GetStream().Write(Text.Encoding.ASCII.GetBytes("RFB 003.008" & vbLf), 0, 12)
                                         End Using
                                     End Sub)
            Main.cmdSnapshot.PerformClick()
            snap = Open(Of frmSnapShot)()
            Assert.True(WaitFor(Function() snap.lblStatus.Text.StartsWith("Snapshot of 127.0.0.1 taken")), snap.lblStatus.Text)
            Dim file As String = Path.Combine(Root, "snap.png")
            snap.SaveSnapshot(file)
            Using saved As New Bitmap(file)
                Assert.Equal(snap.picSnapshot.Image.Size, saved.Size)
            End Using
        Finally
            vnc.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub OptionsPasswordBoxHidesItsText()
        Main.Tools9.PerformClick()
        Assert.Equal("*"c, Open(Of frmOptions)().txtPassword.PasswordChar)
    End Sub

End Class
