' Hosts one Remote Desktop ActiveX session for a single host inside a tab-like user control, with
' a toolbar to connect, reconnect, go full screen, toggle stretching and hotkey capture, run
' scripts or commands, and shut down or restart the host. The constructor stores the host,
' credentials and settings root, sets up the RDP control, starts a two-second ping timer and fills
' the script and command lists from files under the settings root. connect() waits until Load has
' cleared the Loading flag before it sizes and opens the session. Closing the tab, going full
' screen, connection changes and running scripts or commands are handed to the container through
' events. The ClosedExternally flag tells the disconnect and closing handlers that close() is
' already tearing things down, and dw appends diagnostic lines to a daily log file.
Imports System.Management

Public Class SelrolioRDP
    Dim RDPVer As Integer
    Dim MyName As String

    ''' <summary>
    ''' A System.Timers.Timer with no synchronizing object raises Elapsed on a worker thread, so
    ''' tmr_Elapsed must marshal its result to the UI thread.
    ''' </summary>
    Private WithEvents tmr As System.Timers.Timer
    Public HostName As String
    Public GroupName As String

    Private IsFullScreen As Boolean = False
    Private AutoCloseTabs As Boolean
    Private UserName As String
    Private Password As String

    ''' <summary>
    ''' Stays True until the Load handler runs; connect() spins on it so the session is never opened
    ''' before the control has loaded.
    ''' </summary>
    Private Loading As Boolean = True
    Private SettingsRoot As String
    Private computerName As String

    ''' <summary>
    ''' Set by close() so that OnDisconnected skips its status, retry and auto-close handling, and
    ''' the Closing handler skips its own disconnect and dispose.
    ''' </summary>
    Private ClosedExternally As Boolean = False

    Public Event FullScreen(ByVal FullScreen As Boolean, ByVal Address As String, ByVal Group As String, ByVal ID As String)
    Public Event Executescript(ByVal ComputerName As String, ByVal group As String, ByVal ScriptName As String)
    Public Event ExecuteCommand(ByVal ComputerName As String, ByVal group As String, ByVal CommandName As String)
    Public Event ShouldCloseAll()


    ''' <summary>
    ''' The identifier passed as the ID argument of ShouldClose, FullScreen and ConnectionUpdate, so
    ''' the container can tell which instance raised them.
    ''' </summary>
    Public Property MyID() As String
        Get
            Return MyName
        End Get
        Set(ByVal value As String)
            MyName = value
        End Set
    End Property
    Public Event ConnectionUpdate(ByVal connected As Boolean, ByVal Address As String, ByVal Group As String, ByVal ID As String)
    Public Event Closing(ByVal ComputerName As String, ByVal Address As String, ByVal GroupName As String)
    Public Event ShouldClose(ByVal ID As String, ByVal ComputerName As String, ByVal GroupName As String)

    ''' <summary>
    ''' Index 1 depends on the order in which the designer added child controls; focus moves there
    ''' first, then into the RDP control.
    ''' </summary>
    Public Sub SelectControl()
        Me.Controls(1).Focus()
        RDP.Select()
    End Sub

    Public Sub close()
        dw("Asked to close " & HostName & " externally...")
        ClosedExternally = True
        dw("Closing everything 1")
        ' Errors are ignored so that closing still reaches Dispose when no session is open.
        ' Disconnect comes before ShouldClose, whose host disposes the tab and this control.
        Try
            RDP.Disconnect()
        Catch ex As Exception
        End Try
        RaiseEvent ShouldClose(MyName, HostName, GroupName)
        dw("Closing everything 2")

        Try
            RDP.Dispose()
            ToolStrip1.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Responds to this control's own Closing event; when close() has not already run, it
    ''' disconnects and disposes the session itself before asking the container to close the tab.
    ''' </summary>
    Private Sub SelrolioRDP_Closing(ByVal ComputerName As String, ByVal Address As String, ByVal GroupName As String) Handles Me.Closing
        If ClosedExternally = False Then
            RDP.Disconnect()
            RDP.Dispose()

            RaiseEvent ShouldClose(MyName, HostName, GroupName)
        End If
    End Sub

    Private Sub SelrolioRDP_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        Me.Controls(1).Focus()
        RDP.Select()
    End Sub

    Private Sub SelrolioRDP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Me.Controls(1).Focus()
        RDP.Select()
    End Sub
    ''' <summary>
    ''' The fields must be assigned before FillScripts and FillCommands run, because both build
    ''' their paths from SettingsRoot.
    ''' </summary>
    Sub New(ByVal _HostName As String, ByVal _GroupName As String, ByVal _UserName As String, ByVal _Password As String, ByVal _SettingsRoot As String, ByVal _ComputerName As String)

        GroupName = _GroupName
        HostName = _HostName
        UserName = _UserName
        Password = _Password
        SettingsRoot = _SettingsRoot
        computerName = _ComputerName

        ' This call is required by the designer.
        InitializeComponent()
        RDP.AdvancedSettings2.EnableWindowsKey = 1
        RDP.AdvancedSettings2.SmartSizing = True


        ' The timer starts here, before the control is shown, so the first ping comes two seconds
        ' after construction and repeats every two seconds until Disposed stops it.
        tmr = New System.Timers.Timer()
        tmr.Interval = 2000
        tmr.Start()


        Try
            ' Shows the resolved DNS name in lower case; an unresolvable name throws, and the
            ' label falls back to the name as given.
            lblServerName.Text = LCase(System.Net.Dns.Resolve(_HostName).HostName)
        Catch ex As Exception
            lblServerName.Text = LCase(_HostName)
        End Try

        FillScripts()
        FillCommands()
    End Sub

    ''' <summary>
    ''' Scans SettingsRoot\jobs and lists each subfolder that holds a script.xml, by folder name;
    ''' for example jobs\Backup\script.xml adds "Backup", while a jobs\Temp folder without one is
    ''' skipped.
    ''' </summary>
    Public Sub FillScripts()

        cmbScripts.Items.Clear()
        Dim JobsRoot As String = SettingsRoot & "\jobs"
        Dim diJobs() As System.IO.DirectoryInfo

        If IO.Directory.Exists(JobsRoot) Then
            Try
                With New System.IO.DirectoryInfo(JobsRoot)
                    diJobs = .GetDirectories
                End With
            Catch ex As Exception
                'none set
                diJobs = New System.IO.DirectoryInfo() {}
            End Try

            ' When subfolders exist but none holds script.xml, the controls stay visible with an
            ' empty list; setting index 0 then throws, and the catch absorbs it.
            If diJobs.GetLength(0) > 0 Then

                cmbScripts.Items.Clear()
                For ID = 0 To UBound(diJobs)
                    If System.IO.File.Exists(diJobs(ID).FullName & "\script.xml") Then
                        cmbScripts.Items.Add(diJobs(ID).Name)
                    End If
                Next

                Try
                    cmbScripts.SelectedIndex = 0
                Catch ex As Exception

                End Try
            Else
                ' With no job folders at all, the whole script group on the toolbar is hidden
                ' rather than shown empty.
                cmbScripts.Visible = False
                cmdExecuteScript.Visible = False
                lblScripts.Visible = False
                spacer1.Visible = False
            End If
        Else
            cmbScripts.Visible = False
            cmdExecuteScript.Visible = False
            lblScripts.Visible = False
            spacer1.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' Acts as a toggle: a connected session (Connected = 1) is dropped; otherwise the remote
    ''' desktop is sized to the control's current pixel size and a connection starts. Any error text
    ''' is shown in the status label.
    ''' </summary>
    Private Sub cmdReconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReconnect.Click
        Try
            If RDP.Connected = 1 Then
                RDP.Disconnect()
            Else
                RDP.DesktopWidth = RDP.Width
                RDP.DesktopHeight = RDP.Height
                RDP.AdvancedSettings6.EnableWindowsKey = 1
                RDP.Connect()

            End If

        Catch ex As Exception
            lblstatus.Text = ex.Message
            lblstatus.Visible = True
        End Try
    End Sub
    ''' <summary>
    ''' Brings the menu check marks in line with the settings the live session actually uses, then
    ''' reports the connection to the container.
    ''' </summary>
    Private Sub RDP_OnConnected(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDP.OnConnected
        RDP.Visible = True
        cmdReconnect.Text = "Disconnect Session"
        lblstatus.Visible = False

        RDP.AdvancedSettings3.SmartSizing = True
        StretchingToolStripMenuItem.Checked = RDP.AdvancedSettings3.SmartSizing
        If RDP.SecuredSettings.KeyboardHookMode = 0 Then
            HotKeyCaptureToolStripMenuItem.Checked = False
        Else
            HotKeyCaptureToolStripMenuItem.Checked = True
        End If
        RaiseEvent ConnectionUpdate(True, HostName, GroupName, MyName)
    End Sub
    Private Sub RDP_OnDisconnected(ByVal sender As Object, ByVal e As AxMSTSCLib.IMsTscAxEvents_OnDisconnectedEvent) Handles RDP.OnDisconnected

        ' After close() has started, none of the retry or status handling below runs; only the
        ' final ConnectionUpdate is raised.
        If ClosedExternally = False Then

            lblstatus.Visible = True
            Try
                ' On disconnect reason 2825 with CredSSP off, CredSSP is switched on and a single
                ' reconnect is tried. The second failure finds CredSSP already on and falls
                ' through to the else branch, so the retry cannot repeat.
                If e.discReason = 2825 And RDP.AdvancedSettings7.EnableCredSspSupport = False Then
                    RDP.AdvancedSettings7.AuthenticationLevel = 2
                    RDP.AdvancedSettings7.EnableCredSspSupport = True
                    cmdReconnect.Text = "Disconnect Session"
                    lblstatus.Visible = False
                    RDP.AdvancedSettings3.SmartSizing = True
                    RDP.Connect()
                    RDP.Visible = True
                Else
                    cmdReconnect.Text = "Reconnect Session"
                End If

            Catch ex As Exception
                cmdReconnect.Text = "Reconnect Session"
                lblstatus.Visible = True
                RDP.AdvancedSettings3.SmartSizing = True

            End Try


            ' Only reasons 1, 2 and 516 get their own status text; any other reason leaves
            ' whatever text the label already holds. Reason 2 closes the tab instead when
            ' AutoCloseTabs is set.
            Select Case CInt(e.discReason)
                Case 1
                    lblstatus.Text = "Disconnected from RDP session at " & Now.ToString
                Case 2
                    If AutoCloseTabs Then
                        RaiseEvent ShouldClose(MyName, HostName, GroupName) 'Close Tabs
                    Else
                        lblstatus.Text = "Disconnected: Log off event at " & Now.ToString
                    End If
                Case 516
                    lblstatus.Text = "Disconnected from RDP session due to time out at " & Now.ToString
            End Select
        End If
        ' Raised on every disconnect, including the ones that follow close().
        RaiseEvent ConnectionUpdate(False, HostName, GroupName, MyName)

    End Sub
    Private Sub RDP_OnConnecting(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDP.OnConnecting
        lblstatus.Visible = True
        lblstatus.Text = "Connecting ..."
    End Sub
    ''' <summary>
    ''' Full screen needs a fresh session, so the old one is dropped and the message loop is pumped
    ''' until Connected reads 0. The remote desktop is then sized to the full screen bounds before
    ''' reconnecting. Errors are swallowed, so a failure midway can leave the session disconnected.
    ''' </summary>
    Private Sub btn_FullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FullScreen.Click
        Try
            RDP.Disconnect()
            Do Until RDP.Connected = 0
                Application.DoEvents()
            Loop

            RDP.FullScreen = True

            RDP.FullScreenTitle = HostName
            RDP.DesktopHeight = My.Computer.Screen.Bounds.Height
            RDP.DesktopWidth = My.Computer.Screen.Bounds.Width
            ' RDP.FullScreen is always set True here, and the flag passed to the event matches
            ' it.
            IsFullScreen = True
            RaiseEvent FullScreen(IsFullScreen, HostName, GroupName, MyName)
            RDP.Connect()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnStretching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim isSize As Boolean = True

        Select Case RDP.AdvancedSettings2.SmartSizing
            Case isSize
                RDP.AdvancedSettings2.SmartSizing = False
                Exit Sub
            Case Else
                RDP.AdvancedSettings2.SmartSizing = True
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' The getter reports the status label's width, and the setter ignores its value; MaxHeight
    ''' below works the same way with the label's height.
    ''' </summary>
    Public Property MaxWidth() As Integer
        Get
            Return lblstatus.Width
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    Public Property MaxHeight() As Integer
        Get
            Return lblstatus.Height
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    Public Property AutoCloseTabsOnLogoff() As Boolean
        Get
            Return AutoCloseTabs
        End Get
        Set(ByVal value As Boolean)
            AutoCloseTabs = value
        End Set
    End Property
    ''' <summary>
    ''' Pings on the timer's worker thread and posts the result to the UI thread with BeginInvoke. A
    ''' failed ping, or BeginInvoke before the window handle exists (which throws), is ignored until
    ''' the next tick.
    ''' </summary>
    Private Sub tmr_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmr.Elapsed
        Try
            Dim online As Boolean = My.Computer.Network.Ping(HostName)
            Me.BeginInvoke(New Action(Of Boolean)(AddressOf ShowOnline), online)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ShowOnline(ByVal online As Boolean)
        cmdOnline.Visible = online
        cmdOffline.Visible = Not online
    End Sub
    ''' <summary>
    ''' Waits for Load, shows the current online state from one synchronous ping, then drops any
    ''' existing session and waits until Connected is 0. After that it docks the control and
    ''' connects. Docking comes before reading Width and Height so that the desktop size matches the
    ''' filled area.
    ''' </summary>
    Public Sub connect()
        While Loading
            Application.DoEvents()
        End While
        Try
            If My.Computer.Network.Ping(HostName) Then
                cmdOnline.Visible = True
                cmdOffline.Visible = False
            Else
                cmdOffline.Visible = True
                cmdOnline.Visible = False
            End If
        Catch ex As Exception

        End Try

        Try
            RDP.AdvancedSettings3.SmartSizing = True
            RDP.Disconnect()
        Catch ex As Exception

        End Try

        Do Until RDP.Connected = 0
            Application.DoEvents()
        Loop

        RDP.Dock = DockStyle.Fill
        Try
            RDP.DesktopWidth = RDP.Width
            RDP.DesktopHeight = RDP.Height
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        RDP.Connect()
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        connect()
    End Sub
    ''' <summary>
    ''' Reverses full screen: the session is dropped and reopened at the docked control's size,
    ''' since the desktop size set for full screen no longer fits.
    ''' </summary>
    Private Sub RDP_OnLeaveFullScreenMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDP.OnLeaveFullScreenMode
        IsFullScreen = False

        RDP.Disconnect()

        Do Until RDP.Connected = 0
            Application.DoEvents()
        Loop

        RDP.Dock = DockStyle.Fill

        Try
            RDP.DesktopHeight = RDP.Height

            RDP.DesktopWidth = RDP.Width
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        RDP.Connect()


    End Sub
    ''' <summary>
    ''' The Select on a True variable is a plain toggle of SmartSizing; the check mark is then read
    ''' back from the control so that it shows the value actually in effect.
    ''' </summary>
    Private Sub StretchingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StretchingToolStripMenuItem.Click
        Dim isSize As Boolean = True

        Select Case RDP.AdvancedSettings2.SmartSizing
            Case isSize
                RDP.AdvancedSettings2.SmartSizing = False
            Case Else
                RDP.AdvancedSettings2.SmartSizing = True
        End Select

        StretchingToolStripMenuItem.Checked = RDP.AdvancedSettings2.SmartSizing
    End Sub
    Private Sub HotKeyCaptureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HotKeyCaptureToolStripMenuItem.Click

        ' Only the values 0 and 1 are toggled; any other hook mode leaves both the setting and the
        ' check mark as they are.
        Dim setting = RDP.SecuredSettings.KeyboardHookMode
        If setting = 0 Then
            RDP.SecuredSettings.KeyboardHookMode = 1
            HotKeyCaptureToolStripMenuItem.Checked = True
        ElseIf setting = 1 Then
            RDP.SecuredSettings.KeyboardHookMode = 0
            HotKeyCaptureToolStripMenuItem.Checked = False
        End If
    End Sub
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub
    ''' <summary>
    ''' The command is built first, but a host name containing a space or a double quote exits
    ''' before the confirmation, so nothing runs for such names. A confirmed command is started
    ''' hidden, without waiting for it to finish.
    ''' </summary>
    Private Sub cmdShutDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShutDown.Click
        Dim Cmd As String
        Cmd = "shutdown -s -t 0 -m " & "\\" & HostName
        If InStr(HostName, " ") <> 0 OrElse InStr(HostName, """") <> 0 Then Exit Sub
        If MsgBox("Would you like to shut down " & HostName & "?", MsgBoxStyle.YesNo, "Reboot Computer?") = MsgBoxResult.Yes Then
            Shell(Cmd, AppWinStyle.Hide, False, -1)
        End If
    End Sub
    ''' <summary>
    ''' Works the same way as the shutdown button, passing -r to restart instead of -s.
    ''' </summary>
    Private Sub cmdRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestart.Click
        Dim Cmd As String
        Cmd = "shutdown -r -t 0 -m " & "\\" & HostName
        If InStr(HostName, " ") <> 0 OrElse InStr(HostName, """") <> 0 Then Exit Sub

        If MsgBox("Would you like to reboot " & HostName & "?", MsgBoxStyle.YesNo, "Reboot Computer?") = MsgBoxResult.Yes Then
            Shell(Cmd, AppWinStyle.Hide, False, -1)
        End If
    End Sub
    Private Sub cmdLogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogOff.Click


        Dim Conn As New ConnectionOptions

        Dim ConnScope As ManagementScope

        Dim WMIPath As String = "\\" & HostName & "\root\cimv2"

        If UserName <> "" Then
            Conn.Username = UserName
            Conn.Password = Password
            ConnScope = New ManagementScope(WMIPath, Conn)
        Else
            ConnScope = New ManagementScope(WMIPath)
        End If

        Dim ProcessesQuery As New SelectQuery("SELECT * FROM Win32_Process")

        Dim ProcessSearcher As New ManagementObjectSearcher(ConnScope, ProcessesQuery)

        Dim WMIObjects As New ArrayList

        Dim ExplorerManagementObject As ManagementObject

        Dim SID As String

        For Each ExplorerManagementObject In ProcessSearcher.Get()
            If InStr(ExplorerManagementObject.Properties("Name").Value.ToString, "explorer") <> 0 Then
                SID = ExplorerManagementObject.Properties("SessionId").Value.ToString

            End If
        Next


        If RDP.SecuredSettingsEnabled Then
            RDP.SecuredSettings2.StartProgram = "notepad.exe"
        End If


        '--------------------------------------------------------------------------------
        Dim Cmd As String
        Cmd = "shutdown -r -t 0 -m " & "\\" & HostName

    End Sub
    ''' <summary>
    ''' Clearing the flag here ends the wait loop in connect().
    ''' </summary>
    Private Sub SelrolioRDP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loading = False
    End Sub
    Private Sub ToolStripDropDownButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.Click
        dw("close button clicked for " & HostName)
        close() 'Close Tabs
    End Sub
    ''' <summary>
    ''' The event carries computerName (the constructor's last argument) rather than HostName,
    ''' though the prompt shows HostName; the container runs the chosen job.
    ''' </summary>
    Private Sub cmdExecuteScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecuteScript.Click
        If cmbScripts.Text = "" Then Exit Sub

        If MsgBox("Would you like to execute " & cmbScripts.Text & " on " & HostName & "?", MsgBoxStyle.YesNo, "Launch Remote Script?") = MsgBoxResult.Yes Then
            RaiseEvent Executescript(computerName, GroupName, cmbScripts.Text)
        End If
    End Sub
    ''' <summary>
    ''' Reads the section names of SettingsRoot\data\commands.xml, sorts them, and keeps only
    ''' sections whose Name setting is non-empty. For example, sections "Zeta" and "Alpha", where
    ''' Alpha has no Name, yield the single entry "Zeta". Unlike the script list, these controls are
    ''' never hidden when the list is empty.
    ''' </summary>
    Private Sub FillCommands()
        '--------------------------------------------------------------
        '     FILL COMMANDS
        '--------------------------------------------------------------
        '------------------------------------------------------------------------------------------------
        'Stored XML version
        '------------------------------------------------------------------------------------------------
        Dim InternalCommands As New clsXML.Settings("Commands", SettingsRoot & "\data\commands.xml")
        Dim sectionunsorted As Array

        cmbCommands.Items.Clear()
        sectionunsorted = InternalCommands.GetSectionNames
        Array.Sort(sectionunsorted)

        Dim I As Integer

        If sectionunsorted.Length > 0 Then


            For I = 0 To UBound(sectionunsorted)
                If InternalCommands.GetSettingStr(CStr(sectionunsorted(I)), "Name", "") <> "" Then
                    cmbCommands.Items.Add(sectionunsorted(I))
                End If
            Next
        End If

        ' On an empty list Items(0) throws, and the catch leaves nothing selected.
        Try
            cmbCommands.SelectedItem = cmbCommands.Items(0)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The confirmation says "locally targeted", and the event hands the command name, computerName
    ''' and the group to the container to run.
    ''' </summary>
    Private Sub cmdExecuteCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecuteCommands.Click
        If cmbCommands.Text = "" Then Exit Sub

        If MsgBox("Would you like to execute " & cmbCommands.Text & " locally targeted at " & HostName & "?", MsgBoxStyle.YesNo, "Launch local Script?") = MsgBoxResult.Yes Then
            RaiseEvent ExecuteCommand(computerName, GroupName, cmbCommands.Text)
        End If
    End Sub

    ''' <summary>
    ''' Stopping the timer prevents further ticks from calling BeginInvoke on a disposed control.
    ''' </summary>
    Private Sub SelrolioRDP_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tmr.Stop()
        tmr.Dispose()
        dw("rdp disposed")
    End Sub
    ''' <summary>
    ''' Appends one time-stamped line per call, reopening the file each time. The file goes under
    ''' SettingsRoot\data when that folder exists, otherwise the application folder. The name joins
    ''' the machine name with the year, month and day without zero padding, so month 3, day 5 ends
    ''' in ".3.5.log". Every error is swallowed so logging never interrupts the caller.
    ''' </summary>
    Private Sub dw(ByVal text As String)
        Try
            Dim path As String = ""

            If IO.Directory.Exists(SettingsRoot & "\data\") Then
                path = SettingsRoot & "\data\"
            Else
                path = Application.StartupPath & "\"

            End If
            Dim nLog As New System.IO.StreamWriter(path & System.Environment.MachineName.ToString & ".log." & Now.Year & "." & Now.Month & "." & Now.Day & ".log", True)
            nLog.WriteLine(Now.ToString & " - " & text)
            nLog.Dispose()
        Catch ex As Exception

        End Try
    End Sub

End Class
