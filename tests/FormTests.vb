Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports EldaRix
Imports Xunit

''' <summary>
''' The program's forms, one test a job: each form opened as its caller opens it,
''' driven as a user drives it (text typed, buttons clicked, modal dialogs answered by a timer),
''' and what it did read back from the program's stores, the tools log or the files it wrote.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly Root As String

    Public Sub New()
        Root = NewSettingsRoot()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub

    ' ---- Groups, scanning and the computer list ----

    <Fact>
    Public Sub GroupCreatedAndEditedKeepsWhatWasTyped()
        ' File > New management group.
        Dim f As New frmGroupProperties
        f.Show()
        f.txtGroupName.Text = "Lab"
        f.txtStartIP.Text = "127.0.0.1"
        f.txtEndIP.Text = "127.0.0.1"
        f.txtPortNum.Text = "5901"
        f.TabControl1.SelectedTab = f.tpCredentials
        f.txtPassword.Text = "vncpw"
        f.txtWinUserName.Text = "admin"
        f.txtWinPassword.Text = "s3cret"
        f.TabControl1.SelectedTab = f.tpBackground
        f.chkbgVNC.Checked = True
        f.cmdOK.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.Equal("5901", GroupSettings.PortNum("Lab"))
        Assert.Equal("vncpw", Decrypt(GroupSettings.Password("Lab"), "vncscan"))
        Assert.Equal("s3cret", Decrypt(GroupSettings.WindowsPassword("Lab"), "admin"))

        ' Group properties: the saved values are shown, then the group is renamed and its port changed.
        Dim e As New frmGroupProperties
        e.EditGroup("Lab", False)
        e.Show()
        Assert.Equal("5901", e.txtPortNum.Text)
        Assert.Equal("vncpw", e.txtPassword.Text)
        Assert.True(e.chkbgVNC.Checked)
        e.txtGroupName.Text = "Lab2"
        e.txtPortNum.Text = "5902"
        e.cmdOK.PerformClick()
        Assert.False(GroupSettings.GroupExists("Lab"))
        Assert.Equal("5902", GroupSettings.PortNum("Lab2"))
        Assert.Equal("127.0.0.1", GroupSettings.EndIP("Lab2"))
        Assert.Equal("admin", GroupSettings.WindowsUserName("Lab2"))
        Assert.Equal("True", GroupSettings.bgVNC("Lab2"))
    End Sub

    <Fact>
    Public Sub ScanReportsVncListenerAndSkipsIgnoredHost()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Try
            GroupSettings.AddGroup("Office")
            GroupSettings.PortNum("Office") = CStr(CType(listener.LocalEndpoint, IPEndPoint).Port)
            gComputer.AddNewComputer("PC-01", "Office", "127.0.0.1")
            gComputer.AddNewComputer("PC-02", "Office", "127.0.0.1")
            ' The managed list's "ignore" menu hands the chosen host to the ignore list.
            Dim ignore As New frmIgnoreList("Office")
            ignore.AddComputers(New String() {"PC-02"})
            ignore.Dispose()

            ' As frmMain.StartScan scans a group of named computers at their stored addresses.
            Dim reported As New List(Of String)
            Dim completed As String = ""
            Dim scan As New frmScanning(GroupSettings.GetComputerNames_AL("Office"), "Office")
            AddHandler scan.BgUpdate, Sub(g, host, vnc, rdp, ping, c) reported.Add(host & " vnc=" & vnc)
            AddHandler scan.Completed, Sub(g) completed = g
            scan.ShouldUseIP = True
            scan.Start()
            scan.Visible = True
            Assert.True(WaitFor(Function() completed <> ""))
            Assert.Equal("Office", completed)
            Assert.Equal({"PC-01 vnc=True"}, reported.ToArray())
            Assert.True(gComputer.FoundVNC("PC-01", "Office"))
            Assert.True(gComputer.Online("PC-01", "Office"))
            Assert.Equal("", gComputer.LastPolled("PC-02", "Office"))
        Finally
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub CommentReachesTheChosenComputers()
        ' The computer menu's "Set computer comment" in the running main window, on two of three
        ' computers of the list.
        Dim main As frmMain = StartMainWindow(Path.Combine(Root, "main"))
        Try
            SelectNewComputer(main, "PC-02")
            SelectNewComputer(main, "PC-01", "PC-03")
            Using Answer(Of frmComment)(Sub(d)
                                            d.txtComment.Text = "Printer room"
                                            d.cmdOK.PerformClick()
                                        End Sub)
                main.SetComputerCommentToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal("Printer room", gComputer.Comments("PC-01", "Default Group"))
            Assert.Equal("", gComputer.Comments("PC-02", "Default Group"))
            Assert.Equal("Printer room", gComputer.Comments("PC-03", "Default Group"))
        Finally
            CloseMainWindow(main)
        End Try
    End Sub

    <Fact>
    Public Sub MacLookupStoresWhatTheNeighbourTableGives()
        ' An address the neighbour table holds now, if any; else 127.0.0.1, which it never holds.
        Dim ip As String = "127.0.0.1"
        Dim expected As String = "not found"
        For Each line As String In File.ReadAllLines("/proc/net/arp").Skip(1)
            Dim c() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If c.Length >= 4 AndAlso c(2) <> "0x0" AndAlso c(3) <> "00:00:00:00:00:00" Then
                ip = c(0)
                expected = c(3).ToUpper().Replace(":", "-")
                Exit For
            End If
        Next
        GroupSettings.AddGroup("Office")
        gComputer.AddNewComputer("PC-01", "Office", ip)
        ' frmMain's "Update MAC addresses": shown, then Go.
        Dim f As New frmResolveMACAddresses(New ArrayList From {"PC-01"}, "Office")
        f.Show()
        f.Go()
        Assert.Equal(expected, f.lstMacs.Items(0).SubItems(2).Text)
        Assert.Equal(If(expected = "not found", "", expected), gComputer.Mac("PC-01", "Office"))
    End Sub

    <Fact>
    Public Sub UserSearchFindsTheComputerWhoseLastUserMatches()
        GroupSettings.AddGroup("Office")
        gComputer.AddNewComputer("PC-01", "Office", "127.0.0.1")
        gComputer.AddNewComputer("PC-02", "Office", "127.0.0.1")
        gComputer.LastUser("PC-01", "Office") = "ACME\jdoe"
        gComputer.LastUser("PC-02", "Office") = "ACME\asmith"
        Dim f As New frmSearchingForUser
        f.Show()
        f.txtUserName.Text = "JDoe"
        f.cmdSearch.PerformClick()
        Assert.True(WaitFor(Function() f.lblStatus.Text.EndsWith("found.")), f.lblStatus.Text)
        Assert.Equal({"PC-01 127.0.0.1 Office"}, f.lstResults.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())
    End Sub

    <Fact>
    Public Sub NewADGroupIsCreatedWithItsPath()
        Dim d As New dlgNewADGroup
        d.Show()
        d.txtGroupName.Text = "Sales"
        d.txtADPath.Text = "LDAP://OU=Sales,DC=example,DC=com"
        d.OK_Button.PerformClick()
        Assert.Equal(DialogResult.OK, d.DialogResult)
        Assert.True(GroupSettings.GroupExists("Sales"))
        Assert.Equal("OU=Sales,DC=example,DC=com", GroupSettings.SyncADPath("Sales"))
        Assert.True(GroupSettings.UseAD("Sales"))
    End Sub

    ' ---- Ping, logs, users, commands, passwords and wizards ----

    <Fact>
    Public Sub PingRaisesTheConnectAskedForWhenTheHostAnswers()
        ' As frmMain opens it for the reboot wizard: shown, "when the host answers" ticked, started.
        Dim f As New frmPing("127.0.0.1", "PC-01", "Office")
        Dim asked As String = ""
        AddHandler f.ConnectRDP, Sub(h, g) asked = "RDP " & h & " " & g
        AddHandler f.ConnectVNC, Sub(h, g) asked = "VNC " & h & " " & g
        f.Show()
        f.RunCommandOnUp = True
        f.cmbAction.SelectedItem = "Connect with Remote Desktop"
        f.Start()
        Assert.True(WaitFor(Function() asked <> ""), String.Join(vbLf, f.lstReplies.Items.Cast(Of String)()))
        f.Close()
        Assert.Equal("RDP PC-01 Office", asked)
    End Sub

    <Fact>
    Public Sub MaintenanceEntryAddedThenEditedIsInTheLog()
        Dim log As clsMaintLog = MaintLog
        Dim f As New frmNewEntry("PC-01", "Office")
        f.Show()
        f.txtSubject.Text = "New disk"
        f.txtData.Text = "Replaced the disk"
        f.cmdOK.PerformClick()
        Dim added As clsMaintLog.MaintLog = log.GetLogs("PC-01", "Office").Single()
        Assert.Equal("New disk", added.Subject)

        ' frmComputerProperties opens the listed entry by its ID.
        Dim e As New frmNewEntry("PC-01", "Office")
        e.EditEntry(added.ID)
        e.Show()
        Assert.Equal("Replaced the disk", e.txtData.Text)
        e.txtSubject.Text = "New disk and fan"
        e.cmdOK.PerformClick()
        Dim edited As clsMaintLog.MaintLog = log.GetLogs("PC-01", "Office").Single()
        Assert.Equal("New disk and fan", edited.Subject)
        Assert.Equal("Replaced the disk", edited.Data)
    End Sub

    <Fact>
    Public Sub CompanyUserSavedIsReadBack()
        ' frmCompanyInfo's Add: a new user of the company.
        Dim f As New frmUserProperties
        f.SetCompany("Acme")
        f.Show()
        f.txtUserName.Text = "jdoe"
        f.txtFirstName.Text = "Jane"
        f.txtEmail.Text = "jdoe@example.com"
        f.txtNotes.Text = "Night shift"
        f.cmdOK.PerformClick()
        ' Its Properties button opens the listed user.
        Dim again As New frmUserProperties
        again.LoadUser("jdoe", "Acme")
        Assert.Equal({"Jane", "jdoe@example.com", "Night shift", "Acme"}, {again.txtFirstName.Text, again.txtEmail.Text, again.txtNotes.Text, again.txtCompany.Text})
        again.Dispose()
    End Sub

    <Fact>
    Public Sub CommandEditedComesBackWithItsFourValues()
        Call New VNCScanSettings.CustomCommands().AddCommand("ping %host%", "Ping it", "Net", True)
        Dim f As New frmAddCommand
        f.Show()
        f.lstCommands.Items(0).Selected = True
        Dim shown As String = ""
        Using Answer(Of dlgNewCommand)(Sub(d)
                                           shown = String.Join("|", d.txtName.Text, d.txtCommand.Text, d.chkKeepOpen.Checked, d.txtSubfolder.Text)
                                           d.txtCommand.Text = "ping -n 2 %host%"
                                           d.OK_Button.PerformClick()
                                       End Sub)
            f.EditToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("Ping it|ping %host%|True|Net", shown)
        Dim cc As New clsXML.Settings("Commands", GetCommandsPath())
        Assert.Equal("ping -n 2 %host%", cc.GetSettingStr("Ping it", "Command", ""))
        Assert.Equal("Net", cc.GetSettingStr("Ping it", "Folder", ""))
        Assert.Equal("True", cc.GetSettingStr("Ping it", "commandwindowopen", ""))
        Assert.Equal({"Ping it ping -n 2 %host%"}, f.lstCommands.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray())
        ' A renamed command is listed once, under its new name.
        f.lstCommands.Items(0).Selected = True
        Using Answer(Of dlgNewCommand)(Sub(d)
                                           d.txtName.Text = "Ping twice"
                                           d.OK_Button.PerformClick()
                                       End Sub)
            f.EditToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"Ping twice ping -n 2 %host%"}, f.lstCommands.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray())
    End Sub

    <Fact>
    Public Sub EncryptedTextDecryptsWithTheProgramsKey()
        Dim f As New frmencrypt
        f.Show()
        f.txtText.Text = "s3cret"
        f.txtKey.Text = "admin"
        f.cmdEncrypt.PerformClick()
        Assert.NotEqual("", f.txtResult.Text)
        Assert.NotEqual("s3cret", f.txtResult.Text)
        Assert.Equal("s3cret", Decrypt(f.txtResult.Text, "admin"))
    End Sub

    <Fact>
    Public Sub ServiceAccountLandsInProgramSettings()
        Dim f As New frmServiceAccount
        f.Show()
        f.txtUserName.Text = "CORP\svc"
        f.txtPassword.Text = "pw1"
        f.txtConfirm.Text = "pw1"
        f.cmdOK.PerformClick()
        Assert.Equal("CORP\svc", PS.WindowsUserName)
        Assert.Equal("pw1", Decrypt(PS.WindowsPassword, "CORP\svc"))
    End Sub

    <Fact>
    Public Sub WizardPasswordsLandInProgramSettings()
        Dim f As New frmWizard
        f.Show()
        f.optMSLogon.Checked = True
        f.txtMSName.Text = "vncadmin"
        f.txtMSPassword.Text = "pw2"
        f.cmdNext.PerformClick()
        f.txtWinUser.Text = "CORP\admin"
        f.txtWinPassword.Text = "pw3"
        f.txtWinConfirm.Text = "pw3"
        f.cmdNext.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(PS.UseWindowsLogon)
        Assert.Equal("vncadmin", PS.msLoginName)
        Assert.Equal("pw2", Decrypt(PS.msLoginPassword, "vncadmin"))
        Assert.Equal("CORP\admin", PS.WindowsUserName)
        Assert.Equal("pw3", Decrypt(PS.WindowsPassword, "CORP\admin"))
    End Sub

    <Fact>
    Public Sub ImportWizardBringsTheFilesComputersIntoAGroup()
        ' An older install's XML data folder: groups.xml and, beside it, the group's computers.
        Dim old As String = Path.Combine(Root, "old")
        Directory.CreateDirectory(old)
        File.WriteAllText(Path.Combine(old, "groups.xml"), "<ApplicationSettings><Section Name=""Lab""><Key Name=""PortNum"" Value=""5901""/></Section></ApplicationSettings>")
        File.WriteAllText(Path.Combine(old, "Lab.xml"), "<ApplicationSettings><Section Name=""PC-07""><Key Name=""IPAddress"" Value=""127.0.0.1""/><Key Name=""Comments"" Value=""Lab bench""/></Section></ApplicationSettings>")
        Dim f As New frmImportWizard
        f.Show()
        f.Activate()
        f.txtFile.Focus()
        f.txtFile.Text = Path.Combine(old, "groups.xml")
        f.lstGroups.Focus()
        Assert.Equal({"Lab"}, f.lstGroups.CheckedItems.Cast(Of String)().ToArray())
        f.cmdImport.PerformClick()
        Assert.Equal("5901", GroupSettings.PortNum("Lab"))
        Assert.Equal({"PC-07"}, GroupSettings.GetComputerNames_AL("Lab").Cast(Of String)().ToArray())
        Assert.Equal("127.0.0.1", gComputer.IPAddress("PC-07", "Lab"))
        Assert.Equal("Lab bench", gComputer.Comments("PC-07", "Lab"))
    End Sub

    ' ---- Remote administration screens and script runs ----

    <Fact>
    Public Sub ScriptRunsOnTwoComputersAndShowsEachOnesOutput()
        PS.ScriptsRoot = Root & "\jobs"
        PS.ScriptEngine = "psexec.exe"
        PS.PingFirst = False
        ' The job, saved as the script editor saves it.
        Using editor As New frmRemoteScript(False)
            editor.txtJobName.Text = "Hello"
            editor.txtScript.Text = "echo hi"
            editor.cmdSave.PerformClick()
        End Using
        Dim toolsLog As String = NewToolsLog(Root)
        ' The script is copied to each host's admin share first, which Mono maps to /<host>/C$
        ' (only root may create it); what the run makes there is removed again.
        Dim shares As String() = {"/127.0.0.1", "/localhost"}
        Dim made As String() = shares.Where(Function(s) Not Directory.Exists(s)).ToArray()
        Try
            ' As frmMain's "execute script" button lists the selected computers by address.
            Dim computers As New List(Of frmExecuteScript.ComputerNames)
            For Each c As String In {"127.0.0.1", "localhost"}
                computers.Add(New frmExecuteScript.ComputerNames With {.ComputerName = c, .GroupName = ""})
            Next
            Dim f As New frmExecuteScript(computers, "Hello")
            f.Show()
            Assert.True(WaitFor(Function() f.txtOutput.Text.Contains("All computers done.")), f.txtOutput.Text)
            Dim output As String = f.txtOutput.Text
            If output.Contains("failed") Then
                ' No admin share to copy to (not root): each run stops there, before psexec.
                Assert.Contains("127.0.0.1: copying Hello", output)
                Assert.Contains("localhost: copying Hello", output)
                Return
            End If
            Assert.True(WaitFor(Function() f.txtOutput.Text.Contains("localhost: finished")), f.txtOutput.Text)
            output = f.txtOutput.Text
            Assert.Contains("127.0.0.1: running script Hello", output)
            Assert.Contains("127.0.0.1: finished, exit code 0", output)
            Assert.Contains("localhost: running script Hello", output)
            ' The sc.exe stand-in logs each host's Remote Registry start before its run; psexec's lines are read.
            Dim lines As String() = File.ReadAllLines(toolsLog).Where(Function(l) Not l.StartsWith("sc.exe ")).ToArray()
            Assert.Equal(2, lines.Length)
            Assert.Matches("^psexec\.exe \W*127\.0\.0\.1 ", lines(0))
            Assert.Matches("^psexec\.exe \W*localhost ", lines(1))
            Assert.Equal({"finished, exit code 0", "finished, exit code 0"}, f.lstComputers.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text).ToArray())
        Finally
            For Each s As String In made
                If Directory.Exists(s) Then Directory.Delete(s, True)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ProfileChosenOpensInTheEditor()
        For Each p As String In {"Lab", "Office"}
            Directory.CreateDirectory(PS.ProfilePath & "\" & p)
            File.WriteAllText(PS.ProfilePath & "\" & p & "\flavor.txt", "UltraVNC")
        Next
        Dim f As New frmSelectProfile
        f.Show()
        Assert.Equal({"Lab", "Office"}, f.lstProfiles.Items.Cast(Of String)().OrderBy(Function(s) s).ToArray())
        f.lstProfiles.SelectedItem = "Office"
        f.cmdEdit.PerformClick()
        Dim ed As frmDeployEditor = Application.OpenForms.OfType(Of frmDeployEditor)().Single()
        Assert.Equal("Office", ed.txtProfileName.Text)
        Assert.Equal("UltraVNC", ed.cmbVNCVersion.SelectedItem)
    End Sub

End Class
