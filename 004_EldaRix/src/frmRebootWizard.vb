' Restarts or shuts down a list of remote Windows computers through a wizard, optionally into safe
' mode with networking, and optionally at a set time. The constructor fills the list view from the
' caller's names. On Finish, the chosen credentials go into fields, a ping event is raised per
' computer if asked, and RebootComputers starts on a new thread. That thread pings each computer,
' calls SetNormalReboot or SetSafemode before RebootComputer (or ScheduleReboot when scheduling),
' and sends progress and the final Close back to the window thread. Commands are built as strings
' with QuoteArgument and run through Shell; safe-mode changes use the admin-share boot.ini where
' it exists, otherwise bcdedit plus remote registry keys.
Imports System.IO
Imports Microsoft.Win32
Imports System.DirectoryServices
Imports System.Threading
Public Class frmRebootWizard
    ''' <summary>
    ''' Computer names in caller order; blank entries are kept here and skipped by each loop that
    ''' reads them, so indexes line up with the caller's list.
    ''' </summary>
    Private Computers As New ArrayList
    Dim UserName As String
    Dim Password As String
    Private GroupName As String
    ''' <summary>
    ''' Declared WithEvents so events of the ping window opened by PinglaComputer can be handled by
    ''' this form.
    ''' </summary>
    Private WithEvents PingWindow As frmPing
    Public Sub New(ByVal ComputerList As ArrayList, ByVal Group As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Computers = ComputerList
        GroupName = Group
        ' Runs after InitializeComponent because it adds items to lstComputers, which the designer
        ' code creates.
        FillComputers()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Empty names are skipped. If no names are left, the user is told and the form closes once
    ''' it is shown.
    ''' </summary>
    Private Sub FillComputers()
        Try
            For i = 0 To Computers.Count - 1
                If Computers(i) <> "" Then
                    Dim li As New ListViewItem
                    li.Text = Computers(i)
                    li.ImageIndex = 0
                    lstComputers.Items.Add(li)
                End If
            Next
        Catch ex As Exception

        End Try
        ' Also reached when Computers is Nothing or filling threw partway: the swallowed exception
        ' leaves the list empty or short, and an empty list ends the wizard.
        If lstComputers.Items.Count = 0 Then
            MsgBox("Can't reboot without any computers!")
            ' Close cannot take effect while the constructor is still running, so it is deferred
            ' to the first Shown event.
            AddHandler Me.Shown, Sub() Me.Close()
        End If
    End Sub
    Private Sub chkDisplayMessage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Runs on the window thread and only gathers input and starts the worker; all remote work
    ''' happens in RebootComputers.
    ''' </summary>
    Private Sub WizardPage4_FinishButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPage4.FinishButtonClick
        If chkUseAlternate.Checked = True Then
            If txtDomain.Text <> "" Then
                ' Example: domain CORP and user admin give CORP\admin; with the domain box empty
                ' the bare user name is used.
                UserName = txtDomain.Text & "\" & txtWinUserName.Text
            Else : UserName = txtWinUserName.Text
            End If
            Password = txtWinPassword.Text
        End If
        For i = 0 To Computers.Count - 1
            If chkPing.Checked Then
                If Computers(i) <> "" Then
                    ' The computer name is passed as both address and host name; whatever listens
                    ' to PingComputer decides what a ping does.
                    RaiseEvent PingComputer(Computers(i), Computers(i), SelectedGroup)
                End If
            End If
        Next
        Me.Cursor = Cursors.WaitCursor
        Wizard1.Cursor = Cursors.WaitCursor
        ' Finish is disabled so a second click cannot start a second worker over the same list
        ' while the first is running.
        Wizard1.FinishButtonEnabled = False
        WizardPage4.BackButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.True
        ' A new Thread is a foreground thread by default, so the process stays alive until every
        ' computer has been handled, even if the wizard window is gone.
        Dim t As New Thread(AddressOf RebootComputers)
        t.Start()

    End Sub
    Private Sub Wizard1_CancelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wizard1.CancelButtonClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. y counts computers sent a restart or shutdown, and YError counts
    ''' those skipped after a failed ping and a No answer. Each computer is wrapped in its own Try,
    ''' so one failure does not stop the rest.
    ''' </summary>
    Private Sub RebootComputers()
        Dim y = 0
        Dim YError As Integer = 0
        Try
            OnWindowThread(Me, Sub() ProgressBar1.Minimum = 0)
            ' The maximum is the full count, blanks included, because the value is set from the
            ' same loop index. Example: for 3 names the value goes 0, 1, 2 before each computer is
            ' handled.
            OnWindowThread(Me, Sub() ProgressBar1.Maximum = Computers.Count)
            Dim i As Integer
            For i = 0 To Computers.Count - 1
                Try
                    ' Invoke blocks until the window thread has set the value. An error here, such
                    ' as the form already being disposed, is ignored so the reboot loop keeps
                    ' going.
                    Me.Invoke(New MethodInvoker(Sub() ProgressBar1.Value = i))
                Catch ex As Exception
                End Try
                Try
                    If Computers(i) <> "" Then
                        Dim _ping As Boolean = False
                        ' A failed ping does not skip the computer outright: the user chooses, and
                        ' only a No answer leaves _ping False and counts the skip.
                        If sPing(Computers(i)) = False Then
                            If MsgBox("I could not ping " & Computers(i) & ".  Would you still like to attempt to reboot?", MsgBoxStyle.YesNo, "Failed to ping " & Computers(i)) = MsgBoxResult.No Then
                                YError = YError + 1
                                _ping = False
                            Else
                                _ping = True
                            End If
                        Else
                            _ping = True
                        End If
                        If _ping = True Then
                            ' shutdown and AT take no login, so the credentials entered on Finish
                            ' open a session to the computer first.
                            If chkUseAlternate.Checked Then AuthUser(UserName, Password, Computers(i))
                            ' With no schedule, the first checked mode wins in this order: normal,
                            ' safe mode, shutdown. If none is checked, nothing is sent and y does
                            ' not change.
                            If chkSchedule.Checked = False Then
                                If chkNormalMode.Checked Then
                                    ' Any safe-mode boot setting is undone before the restart so
                                    ' the machine comes back in normal mode; its result and errors
                                    ' are ignored, and the restart is sent either way.
                                    Try : SetNormalReboot(Computers(i)) : Catch ex As Exception : End Try
                                    Try : RebootComputer(Computers(i), 1)
                                        If chkPing.Checked Then
                                        End If
                                    Catch ex As Exception : End Try
                                    y = y + 1
                                ElseIf chkSafeMode.Checked = True Then
                                    ' Safe mode must be written before the restart is sent, or the
                                    ' computer would boot normally. A failure here is shown to the
                                    ' user by SetSafemode but does not stop the restart below.
                                    Try : SetSafemode(Computers(i))
                                        If chkPing.Checked Then
                                        End If
                                    Catch ex As Exception : End Try
                                    Try : RebootComputer(Computers(i), 1)
                                        If chkPing.Checked Then
                                        End If
                                    Catch ex As Exception : End Try
                                    y = y + 1
                                ElseIf chkShutDown.Checked = True Then
                                    Try : RebootComputer(Computers(i), 2)
                                    Catch ex As Exception
                                        If chkPing.Checked Then
                                        End If
                                    End Try
                                    y = y + 1
                                End If
                            Else
                                ' Hour and minute are joined as chosen. Example: hour 22 and
                                ' minute 5 give "22:5".
                                Dim _time As String = txthr.Text & ":" & txtMin.Text
                                ' Scheduling skips the safe-mode and normal-mode boot changes.
                                ' Only the shutdown box selects power-off (type 2); anything else
                                ' schedules a restart (type 1).
                                If chkShutDown.Checked = True Then
                                    ScheduleReboot(Computers(i), 2, _time)
                                Else
                                    ScheduleReboot(Computers(i), 1, _time)
                                End If

                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        ' The wizard closes itself on the window thread once every computer has been handled,
        ' whatever the outcome.
        OnWindowThread(Me, AddressOf Close)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Opens a ping window for one computer without blocking; the window is kept in PingWindow so
    ''' its events reach this form.
    ''' </summary>
    Private Sub PinglaComputer(ByVal ComputerName As String)
        PingWindow = New frmPing(ComputerName, ComputerName, SelectedGroup)
        PingWindow.Show()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Where the machine has \\computer\c$\boot.ini, it edits that file. Without that file, safe
    ''' mode was set with bcdedit, so the script engine deletes that setting and False is returned.
    ''' Each step returns False on failure and skips the steps after it.
    ''' </summary>
    Private Function SetNormalReboot(ByVal Computer As String) As Boolean
        Try
            ' Reached through the c$ admin share, so it needs SMB access and admin rights on the
            ' remote machine.
            Dim File As String = "\\" & Computer & "\c$\boot.ini"
            If System.IO.File.Exists(File) Then
                Dim x As New FileInfo(File)
                Try
                    ' boot.ini is normally read-only, so that flag is cleared before the boot
                    ' entry can be rewritten.
                    x.Attributes = x.Attributes And Not FileAttributes.ReadOnly
                Catch ex As Exception : Return False
                End Try
                Try
                    ' The default entry named under boot loader is the key whose value under
                    ' operating systems holds the boot switches.
                    Dim TheSection As String = ini.GetFromINI("default", "boot loader", "", File)
                    Dim TheText As String = ini.GetFromINI(TheSection, "operating systems", "", File)
                    ' Only the " /safeboot:network" switch that SetSafemode appends is removed;
                    ' other switches on the entry are kept.
                    If InStr(LCase(TheText), "/safeboot:network") Then
                        TheText = Replace(TheText, " /safeboot:network", "")
                        ini.AddToINI("operating systems", TheSection, TheText, File)
                    End If
                Catch ex As Exception : Return False
                End Try
                Try
                    ' Deleting these safe-boot Network keys stops those services from being listed
                    ' for safe mode with networking. DeleteSubKey throws if a key is absent, which
                    ' returns False before Flush.
                    Dim rk As RegistryKey = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, Computer)
                    rk.DeleteSubKey("System\CurrentControlSet\Control\Safeboot\Network\WinVNC")
                    rk.DeleteSubKey("System\CurrentControlSet\Control\Safeboot\Network\WinVNC4")
                    rk.Flush()
                    rk.Close()
                Catch ex As Exception : Return False
                End Try
            Else
                ' Gives a two-element array of user name and password, taken either from the
                ' Finish fields or from the stored per-group settings for this computer.
                Dim t = If(chkUseAlternate.Checked, {UserName, Password}, GetUserName(GroupName, Computer))
                Dim PsExecString As String = Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " " & QuoteArgument("\\" & Computer)
                ' User name cleanup example: "%HOST%\Admin" loses its quotes, becomes lower case,
                ' drops the %host%\ prefix and is passed as admin.
                If t(0) <> "" Then PsExecString &= " -u " & QuoteArgument(Replace(LCase(Replace(t(0), Chr(34), "")), "%host%\", "")) & " -p " & QuoteArgument(t(1))
                ' Waited for, so the setting is gone before the restart.
                Shell(PsExecString & " bcdedit /deletevalue safeboot", AppWinStyle.NormalFocus, True)
                Return False
            End If
        Catch ex As Exception : Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when every step completed. Each failure shows a message box from the
    ''' worker thread and returns False.
    ''' </summary>
    Private Function SetSafemode(ByVal Computer As String) As Boolean
        Dim TargetPath As String
        Try
            Dim File As String = "\\" & Computer & "\c$\boot.ini"
            If System.IO.File.Exists(File) Then
                If System.IO.File.Exists(File) Then
                    Dim x As New FileInfo(File)
                    ' Any earlier boot.vnc copy is removed first; an error here is ignored because
                    ' CopyTo below overwrites anyway.
                    Try : System.IO.File.Delete("\\" & Computer & "\c$\boot.vnc") : Catch ex As Exception : End Try
                    Try
                        x.Attributes = x.Attributes And Not FileAttributes.ReadOnly
                        ' A copy of the untouched boot.ini is kept beside it as boot.vnc before
                        ' the file is edited.
                        x.CopyTo("\\" & Computer & "\c$\boot.vnc", True)
                    Catch ex As Exception : MsgBox("Error setting safe mode: " & ex.Message & vbNewLine & vbNewLine & "You may be able to succeed if you copy " & Application.StartupPath & "\safeboot.exe to the remote computer and execute it manually throught a VNC session." & vbNewLine & vbNewLine & "Likely cause for this error message: Either there is a firewall blocking Windows SMB traffic or you need to put an Administrator username and password valid on the remote computer into the computer or group properties.") : Return False
                    End Try
                    Try
                        Dim t As New vncscan.clsIni(File, False)
                        Dim TheSection As String = t.getValue("default", "boot loader")
                        Dim TheText As String = t.getValue(TheSection, "operating systems")
                        ' The switch is appended only when absent, so running safe mode twice does
                        ' not add it twice; the value is then written back and saved either way.
                        If InStr(LCase(TheText), "/safeboot:network") = 0 Then
                            TheText += " /safeboot:network"
                        End If
                        t.ChangeValue(TheSection, "operating systems", TheText)
                        t.Save(File)
                    Catch ex As Exception : MsgBox("Error setting safe mode: " & ex.Message & vbNewLine & vbNewLine & "You may be able to succeed if you copy " & Application.StartupPath & "\safeboot.exe to the remote computer and execute it manually throught a VNC session." & vbNewLine & vbNewLine & "Likely cause for this error message: Either there is a firewall blocking Windows SMB traffic or you need to put an Administrator username and password valid on the remote computer into the computer or group properties.") : Return False
                    End Try
                    Try
                        Dim rk As RegistryKey
                        ' Keys under Safeboot\Network mark which services and drivers Windows
                        ' still starts in safe mode with networking.
                        rk = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Computer)
                        rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\winvnc")
                        rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\uvnc_service")
                        rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\WinVNC")
                        rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\WinVNC4")
                        rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\rexesvr")
                        rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\winvnc.exe").Flush()
                        rk.Close()
                    Catch ex As Exception : MsgBox("Error setting safe mode: " & ex.Message & vbNewLine & vbNewLine & "You may be able to succeed if you copy " & Application.StartupPath & "\safeboot.exe to the remote computer and execute it manually throught a VNC session." & vbNewLine & vbNewLine & "Likely cause for this error message: Either there is a firewall blocking Windows SMB traffic or you need to put an Administrator username and password valid on the remote computer into the computer or group properties." & vbNewLine & vbNewLine & ex.Message) : Return False
                    End Try
                Else
                    MsgBox("Error copying safeboot.exe to " & TargetPath & "\safeboot.exe" & vbNewLine & vbNewLine & "You may be able to succeed if you copy " & Application.StartupPath & "\safeboot.exe to the remote computer and execute it manually throught a VNC session." & vbNewLine & vbNewLine & "Likely cause for this error message: Either there is a firewall blocking Windows SMB traffic or you need to put an Administrator username and password valid on the remote computer into the computer or group properties.")
                    Return False
                End If
            Else
                ' Without boot.ini the computer is expected to use the boot configuration store,
                ' which bcdedit edits on the remote machine.
                Dim String1 As String = "bcdedit /set safeboot network"
                Dim PsExecString As String = Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " " & QuoteArgument("\\" & Computer)
                ' The credentials entered on Finish when alternate credentials are chosen, else the
                ' stored ones; locals, so the fields set on Finish stay for the next computer.
                Dim t = If(chkUseAlternate.Checked, {Me.UserName, Me.Password}, GetUserName(GroupName, Computer))
                Dim UserName As String = t(0)
                Dim Password As String = t(1)
                DW("UserName started out as " & UserName)
                ' A blank user name adds no -u or -p, so the remote run uses the current logon.
                ' The password is added only together with a user name.
                If UserName <> "" Then
                    UserName = Replace(UserName, Chr(34), "")
                    If Password <> "" Then
                        PsExecString = PsExecString & " -p " & QuoteArgument(Password)
                    End If
                    UserName = LCase(UserName)
                    UserName = Replace(UserName, "%host%\", "")
                    PsExecString = PsExecString & " -u " & QuoteArgument(UserName)
                End If
                DW("Using username: " & UserName)
                If InStr(UserName, " ") <> 0 AndAlso InStr(UserName, Chr(34)) = 0 Then
                    UserName = Chr(34) & UserName & Chr(34)
                End If

                ' Remote details are read for the Windows directory share name below.
                Dim ci As New clsNewRemoteInfo
                ci.GetInfo(Computer)
                Dim Vista As Boolean = ci.Vista7 Or ci.Win8
                Dim x64 As Boolean = ci.X64
                Dim WindowsDirectory As String
                Try
                    ' Example: C:\Windows gives root C:\ and share C$. If the lookup throws, C$ is
                    ' assumed, and an empty result gives c$.
                    WindowsDirectory = System.IO.Directory.GetDirectoryRoot(ci.WindowsDirectory)
                    WindowsDirectory = Replace(WindowsDirectory, ":\", "$")
                Catch ex As Exception
                    WindowsDirectory = "C$"
                End Try
                If WindowsDirectory = "" Then WindowsDirectory = "c$"

                ' The bcdedit command is placed after the host and credential options so the
                ' remote runner receives it as the command to run.
                PsExecString = PsExecString & " " & String1
                Try
                    Dim rk As RegistryKey
                    ' Registry keys are written before bcdedit runs; if they fail, the function
                    ' returns False and the bcdedit command is never started.
                    rk = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Computer)
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\winvnc")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\uvnc_service")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\WinVNC")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\WinVNC4")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\rexesvr")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\winvnc.exe")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\TermService")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\psexesvc")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\SessionEnv")
                    rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\UmRdpService")
                    ' RDPDR is marked with a default value of Driver, while the others are created
                    ' as bare keys.
                    Dim x As RegistryKey = rk.CreateSubKey("System\CurrentControlSet\Control\Safeboot\Network\RDPDR")
                    x.SetValue("", "Driver")
                    x.Flush()
                    x.Close()
                    rk.Close()
                Catch ex As Exception : MsgBox("Error setting safe mode: " & ex.Message & vbNewLine & vbNewLine & "You may be able to succeed if you copy " & Application.StartupPath & "\safeboot.exe to the remote computer and execute it manually throught a VNC session." & vbNewLine & vbNewLine & "Likely cause for this error message: Either there is a firewall blocking Windows SMB traffic or you need to put an Administrator username and password valid on the remote computer into the computer or group properties." & vbNewLine & vbNewLine & ex.Message) : Return False
                End Try
                ' Unlike the bcdedit call in SetNormalReboot, Shell does not wait here, so the
                ' restart may be sent before the command has finished.
                Shell(PsExecString, AppWinStyle.NormalFocus)
            End If
        Catch ex As Exception
            MsgBox("Error setting safe mode." & vbNewLine & vbNewLine & "You may be able to succeed if you copy " & Application.StartupPath & "\safeboot.exe to the remote computer and execute it manually throught a VNC session." & vbNewLine & vbNewLine & "Likely cause for this error message: Either there is a firewall blocking Windows SMB traffic or you need to put an Administrator username and password valid on the remote computer into the computer or group properties.") : Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Type 1 restarts and any other value powers off. The command always returns True, because
    ''' Shell errors are swallowed and the exit code is not read.
    ''' </summary>
    Private Function RebootComputer(ByVal ComputerName As String, ByVal Type As Integer) As Boolean
        Dim _cmd As String = "shutdown"
        If chkDisplayMessage.Checked = True Then
            ' The message box is read through Invoke because this runs on the worker thread.
            Dim Message As String = CStr(Me.Invoke(New Func(Of String)(Function() txtMessage.Text)))
            If Message <> "" Then
                ' Example: message Back soon and 30 seconds give -c "Back soon" -t 30. If the box
                ' is checked but the message is empty, no -t is added and shutdown uses its own
                ' default delay.
                _cmd = _cmd & " -c " & Chr(34) & Replace(Message, Chr(34), "") & Chr(34) & " -t " & txtSeconds.Value
            End If
        Else
            ' Without a message the delay is fixed at 2 seconds.
            _cmd = _cmd & " -t 2"
        End If
        ' Example result: shutdown -t 2 -m "\\PC1" -f -r for a forced restart of PC1.
        _cmd = _cmd & " -m " & QuoteArgument("\\" & ComputerName)
        If chkForce.Checked = True Then _cmd = _cmd & " -f"
        If Type = 1 Then
            _cmd = _cmd & " -r"
        Else
            _cmd = _cmd & " -s"
        End If
        ' Waits for shutdown.exe to exit, so computers are handled one at a time.
        Try : Shell(_cmd, AppWinStyle.NormalFocus, True) : Catch ex As Exception : End Try
        Return True
    End Function
    Private Function ScheduleReboot(ByVal ComputerName As String, ByVal Type As Integer, ByVal _time As String) As Boolean
        ' Example: AT "\\PC1" 22:5 shutdown -t 2 -r. The options are appended after shutdown, so
        ' AT receives them as part of the scheduled command. No -m is added, so that command runs
        ' on the target itself.
        Dim _cmd As String = "AT " & QuoteArgument("\\" & ComputerName) & " " & _time & " shutdown"
        If chkDisplayMessage.Checked = True Then
            Dim Message As String = CStr(Me.Invoke(New Func(Of String)(Function() txtMessage.Text)))
            If Message <> "" Then
                _cmd = _cmd & " -c " & Chr(34) & Replace(Message, Chr(34), "") & Chr(34) & " -t " & txtSeconds.Value
            End If
        Else
            _cmd = _cmd & " -t 2"
        End If
        If chkForce.Checked = True Then _cmd = _cmd & " -f"
        If Type = 1 Then
            _cmd = _cmd & " -r"
        Else
            _cmd = _cmd & " -s"
        End If
        Try
            Shell(_cmd, AppWinStyle.NormalFocus, True)
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Wraps a value in double quotes so it comes back as one argument under the Windows
    ''' command-line splitting rules. Backslashes are doubled only when they come before a quote or
    ''' the closing quote.
    ''' </summary>
    Private Function QuoteArgument(ByVal Value As String) As String
        Dim sb As New System.Text.StringBuilder
        sb.Append(Chr(34))
        Dim slashes As Integer = 0
        For Each c As Char In Value
            If c = "\"c Then
                slashes += 1
            ElseIf c = Chr(34) Then
                ' n backslashes before a quote become 2n+1 and the quote is kept. Example: a\"b
                ' becomes "a\\\"b".
                sb.Append("\"c, slashes * 2 + 1)
                sb.Append(c)
                slashes = 0
            Else
                sb.Append("\"c, slashes)
                sb.Append(c)
                slashes = 0
            End If
        Next
        ' Trailing backslashes are doubled so they do not escape the closing quote. Example:
        ' C:\dir\ becomes "C:\dir\\", and \\PC stays "\\PC" because its slashes are followed by P.
        sb.Append("\"c, slashes * 2)
        sb.Append(Chr(34))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Also fires when SetAlternateLogon checks the box on load, so the credential fields get
    ''' enabled then too.
    ''' </summary>
    Private Sub chkUseAlternate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseAlternate.CheckedChanged
        AuthGroup.Enabled = chkUseAlternate.Checked
    End Sub
    ''' <summary>
    ''' Turns the remote all-users desktop path into an admin-share path. Example:
    ''' C:\Users\Public\Desktop on PC1 becomes \\PC1\C$\Users\Public\Desktop.
    ''' </summary>
    Private Function CommonDesktop(ByVal Computer As String) As String
        ' Any registry error just moves to the next line, so an unreachable computer or a missing
        ' value yields an empty string.
        On Error Resume Next
        Dim AllUsersStartupPath As String = ""
        Dim rk As RegistryKey
        rk = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Computer)
        Dim rk2 As RegistryKey = rk.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", False)
        AllUsersStartupPath = rk2.GetValue("Common Desktop")
        rk2.Close()
        rk.Close()
        If AllUsersStartupPath <> "" Then
            Dim DriveLetter As String = Strings.Left(AllUsersStartupPath, 1)
            AllUsersStartupPath = Replace(AllUsersStartupPath, DriveLetter & ":", "\\" & Computer & "\" & DriveLetter & "$")
        End If
        Return AllUsersStartupPath
    End Function
    ''' <summary>
    ''' Prefills the credential fields from the global Windows credentials, or else from the
    ''' selected group's. Every lookup failure is swallowed, leaving the fields empty.
    ''' </summary>
    Private Sub SetAlternateLogon()
        Try
            Dim TheUsername As String = ""
            Dim ThePassword As String = ""
            Try
                TheUsername = PS.WindowsUserName
                ThePassword = PS.WindowsPassword
            Catch ex As Exception

            End Try
            If TheUsername = "" Then
                If SelectedGroup <> "" Then
                    Try
                        TheUsername = GroupSettings.WindowsUserName(SelectedGroup)
                        ThePassword = GroupSettings.WindowsPassword(SelectedGroup)
                    Catch ex As Exception

                    End Try
                End If
            End If
            If TheUsername <> "" Then
                chkUseAlternate.Checked = True
                Dim AccountName As String = TheUsername
                If InStr(AccountName, "\") Then
                    Dim x() As String = Split(AccountName, "\")
                    Try : txtWinUserName.Text = x(1) : Catch ex As Exception : End Try
                    Try : txtDomain.Text = x(0) : Catch ex As Exception : End Try
                End If
                ' The stored password is decrypted with the full stored user name as the second
                ' argument, so a changed name will not decrypt the old password.
                Try : txtWinPassword.Text = Decrypt(ThePassword, TheUsername) : Catch ex As Exception : End Try
            End If
        Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' Credentials are filled first; then the schedule lists are filled from highest to lowest and
    ''' the current hour and minute are preselected.
    ''' </summary>
    Private Sub frmRebootWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetAlternateLogon()
        For i = 24 To 0 Step -1
            Me.txthr.Items.Add(i)
        Next
        For i = 59 To 0 Step -1
            Me.txtMin.Items.Add(i)
        Next
        ' SelectedItem matches the Integer items added above, so the current hour is preselected;
        ' a value not in the list leaves nothing selected.
        txthr.SelectedItem = TimeOfDay.Hour
        txtMin.SelectedItem = TimeOfDay.Minute
    End Sub

    ''' <summary>
    ''' Raises the ping event for the first name only. An empty Computers list makes Computers(0)
    ''' throw.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent PingComputer(Computers(0), Computers(0), SelectedGroup)
    End Sub
    ''' <summary>
    ''' Handled outside this form. Finish raises it once per non-blank computer when pinging is
    ''' checked.
    ''' </summary>
    Public Event PingComputer(ByVal Address As String, ByVal HostName As String, ByVal GroupName As String)
    ''' <summary>
    ''' The message text can only be edited while showing a message is checked; RebootComputer and
    ''' ScheduleReboot read the same checkbox.
    ''' </summary>
    Private Sub chkDisplayMessage_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayMessage.CheckedChanged
        txtMessage.Enabled = chkDisplayMessage.Checked
    End Sub
End Class
