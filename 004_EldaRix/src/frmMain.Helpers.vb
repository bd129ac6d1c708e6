Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' The members of frmMain that its other parts call: the default connect action, selecting a
''' computer, DNS refreshes, the logged-on user, remote scheduled tasks, the tray menu's groups and
''' computers, and the start-up steps.
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The host of the VNC connection being built (ConnectToVNCOld, ConnectToVNCManual,
    ''' CreateShortcut).
    ''' </summary>
    Private CurrentServer As String = ""

    ''' <summary>
    ''' CurrentSort holds a list column number; the default sort is the IP column.
    ''' </summary>
    Private Enum SortID
        IP = 1
    End Enum

    ''' <summary>
    ''' The file frmRegister writes the name and serial to, beside the program.
    ''' </summary>
    Private ReadOnly Property LicensePath As String
        Get
            Return Application.StartupPath & "\settings.xml"
        End Get
    End Property

    ''' <summary>
    ''' The custom commands in the computer menu, built by ReloadClientsMenu.
    ''' </summary>
    Private mnuCustomCommands As ToolStripMenuItem

#Region "Connecting"
    ''' <summary>
    ''' Runs the computer's launch action: its own when it overrides the group's, otherwise the
    ''' group's, and the VNC viewer when neither is set. The actions are those frmComputerProperties
    ''' offers; any other text is the name of a custom command.
    ''' </summary>
    Public Sub Connect(ByVal HostName As String, ByVal GroupName As String)
        Try
            Dim Action As String = GroupSettings.ConnectAction(GroupName)
            If gComputer.OverrideAction(HostName, GroupName) Then Action = gComputer.ConnectAction(HostName, GroupName)
            DW("Connect " & HostName & " (" & GroupName & "): " & Action)
            ' The RDP, putty and web handlers work on the list's selection, so it is narrowed to
            ' this computer first.
            If RightTab.SelectedTabIndex <> 0 OrElse GroupName <> SelectedGroup OrElse lstClients.SelectedItems.Count <> 1 OrElse lstClients.SelectedItems(0).Text <> HostName Then
                SelectComputer(GroupName, HostName)
            End If
            Select Case Action
                Case "", "VNC Viewer"
                    ConnectToVNC(False, False, HostName, GroupName)
                Case "Terminal Services Client"
                    ConnectToSelectedTS()
                Case "Telnet (Putty)"
                    ConnecttoTelnet()
                Case "SSH (Putty)"
                    ConnectToSSH()
                Case "Web Browser (80)"
                    cmdBrowser80_Click(Nothing, EventArgs.Empty)
                Case "Web Browser (443)"
                    cmdBrowserSSL_Click(Nothing, EventArgs.Empty)
                Case Else
                    RunCustomCommand(Action, HostName, GroupName)
            End Select
        Catch ex As Exception
            DW("Connect " & HostName & ": " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the group's list on the managed-list tab with only this computer selected.
    ''' </summary>
    Private Sub SelectComputer(ByVal GroupName As String, ByVal HostName As String)
        Try
            If GroupName <> SelectedGroup Then SelectGroup(GroupName)
            RightTab.SelectedTabIndex = 0
            lstClients.SelectedItems.Clear()
            For Each itm As ListViewItem In lstClients.Items
                If itm.Text = HostName Then
                    itm.Selected = True
                    itm.EnsureVisible()
                    Exit For
                End If
            Next
        Catch ex As Exception
            DW("SelectComputer " & HostName & ": " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The selected rows as (host name, IP address, "0"): the rows ConnectToVNCOld and
    ''' CreateShortcut read, where column 2 is "1" only for an address the caller gave.
    ''' </summary>
    Private Function GetSelComputers(ByVal Authenticate As Boolean) As String(,)
        Dim Sel(,) As String
        ReDim Sel(lstClients.SelectedItems.Count - 1, 2)
        For i As Integer = 0 To lstClients.SelectedItems.Count - 1
            Sel(i, 0) = lstClients.SelectedItems(i).Text
            Sel(i, 1) = lstClients.SelectedItems(i).SubItems(1).Text
            Sel(i, 2) = "0"
            If Authenticate Then GlobalAuth(Sel(i, 0), SelectedGroup, Sel(i, 1))
        Next
        Return Sel
    End Function
#End Region

#Region "DNS"
    ''' <summary>
    ''' Looks up every computer of the group again (the selected group when started as a thread
    ''' with no argument) and stores the addresses found.
    ''' </summary>
    Private Sub UpdateDNS(Optional ByVal Group As Object = Nothing)
        Dim GroupName As String = If(Group Is Nothing, SelectedGroup, CStr(Group))
        If GroupName = "" Then Exit Sub
        DW("Updating DNS for " & GroupName)
        For Each HostName As String In GroupSettings.GetComputerNames_AL(GroupName)
            UpdateHostDNS(HostName, GroupName)
        Next
        If GroupName = SelectedGroup Then ShouldRefresh = True
    End Sub

    ''' <summary>
    ''' Looks up the selected computers again (a thread of the Refresh DNS commands).
    ''' </summary>
    Private Sub UpdateSelectedDNS()
        Dim GroupName As String = SelectedGroup
        Dim Names As New ArrayList
        Try
            For Each itm As ListViewItem In lstClients.SelectedItems
                Names.Add(itm.Text)
            Next
        Catch ex As Exception
        End Try
        For Each HostName As String In Names
            sp1.Text = "Resolving " & HostName & "..."
            UpdateHostDNS(HostName, GroupName)
        Next
        sp1.Text = ""
        ShouldRefresh = True
    End Sub

    ''' <summary>
    ''' A name that resolves to an address replaces the stored IP; a failed lookup leaves it.
    ''' </summary>
    Private Sub UpdateHostDNS(ByVal HostName As String, ByVal GroupName As String)
        Try
            Dim IP As String = ResolveToIP(HostName)
            If IsRealIP(IP) And IP <> "0.0.0.0" Then
                gComputer.IPAddress(HostName, GroupName) = IP
                gComputer.LastDNSlookup(HostName, GroupName) = Now
            End If
        Catch ex As Exception
            DW("DNS " & HostName & ": " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Remote computer"
    ''' <summary>
    ''' The user who owns the desktop shell on the computer, asked over WMI with the stored
    ''' credentials; "" when there is none or the computer can't be asked.
    ''' </summary>
    Private Function ConsoleUser(ByVal HostName As String, ByVal GroupName As String) As String
        Try
            Dim Users As ArrayList = New clsGeneral().LoggedOnUser(HostName, "", "", GroupName)
            If Users.Count > 0 Then Return CStr(Users(0))
        Catch ex As Exception
            DW("ConsoleUser " & HostName & ": " & ex.Message)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Opens the Task Scheduler console on the computer named by the thread (dots written as "~",
    ''' mnuEditSchedTasks_Click).
    ''' </summary>
    Private Sub LaunchingScheduledTasks()
        Dim Computer As String = Replace(Thread.CurrentThread.Name, "~", ".")
        Try
            DW("mmc.exe " & Environment.SystemDirectory & "\taskschd.msc /s /computer=" & Computer)
            Process.Start("mmc.exe", Environment.SystemDirectory & "\taskschd.msc /s /computer=" & Computer)
        Catch ex As Exception
            DW("Scheduled tasks on " & Computer & ": " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Tray menu"
    ''' <summary>
    ''' One entry per managed group under the tray menu's Groups item.
    ''' </summary>
    Private Sub FillScangroupsMenu()
        Try
            Task4.MenuItems.Clear()
            For Each Node As TreeNode In GroupsTree.Nodes(0).Nodes
                Task4.MenuItems.Add(Node.Text)
            Next
        Catch ex As Exception
            DW("FillScangroupsMenu: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The computers of each tray group; clicking one runs its launch action.
    ''' </summary>
    Private Sub FillclientsMenus()
        Try
            For Each GroupItem As MenuItem In Task4.MenuItems
                GroupItem.MenuItems.Clear()
                For Each HostName As String In GroupSettings.GetComputerNames_AL(GroupItem.Text)
                    GroupItem.MenuItems.Add(HostName, AddressOf TrayComputer_Click)
                Next
            Next
        Catch ex As Exception
            DW("FillclientsMenus: " & ex.ToString)
        End Try
    End Sub

    Private Sub TrayComputer_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim Item As MenuItem = CType(sender, MenuItem)
        Connect(Item.Text, CType(Item.Parent, MenuItem).Text)
    End Sub
#End Region

#Region "Start"
    ''' <summary>
    ''' Unpacks each archive beside the program into a folder of its name, once.
    ''' </summary>
    Private Sub SetupZips()
        Try
            For Each Zip As String In Directory.GetFiles(Application.StartupPath, "*.zip")
                Dim Target As String = Path.Combine(Application.StartupPath, Path.GetFileNameWithoutExtension(Zip))
                If Not Directory.Exists(Target) Then
                    DW("Unpacking " & Zip)
                    Compression.ZipFile.ExtractToDirectory(Zip, Target)
                End If
            Next
        Catch ex As Exception
            DW("SetupZips: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets every local user write HKLM\SOFTWARE\VNCScan (the deployment profiles' keys), so the
    ''' program works without elevation once an elevated start has made the key.
    ''' </summary>
    Private Sub SetRegistryPermissions()
        Try
            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\VNCScan")
                Dim rs As Security.AccessControl.RegistrySecurity = k.GetAccessControl()
                rs.AddAccessRule(New Security.AccessControl.RegistryAccessRule(New Security.Principal.SecurityIdentifier(Security.Principal.WellKnownSidType.BuiltinUsersSid, Nothing),
                    Security.AccessControl.RegistryRights.FullControl, Security.AccessControl.InheritanceFlags.ContainerInherit,
                    Security.AccessControl.PropagationFlags.None, Security.AccessControl.AccessControlType.Allow))
                k.SetAccessControl(rs)
            End Using
        Catch ex As Exception
            DW("SetRegistryPermissions: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' PsExec reads EulaAccepted as a DWORD; a missing value or one of another kind is written as 1.
    ''' </summary>
    Private Sub FixEulaAccepted()
        Try
            Using k As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Sysinternals\PsExec")
                If k.GetValue("EulaAccepted") Is Nothing OrElse k.GetValueKind("EulaAccepted") <> RegistryValueKind.DWord Then
                    k.SetValue("EulaAccepted", 1, RegistryValueKind.DWord)
                End If
            End Using
        Catch ex As Exception
            DW("FixEulaAccepted: " & ex.Message)
        End Try
    End Sub
#End Region

End Class
