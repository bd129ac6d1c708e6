' Handles the main window's troubleshooting and tools actions. It clears saved VNC or Windows
' credentials at three levels: the global PS values, each group, and each computer in each group.
' It also toggles debug logging through a marker file, opens today's log, and launches external
' clients: the VNC viewer, the system RDP client, and putty.exe from the startup folder for SSH or
' telnet. Other handlers open helper forms for computers selected in lstClients, taking the item
' text as the host name and the second column as the address. Tab handlers keep RightTab and
' LastTabs in step and call SaveTabs around closing, and the settings root is read from the
' current user's registry.
Imports SelrolioNetworking.TCP
Imports System.Security.Cryptography
Imports RDPNew
Imports System.Text.RegularExpressions
Imports System.IO
Imports PureComponents.ActionSet.States
Imports PureComponents.ActionSet.Elements
Imports PureComponents.ActionSet.Dependencies.Formsgenerating
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Clearing only starts if the user answers Yes. It then runs in three passes: the global PS
    ''' fields, then per-group fields for each name from PS.GetGroupsSimpleAL, then per-computer
    ''' fields for each name from GroupSettings.GetComputerNames_AL of that group.
    ''' </summary>
    Private Sub ClearVNCPasswordsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearVNCPasswordsToolStripMenuItem.Click
        Dim vRes As MsgBoxResult
        vRes = MsgBox("Are you sure that you would like to clear the saved VNC passwords?", MsgBoxStyle.YesNo, "Clear saved VNC passwords?")
        If vRes = MsgBoxResult.Yes Then
            DW("Clearing all saved VNC passwords")
            PS.Password = ""
            PS.msLoginName = ""
            PS.msLoginPassword = ""
            PS.UseWindowsLogon = False
            DW("PS Cleared")
            Dim i As Integer
            Dim sGroups As New ArrayList
            sGroups = PS.GetGroupsSimpleAL
            Dim cGroup As String = ""
            Try
                ' The outer Try covers the whole group loop, so an exception at group level stops
                ' all remaining groups. The inner Try only covers one group's computers, so a
                ' failure there skips the rest of that group but moves on to the next group.
                For i = 0 To sGroups.Count - 1
                    cGroup = sGroups(i)
                    ' Blank group names get no clearing at either group or computer level.
                    If cGroup <> "" Then
                        GroupSettings.Password(cGroup) = ""
                        GroupSettings.msLoginName(cGroup) = ""
                        GroupSettings.msLoginPassword(cGroup) = ""
                        GroupSettings.UseWindowsLogon(cGroup) = False
                        DW(cGroup & " Cleared")
                        ' Now lets clean out any passwords in each of the computers within
                        Dim ii As Integer
                        Dim cName As String = "" 'current computer name
                        Dim sComputers As New ArrayList
                        sComputers = GroupSettings.GetComputerNames_AL(cGroup)  'group based version as of 2016.1.15
                        Try
                            For ii = 0 To sComputers.Count - 1
                                cName = sComputers(ii)
                                ' Computer settings are addressed by name plus group, so a
                                ' computer listed in two groups is cleared separately in each.
                                gComputer.Password(cName, cGroup) = ""
                                gComputer.msLoginName(cName, cGroup) = ""
                                gComputer.msLoginPassword(cName, cGroup) = ""
                                gComputer.UseMSAuth(cName, cGroup) = False
                                DW(cName & " Cleared in group " & cGroup)
                            Next
                        Catch ex As Exception
                            DW(ex.ToString)
                        End Try
                    End If
                Next
            Catch ex As Exception
                DW(ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' This is the same three-level walk as the VNC handler above, but it only blanks the Windows
    ''' user name and password. The VNC password, MS login fields and logon flags are left
    ''' unchanged.
    ''' </summary>
    Private Sub ClearWindowsPasswordsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearWindowsPasswordsToolStripMenuItem.Click
        Dim vRes As MsgBoxResult
        vRes = MsgBox("Are you sure that you would like to clear the saved Windows passwords?", MsgBoxStyle.YesNo, "Clear saved Windows passwords?")
        If vRes = MsgBoxResult.Yes Then
            DW("Clearing all saved Windows passwords")
            PS.WindowsPassword = ""
            PS.WindowsUserName = ""
            DW("PS Cleared")
            Dim i As Integer
            Dim sGroups As New ArrayList
            sGroups = PS.GetGroupsSimpleAL
            Dim cGroup As String = ""
            Try
                For i = 0 To sGroups.Count - 1
                    cGroup = sGroups(i)
                    If cGroup <> "" Then
                        GroupSettings.WindowsPassword(cGroup) = ""
                        GroupSettings.WindowsUserName(cGroup) = ""
                        DW(cGroup & " Cleared")
                        ' Now lets clean out any passwords in each of the computers within
                        Dim ii As Integer
                        Dim cName As String = "" 'current computer name
                        Dim sComputers As New ArrayList
                        sComputers = GroupSettings.GetComputerNames_AL(cGroup)
                        Try
                            For ii = 0 To sComputers.Count - 1
                                cName = sComputers(ii)
                                gComputer.WindowsPassword(cName, cGroup) = ""
                                gComputer.WindowsUserName(cName, cGroup) = ""
                                DW(cName & " Cleared in group " & cGroup)
                            Next
                        Catch ex As Exception
                            DW(ex.ToString)
                        End Try
                    End If
                Next
            Catch ex As Exception
                DW(ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The file data\debug.true under SettingsRoot holds the logging state: if the file exists,
    ''' logging is on. Each click flips it, deleting an existing file and clearing ShouldDebug, or
    ''' creating a missing file and setting ShouldDebug. The menu check mark is then taken from
    ''' ShouldDebug, so it follows the flag rather than the file.
    ''' </summary>
    Private Sub LoggingEnabledToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoggingEnabledToolStripMenuItem.Click
        'Enable debug logging
        Dim bDoStart As Boolean = True
        Dim sLogFileEnabled As String = ""
        Dim bLogFileEnabled As Boolean
        sLogFileEnabled = SettingsRoot & "\data\debug.true"
        bLogFileEnabled = IO.File.Exists(sLogFileEnabled)
        If bLogFileEnabled Then
            ' bDoStart is always True, so this test passes whenever the marker file exists.
            If bLogFileEnabled = bDoStart Then
                'Turn off debugging
                DW("Disabling Debugging per user request")
                Try
                    IO.File.Delete(sLogFileEnabled)
                Catch ex As Exception
                    DW("Error deleting " & sLogFileEnabled & " " & ex.ToString)
                End Try
                ' ShouldDebug is set False even when the delete failed, so the marker file can
                ' remain while logging is off for this session.
                ShouldDebug = False
            End If

        Else
            'Turn on debugging
            ShouldDebug = True
            DW("Debugging enabled per user request")
            Try
                ' File.Create returns an open stream, and Close releases the handle so the empty
                ' marker file is not held open.
                IO.File.Create(sLogFileEnabled).Close()
            Catch ex As Exception
                MsgBox("Error creating " & sLogFileEnabled & " " & ex.ToString)
            End Try
        End If
        LoggingEnabledToolStripMenuItem.Checked = ShouldDebug
    End Sub
    Private Sub ViewDebugLogToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewDebugLogToolStripMenuItem.Click
        ' The name is built from the machine name and today's date without zero padding. For
        ' example, machine PC1 in month 3 on day 5 gives SettingsRoot\data\PC1.log.<year>.3.5.log.
        ' Only today's file can be opened, and both a missing file and a failed notepad start do
        ' nothing.
        Dim sDebugLog As String = SettingsRoot & "\data\" & System.Environment.MachineName.ToString & ".log." & Now.Year & "." & Now.Month & "." & Now.Day & ".log"
        If IO.File.Exists(sDebugLog) Then
            Try
                DW("Viewing " & sDebugLog)
                System.Diagnostics.Process.Start("notepad.exe", sDebugLog)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Collects the host names (item Text) of selected rows whose second column passes IsRealIP,
    ''' dropping rows without such an address. If any remain, a frmScanning for them in
    ''' SelectedGroup is created, started and shown; otherwise nothing opens.
    ''' </summary>
    Private Sub RescanSelectedComputers()
        Dim iIs As New ArrayList
        If lstClients.SelectedItems.Count > 0 Then
            Dim i As Integer = 0
            For i = 0 To lstClients.SelectedItems.Count - 1
                If IsRealIP(lstClients.SelectedItems(i).SubItems(1).Text) Then
                    iIs.Add(CStr(lstClients.SelectedItems(i).Text))
                End If
            Next
        End If


        If iIs.Count > 0 Then
            ' CaughtEnding holds the text form of False and is reset before each new scan window
            ' is created.
            CaughtEnding = CStr(False)
            ScanningStatus = New frmScanning(iIs, SelectedGroup)
            ScanningStatus.Start()
            ScanningStatus.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Every selected host name is passed on with no address check, unlike RescanSelectedComputers,
    ''' and the form for SelectedGroup is shown before Go is called.
    ''' </summary>
    Private Sub UpdateMACAddressesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateMACAddressesToolStripMenuItem.Click
        'User wants to resolve a group of computers to lookup thier mac addresses
        Dim sNames As New ArrayList
        Try
            For i As Integer = 0 To lstClients.SelectedItems.Count - 1
                sNames.Add(CStr(lstClients.SelectedItems(i).Text))
            Next
        Catch ex As Exception

        End Try

        If sNames.Count > 0 Then
            Dim fRams As New frmResolveMACAddresses(sNames, SelectedGroup)
            fRams.Show()
            fRams.Go()
        End If

    End Sub
    ''' <summary>
    ''' PS.VNCPath is started as given, with no arguments. On failure the full exception text goes
    ''' to DW and the user sees only the message.
    ''' </summary>
    Private Sub btnVNC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVNC.Click
        Try
            System.Diagnostics.Process.Start(PS.VNCPath)
        Catch ex As Exception
            DW("Error starting the VNC viewer " & PS.VNCPath & " " & ex.ToString)
            MsgBox("Could not start the VNC viewer """ & PS.VNCPath & """.  The error was: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The RDP client is taken from the Windows system directory, for example
    ''' C:\Windows\System32\mstsc.exe, and opened without a target host.
    ''' </summary>
    Private Sub btnRDP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRDP.Click
        Dim sSYSPath As String
        sSYSPath = Environment.SystemDirectory
        sSYSPath += "\mstsc.exe"
        Try
            System.Diagnostics.Process.Start(sSYSPath)
        Catch ex As Exception
            DW("Error starting the RDP client " & sSYSPath & " " & ex.ToString)
            MsgBox("Could not start the RDP client """ & sSYSPath & """.  The error was: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Pinging only happens when tab index 0 is selected and at least one row is selected;
    ''' otherwise nothing happens. Only the first selected row is used: its second column gives the
    ''' address and its text gives the host name.
    ''' </summary>
    Private Sub PingComputerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PingComputerToolStripMenuItem.Click
        Dim cTab As Integer = RightTab.SelectedTabIndex
        If cTab = 0 Then
            'a computer is selected
            If lstClients.SelectedItems.Count > 0 Then
                Try
                    Dim address As String
                    address = lstClients.SelectedItems(0).SubItems(1).Text
                    ' Pinger is declared WithEvents, since its ConnectRDP, ConnectVNC and
                    ' RunCommand events are handled below. Assigning a new frmPing moves those
                    ' handlers to the new window.
                    Pinger = New frmPing(address, lstClients.SelectedItems(0).Text, SelectedGroup)
                    Pinger.Show()
                    Pinger.Start()
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Once loading has finished and PS.MinimizeToTray is set, minimizing rebuilds the tray menu,
    ''' shows the tray icon and hides the form. The log entry and ResumeLayout at the end run on
    ''' every size change, including while StillLoading is True.
    ''' </summary>
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        If StillLoading = False Then
            Me.SplitContainer2.SuspendLayout()

            Try
                If PS.MinimizeToTray = True Then
                    If Me.WindowState = FormWindowState.Minimized Then
                        'clear out the context menu
                        TrayMenu.MenuItems.Clear()
                        ' now add the existing context menu
                        TrayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Task1, Task2, MenuItem18, Task4, MenuItem21, Task3})
                        'add the group menus
                        FillScangroupsMenu()
                        FillclientsMenus()
                        'Show the icon
                        Me.TrayIcon.Visible = True
                        'hide the window 
                        Me.Visible = False
                    End If
                End If
            Catch

            End Try
        End If
        ' Height is written before width, so a 600-high, 800-wide window logs "600x800".
        LiveLog.WriteEntry("Resizing main form to " & CStr(Me.Height) & "x" & CStr(Me.Width))
        Me.SplitContainer2.ResumeLayout(CBool(True))
    End Sub
    Private Sub Groups7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Groups7.Click
        Dim mSUF As New frmSearchingForUser
        mSUF.Show()
    End Sub
    Private Sub SSHToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SSHToolStripMenuItem.Click
        ConnectToSSH()
    End Sub
    Private Sub ConnectToSSH()

        Dim strProgramToRun As String = Application.StartupPath & "\putty.exe"
        ' Open the command line with putty, selecting the console window style
        Dim aAL As New ArrayList
        aAL = SelectedComputers(CBool(False))
        Try
            Dim computer As lComputer
            ' With no selection, aAL(0) raises an out-of-range exception, which the empty Catch
            ' ignores, so nothing is launched.
            computer = aAL(0)
            If computer.Address <> "" Then
                strProgramToRun = strProgramToRun & " " & computer.Address
                LiveLog.WriteEntry("Connecting SSH to " & computer.Address)

                Dim iOID As Integer
                ' Wait is False, so Shell returns the new process ID at once and the UI does not
                ' block.
                iOID = Shell(strProgramToRun, AppWinStyle.NormalFocus, False)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Uses the string array from GetSelectedComputers and appends -telnet. For example, host srv1
    ''' gives "&lt;startup&gt;\putty.exe srv1 -telnet".
    ''' </summary>
    Private Sub ConnecttoTelnet()
        Try
            Dim sels As String() = Me.GetSelectedComputers(False)
            Try
                LiveLog.WriteEntry("Connecting telnet to " & sels(0))

                Dim iOID As Integer
                Dim tCommand As String = Application.StartupPath & "\putty.exe " & sels(0) & " -telnet"
                ' The -1 timeout only matters when Wait is True, so here Shell returns
                ' immediately.
                iOID = Shell(tCommand, AppWinStyle.NormalFocus, False, -1)
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try

    End Sub
    Private Sub VNCDeploymentToolToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VNCDeploymentToolToolStripMenuItem.Click
        Dim mDB As New frmSelectProfile
        mDB.Show()
    End Sub
    ''' <summary>
    ''' Returns True only when PS.ProfilePath exists and contains at least one subdirectory; plain
    ''' files there do not count. A missing folder is created and the function returns False, even
    ''' if creation failed.
    ''' </summary>
    Private Function ProfilesExist() As Boolean


        Dim sReturn As Boolean = False
        Dim sProfilePath As String
        sProfilePath = PS.ProfilePath
        If Not IO.Directory.Exists(sProfilePath) Then
            Try
                IO.Directory.CreateDirectory(sProfilePath)
            Catch ex As Exception
                MsgBox("Failed to create the profiles directory.  The error was: " & ex.Message)
            End Try
            Return False
        End If

        Dim dtd As New IO.DirectoryInfo(sProfilePath)

        Dim dir As IO.DirectoryInfo() = dtd.GetDirectories

        Try
            If dir.Length > 0 Then
                Return True
            Else
                Return False

            End If

        Catch

        End Try
        Return sReturn
    End Function
    ''' <summary>
    ''' Starts the system RDP client with /v: and the host name, for example "mstsc.exe /v:srv1",
    ''' minimized with focus. groupName is not used.
    ''' </summary>
    Private Sub Pinger_ConnectRDP(ByVal HostName As String, ByVal groupName As String) Handles Pinger.ConnectRDP
        ' regular connect
        Dim sSYSPath As String
        sSYSPath = Environment.SystemDirectory
        sSYSPath += "\mstsc.exe"
        Try
            Dim iOID As Integer

            iOID = Microsoft.VisualBasic.Shell(sSYSPath & " /v:" & HostName, AppWinStyle.MinimizedFocus, False)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Pinger_ConnectVNC(ByVal HostName As String, ByVal groupName As String) Handles Pinger.ConnectVNC
        ' Both Boolean arguments are False; the host and group come straight from the ping
        ' window's event.
        ConnectToVNC(CBool(False), CBool(False), HostName, groupName)
    End Sub
    Private Sub Pinger_RunCommand(ByVal HostName As String, ByVal groupName As String, ByVal CommandName As String) Handles Pinger.RunCommand
        ' The ping window only supplies the command name and target; RunCustomCommand decides what
        ' runs.
        RunCustomCommand(CommandName, HostName, groupName)
    End Sub
    ''' <summary>
    ''' This reuses the WithEvents Pinger field, so the RDP, VNC and command handlers above apply to
    ''' this window too. RunCommandOnUp is set after Show but before Start, so the flag is in place
    ''' before pinging begins.
    ''' </summary>
    Private Sub RebootForm_PingComputer(ByVal Address As String, ByVal HostName As String, ByVal GroupName As String) Handles RebootForm.PingComputer
        Pinger = New frmPing(Address, HostName, GroupName)
        Pinger.Show()
        Pinger.RunCommandOnUp = True
        Pinger.Start()
    End Sub
    Private Sub StatusPanel_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    ''' <summary>
    ''' Gives keyboard focus to the remote desktop control in the active tab. For any tab not titled
    ''' "Managed List", the tab's attached controls are scanned, and each SelrolioRDP found has its
    ''' RDP member selected.
    ''' </summary>
    Private Sub CaptureTermControl()
        'Select focus on active tab
        Try
            If RightTab.Tabs(RightTab.SelectedTabIndex).Text <> "Managed List" Then
                ' see if this is a terminal service.
                Try
                    Dim conObj As Control
                    For Each conObj In RightTab.Tabs(RightTab.SelectedTabIndex).AttachedControl.Controls
                        Try
                            If TypeOf conObj Is SelrolioRDP Then
                                CType(conObj, SelrolioRDP).RDP.Select()
                            End If
                        Catch ex As Exception
                            ' Only errors from a single control go to DW; errors from the tab
                            ' lookup itself are ignored.
                            DW(ex.ToString)
                        End Try
                    Next

                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Closes every tab whose Tag equals ID and removes HostName with GroupName from LastTabs for
    ''' each match. SaveTabs is called both before and after the loop. Layout stays suspended
    ''' throughout and is resumed even if an error occurs.
    ''' </summary>
    Private Sub TermTab_ShouldClose(ByVal ID As String, ByVal HostName As String, ByVal GroupName As String)
        Me.RightTab.SuspendLayout()
        Me.SaveTabs()
        Dim cTab As DevComponents.DotNetBar.TabItem
        Try
            For Each cTab In RightTab.Tabs
                ' Tabs are matched by Tag. LastTabs is keyed by host name plus group name.
                If cTab.Tag = ID Then ' found the right tab
                    LastTabs.RemoveComputer(HostName, GroupName)
                    LiveLog.WriteEntry("Closing tab: " & cTab.Text)
                    cTab.Visible = False
                    cTab.Dispose()
                End If
            Next
            Me.SaveTabs()
        Catch ex As Exception

        End Try
        Me.RightTab.ResumeLayout(CBool(True))
    End Sub
    ''' <summary>
    ''' LastTabs is emptied before any tab is touched. Every tab with a non-empty Tag is then hidden
    ''' and disposed, which leaves the tab whose Tag is empty.
    ''' </summary>
    Private Sub TermTab_ShouldCloseAll()
        Me.RightTab.SuspendLayout()
        Try
            Dim cTab As DevComponents.DotNetBar.TabItem
            LastTabs.RemoveAll()
            For Each cTab In RightTab.Tabs
                If cTab.Tag <> "" Then ' not the managed list tab
                    LiveLog.WriteEntry("Closing tab " & cTab.Text)
                    cTab.Visible = False
                    cTab.Dispose()
                End If
            Next
            Me.SaveTabs()
        Catch ex As Exception
            Dim sres As String
            sres = ex.ToString
            ' Unlike the other handlers here, this one shows the full exception text to the user,
            ' before layout is resumed.
            MsgBox(sres)
        End Try
        Me.RightTab.ResumeLayout(CBool(True))
    End Sub
    ''' <summary>
    ''' Nothing happens until a group is selected. Otherwise a computer properties form is opened
    ''' with an empty name for SelectedGroup, under a wait cursor.
    ''' </summary>
    Private Sub btnNewDevice_Click(ByVal sender As Object, ByVal e As EventArgs)
        'Add a new NIC
        If SelectedGroup <> "" Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ComputerPropertiesForm = New frmComputerProperties
            ComputerPropertiesForm.init("", SelectedGroup)
            ComputerPropertiesForm.Show()
        End If
    End Sub
    Private Sub btnNewGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewGroup.Click
        'Add a new group
        GroupPropertiesForm = New frmGroupProperties
        GroupPropertiesForm.Show()
    End Sub
    ''' <summary>
    ''' A non-empty name from the dialog becomes a group, created only if it is missing. It is then
    ''' marked as a domain, given the dialog's Active Directory flag and port "5900". Flags are
    ''' stored as strings through CStr, so True becomes "True", and an existing group's values are
    ''' overwritten. FillDomains runs even after Cancel.
    ''' </summary>
    Private Sub btnNewNetworkPlace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewNetworkPlace.Click
        'Add a new Network Place
        Dim sNewNetwork As String
        Dim dgdn As New dlgGetDomainName
        dgdn.ShowDialog()
        If dgdn.DialogResult = DialogResult.OK Then
            sNewNetwork = dgdn.DomainName
            DW("Wants to add a new domain: " & sNewNetwork)
            If sNewNetwork <> "" Then
                If GroupSettings.GroupExists(sNewNetwork) = False Then
                    GroupSettings.AddGroup(sNewNetwork)
                End If
                GroupSettings.IsDomain(sNewNetwork) = CStr(True)
                GroupSettings.IsActiveDirectory(sNewNetwork) = CStr(dgdn.ActiveDirectory)
                GroupSettings.PortNum(sNewNetwork) = "5900"
            End If
        End If

        FillDomains()
    End Sub
    Private Sub btnCommandsManager_Click(ByVal sender As Object, ByVal e As EventArgs)
        CustomCommandsEditor = New frmAddCommand
        CustomCommandsEditor.Show()
    End Sub


    ''' <summary>
    ''' When the toolbox is not maximalized, SplitContainer1's splitter is set to 30 pixels; when it
    ''' is maximalized, the splitter goes to 200. ToolBox_Restore below applies the same rule.
    ''' </summary>
    Private Sub ToolBox_Minimalize(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBox.Minimalize
        Try
            If Not ToolBox.Maximalized Then
                SplitContainer1.SplitterDistance = 30
            Else
                SplitContainer1.SplitterDistance = 200

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolBox_Restore(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBox.Restore
        If Not ToolBox.Maximalized Then
            SplitContainer1.SplitterDistance = 30
        Else
            SplitContainer1.SplitterDistance = 200
        End If

    End Sub
    ''' <summary>
    ''' Disposes matching tabs only; unlike TermTab_ShouldClose, it neither updates LastTabs nor
    ''' calls SaveTabs.
    ''' </summary>
    Private Sub TermTab_old_ShouldClose(ByVal ID As String)
        Dim cTab As DevComponents.DotNetBar.TabItem
        For Each cTab In RightTab.Tabs
            If cTab.Tag = ID Then ' found the right tab
                cTab.Dispose()
            End If
        Next
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        End
    End Sub
    ''' <summary>
    ''' CheckForServiceAccount runs before the target is chosen. Only the first host from
    ''' GetSelectedComputers(True) is passed to frmSpeedTest2.
    ''' </summary>
    Private Sub SpeedTestToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeedTestToolStripMenuItem.Click
        CheckForServiceAccount()
        Dim lgo As String() = GetSelectedComputers(CBool(True))
        Dim d As New frmSpeedTest2(lgo(0))
        d.Show()
        LiveLog.WriteEntry("Launching Speed test tool ...")
    End Sub
    ''' <summary>
    ''' Reads SettingsDataPath under the current user's SOFTWARE key shown here. CreateSubKey opens
    ''' that key, or creates it if it is absent. A missing value makes GetValue return Nothing,
    ''' while an exception leaves the empty starting string as the result.
    ''' </summary>
    Private Function InitialSettingsRoot() As String
        Dim ssDataPath As String = ""
        Try

            Dim r As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
            Dim k As Microsoft.Win32.RegistryKey = r.CreateSubKey("SOFTWARE\VNCScan")
            ssDataPath = k.GetValue("SettingsDataPath")
            k.Close()
        Catch ex As Exception

        End Try
        Return ssDataPath
    End Function
End Class
