Imports System.IO
Imports EldaRix
Imports Xunit

''' <summary>
''' Deploying and removing VNC, one test a job, driven through the forms as a user does: the
''' profile editor, the push dialog and the remove dialog, on a fresh settings root with a push
''' folder laid out as the installed one (vnc7.cmd, common\machine.ini). The batches go to the
''' cmd.exe stand-in, which logs their lines to the tools log.
''' </summary>
Public Class DeployTests

    Private ReadOnly Root As String
    Private ReadOnly ToolsLog As String

    Public Sub New()
        Root = NewSettingsRoot()
        Dim Push As String = Path.Combine(Root, "push")
        Directory.CreateDirectory(Path.Combine(Push, "common"))
        File.WriteAllText(Path.Combine(Push, "vnc7.cmd"), "@echo off" & vbCrLf)
        File.WriteAllText(Path.Combine(Push, "common", "machine.ini"), "\registry\machine\software\orl\winvnc3\default" & vbCrLf & "    MSLogonRequired = REG_DWORD 0x00000000" & vbCrLf)
        PS.PushPath = Path.Combine(Push, "vnc7.cmd")
        PS.ScriptEngine = "psexec.exe"
        ToolsLog = NewToolsLog(Root)
    End Sub

    <Fact>
    Public Sub ProfileIsSavedAndReadBackByANewEditor()
        Dim ed As New frmDeployEditor("")
        ed.Show()
        ed.txtProfileName.Text = "Lab"
        ed.cmbVNCVersion.SelectedItem = "UltraVNC"
        ed.connections_txtAcceptPort.Text = "5901"
        ed.chkWindowsLogon.Checked = True
        ed.txtACL.Text = "allow VNCAdmins"
        ed.sharing_chkNoSharedConnections.Checked = True
        ' The authorised host is entered in frmAuthHosts, which the Add button opens and waits for.
        Using Answer(Of frmAuthHosts)(Sub(f)
                                          f.ipAddress.SetIP("127.0.0.1")
                                          f.cmdOK.PerformClick()
                                      End Sub)
            ed.Tabs.SelectedTab = ed.tbConnectionSecurity
            ed.connections_cmdAdd.PerformClick()
        End Using
        ed.Tabs.SelectedTab = ed.tbCustoms
        ed.cmbAddKey.Text = "ConnectPriority"
        ed.cmbRegType.SelectedItem = "REG_DWORD"
        ed.txtValue.Text = "2"
        ed.cmdAddCustom.PerformClick()
        ed.CmdSave.PerformClick()
        Assert.True(ed.IsDisposed)

        Dim reg As String = File.ReadAllText(Path.Combine(Root, "Profiles", "Lab", "Lab.reg"))
        Assert.Contains("""PortNumber""=dword:170D", reg)
        Assert.Contains("""AuthHosts""=""+127.0.0.1/255.255.255.255""", reg)
        Assert.Contains("""MSLogonRequired""=dword:1", reg)
        Assert.Contains("""ConnectPriority""=dword:2", reg)

        Dim again As New frmDeployEditor("Lab")
        Assert.Equal("UltraVNC", again.cmbVNCVersion.SelectedItem)
        Assert.Equal("5901", again.connections_txtAcceptPort.Text)
        Assert.True(again.chkWindowsLogon.Checked)
        Assert.Equal("allow VNCAdmins", again.txtACL.Text)
        Assert.True(again.sharing_chkNoSharedConnections.Checked)
        Assert.Equal({"+127.0.0.1/255.255.255.255"}, again.Connections_lstAuthHosts.Items.Cast(Of String)().ToArray())
        Assert.Equal("ConnectPriority REG_DWORD 2", String.Join(" ", again.lstCustom.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)))
        again.Dispose()

        ' Another flavor stages its settings in the registry: the last import script takes both
        ' the pushvnc4 and the pushvnc5 copies.
        Dim tight As New frmDeployEditor("")
        tight.Show()
        tight.txtProfileName.Text = "Tight"
        tight.cmbVNCVersion.SelectedItem = "TightVNC"
        Using AnswerMessageBoxes(Sub(m) m.Close())
            tight.CmdSave.PerformClick()
        End Using
        Assert.Contains("tmp5.reg", File.ReadAllText(Path.Combine(FileIO.SpecialDirectories.Temp, "vncscan.cmd")))
    End Sub

    <Fact>
    Public Sub PushRunsTheDeployBatchForTheHostAndLogsTheInstall()
        Dim ed As New frmDeployEditor("")
        ed.Show()
        ed.txtProfileName.Text = "Lab"
        ed.CmdSave.PerformClick()
        GroupSettings.AddGroup("Office")
        gComputer.AddNewComputer("PC-01", "Office", "127.0.0.1")

        Dim f As New frmDeployVNC(New ArrayList From {"127.0.0.1"}, "", "Office", New ArrayList From {"Office"})
        f.Show()
        f.txtUserName.Text = "admin"
        f.txtpPassword.Text = "secret"
        f.chkAddComputers.Checked = True
        f.cmdPush.PerformClick()
        WaitFor(Function() f.IsDisposed)

        ' The push batch ran through the command interpreter for the host. Here the host shows no
        ' Windows file sharing, so the batch stops before psexec (see README).
        Dim log As String = LogText(ToolsLog)
        Assert.Matches("cmd\.exe /c .*push\.\d+\.cmd", log)
        Assert.Contains("Windows on 127.0.0.1", log)
        Dim entry = MaintLog.GetLogs("PC-01", "Office").Single()
        Assert.Equal("VNC Installed", entry.Subject)
        Assert.Contains("Profile: Lab", entry.Data)
        ' A profile without machine.ini (its push folder had no common\machine.ini) still adds the
        ' computer, with the cross-thread checks on, as under a debugger.
        File.Delete(PS.ProfilePath & "\Lab\machine.ini")
        f = New frmDeployVNC(New ArrayList From {"127.0.0.1"}, "", "Office", New ArrayList From {"Office"})
        f.Show()
        f.txtUserName.Text = "admin"
        f.txtpPassword.Text = "secret"
        f.chkAddComputers.Checked = True
        Dim checks As Boolean = Control.CheckForIllegalCrossThreadCalls
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            f.cmdPush.PerformClick()
            Assert.True(WaitFor(Function() f.IsDisposed))
        Finally
            Control.CheckForIllegalCrossThreadCalls = checks
        End Try
        Assert.Equal(2, MaintLog.GetLogs("PC-01", "Office").Count)
        For Each o In Application.OpenForms.OfType(Of frmOutput)().ToList()
            o.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub RemoveRunsTheUninstallBatchForTheHost()
        Dim f As New frmRemove
        f.SetComputers({"127.0.0.1"})
        f.Show()
        f.Button1.PerformClick()
        WaitFor(Function() LogText(ToolsLog).Contains("/remove"))

        Dim log As String = LogText(ToolsLog)
        Assert.Contains("psexec.exe"" \\127.0.0.1 c:\temp\remove.cmd", log)
        Assert.Contains("vnc7.cmd"" 127.0.0.1 /remove", log)
    End Sub

End Class
