' Rebuilds one RDP tab for each computer saved in LastTabs: it creates a SelrolioRDP control,
' places it in a new RightTab page and starts its connection. Settings are layered in order. The
' PS values come first, then the group's values when GroupSettings.TS_Override is set, then the
' computer's own values when gComputer.TS_Override is set, so each later layer overwrites the one
' before. The form fields TermTab and tPage are reassigned for every computer and hold the last
' tab built when the loop ends. Almost every setting is assigned before RDP.Connect; only the PS
' full-screen value is applied after it.
Imports RDPNew
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub ReconnectRDPTabs()
        ' Stays True throughout and is used only to compare against PS.CaptureWindowsKey when
        ' choosing the keyboard hook mode.
        Dim FullScreen As Boolean = True
        ' The splitter size is read once, before any tab is added, and becomes the desktop size of
        ' every session that has no fixed resolution.
        Dim _width As Integer = SplitContainer1.Width
        Dim _height As Integer = SplitContainer1.Height
        ' Paired with ResumeLayout(True) at the end; the outer Catch does not rethrow, so both the
        ' normal and the error path reach it.
        RightTab.SuspendLayout()

        ' This Try wraps the whole loop. Any exception not caught by an inner block stops
        ' reconnecting the remaining computers, and the Catch below reports it.
        Try
            ' The upper bound is evaluated once, so the loop visits each saved entry in order;
            ' with an empty list the body never runs.
            For intLastTabs As Integer = 0 To LastTabs.Computers.Count - 1
                DW("Connecting to new RDP")
                Dim GroupName As String = ""
                Dim Computer As String = ""
                Dim Address As String = ""
                Dim c As String
                Dim h As String

                Dim g As Integer

                If LastTabs.Computers.Count > 0 Then
                    GroupName = LastTabs.Computers(intLastTabs).GroupName
                    Computer = LastTabs.Computers(intLastTabs).ComputerName
                    Address = LastTabs.Computers(intLastTabs).Address
                    ' Indexes 0 and 1 of the returned array are both read. An array with fewer
                    ' than two elements throws into the outer handler and ends the loop.
                    Dim uname() As String = GetUserName(GroupName, Computer)
                    TermTab = New RDPNew.SelrolioRDP(Computer, GroupName, uname(0), uname(1), PS.SettingsRoot, Computer)
                    ' Each new control gets its own handlers. These route its close requests to
                    ' the form's TermTab_ShouldClose and TermTab_ShouldCloseAll.
                    AddHandler TermTab.ShouldClose, AddressOf TermTab_ShouldClose
                    AddHandler TermTab.ShouldCloseAll, AddressOf TermTab_ShouldCloseAll
                    ' g is set to 0 for every computer, so the Case 0 branch below is the one this
                    ' loop applies. h keeps the computer name and c keeps the address.
                    g = 0
                    h = Computer
                    Dim c2 As New Selrolio.CoolStuff
                    c = Address
                Else
                    Exit Sub
                End If
                DW("RDP Address: " & Address & " Group: " & GroupName & " HostName: " & Computer)
                c = Replace(c, " ", "")
                tPage = New DevComponents.DotNetBar.TabItem
                ' The control is docked to fill the new page's AttachedControl, so it follows the
                ' page's size.
                tPage = RightTab.CreateTab(c)
                tPage.AttachedControl.Controls.Add(TermTab)
                TermTab.Dock = DockStyle.Fill

                Try
                    ' This provisional tag is replaced by the same kind of value at the ID step
                    ' further down.
                    tPage.Tag = c & "." & Now.ToString
                Catch ex As Exception : MsgBox(ex.ToString) : End Try

                Try

                    ' When PS.CaptureWindowsKey is True, KeyboardHookMode becomes 1, which sends
                    ' Windows key combinations to the remote session. When it is False the mode is
                    ' 0 and they stay local. The same choice is made again after the settings
                    ' below.
                    Select Case PS.CaptureWindowsKey
                        Case True
                            If PS.CaptureWindowsKey = FullScreen Then
                                TermTab.RDP.SecuredSettings.KeyboardHookMode = 1
                            End If
                        Case False
                            TermTab.RDP.SecuredSettings.KeyboardHookMode = 0
                    End Select

                Catch ex As Exception : MsgBox(ex.ToString) : End Try

                ' The three layers follow. PS values are set first, the group override next, then
                ' the computer override.
                Select Case g
                    Case 0 ' RDP
                        Dim resX As Integer = Val(PS.RDP_Resolution)
                        TermTab.RDP.DesktopWidth = _width
                        TermTab.RDP.DesktopHeight = _height

                        ' The assignments share one Try. If one throws, the lines after it in this
                        ' block are skipped; for example, a failing RedirectPorts skips
                        ' EnableWindowsKey here, though that key is set again later.
                        Try
                            TermTab.RDP.AdvancedSettings2.RedirectPorts = PS.RDP_RedirectPorts
                            TermTab.RDP.AdvancedSettings2.RedirectPrinters = PS.RDP_RedirectPrinters
                            TermTab.RDP.AdvancedSettings2.RedirectDrives = PS.RDP_RedirectDrives
                            TermTab.RDP.AdvancedSettings2.EnableAutoReconnect = PS.RDP_Reconnect
                            TermTab.RDP.AdvancedSettings2.MaxReconnectAttempts = PS.RDP_MaxAttempts
                            TermTab.RDP.AdvancedSettings7.EnableWindowsKey = 1
                        Catch
                        End Try
                        ' The PS layer can only turn NLA on. The group and computer layers set
                        ' AuthenticationLevel and CredSSP in both directions.
                        Try
                            If PS.RDP_NLA = True Then
                                TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 2
                                TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = True
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            TermTab.RDP.AdvancedSettings2.SmartSizing = True
                        Catch ex As Exception
                        End Try

                        Try
                            TermTab.RDP.AdvancedSettings2.RDPPort = PS.RDPPort
                        Catch ex As Exception
                        End Try

                        Try
                            ' ================================
                            ' ====== DEFAULT USER NAME ======
                            ' ================================
                            Dim cg As New clsGeneral
                            ' The username is taken only when PS.RDP_Login is non-empty. A
                            ' password is set only when both login and password are non-empty,
                            ' with the login used as the Decrypt key.
                            If PS.RDP_Login <> "" Then TermTab.RDP.UserName = PS.RDP_Login
                            If PS.RDP_Password <> "" And PS.RDP_Login <> "" Then
                                Decrypt(PS.RDP_Password, PS.RDP_Login)
                                TermTab.RDP.AdvancedSettings.ClearTextPassword = Decrypt(PS.RDP_Password, PS.RDP_Login)
                            End If
                        Catch ex As Exception
                        End Try
                        ' Group layer: every value here overwrites the PS value set above, each in
                        ' its own Try so that one failure does not skip the rest.
                        If GroupSettings.TS_Override(GroupName) = True Then

                            ' The port is replaced only when the group has a non-empty one;
                            ' otherwise the PS port stays.
                            If GroupSettings.RDPPort(GroupName) <> "" Then
                                Try
                                    TermTab.RDP.AdvancedSettings2.RDPPort = GroupSettings.RDPPort(GroupName)
                                Catch ex As Exception : End Try
                            End If
                            resX = Val(GroupSettings.RDP_Resolution(GroupName))
                            Try
                                TermTab.RDP.DesktopWidth = _width
                                TermTab.RDP.DesktopHeight = _height
                            Catch ex As Exception : End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.SmartSizing = True
                            Catch : End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.RedirectPorts = GroupSettings.RDP_RedirectPorts(GroupName)
                            Catch : End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.RedirectPrinters = GroupSettings.RDP_RedirectPrinters(GroupName)
                            Catch : End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.RedirectDrives = GroupSettings.RDP_RedirectDrives(GroupName)
                            Catch : End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.EnableAutoReconnect = GroupSettings.RDP_Reconnect(GroupName)
                            Catch : End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.MaxReconnectAttempts = GroupSettings.RDP_MaxAttempts(GroupName)
                            Catch : End Try
                            Try
                                ' The console setting is applied only when rdp6() returns True.
                                If rdp6() = True Then
                                    TermTab.RDP.AdvancedSettings5.ConnectToAdministerServer = GroupSettings.RDP_Console(GroupName)
                                End If
                            Catch : End Try
                            Try
                                ' AuthenticationLevel 2 with CredSSP enabled turns NLA on. Level 0
                                ' with CredSSP disabled turns it off, which overrides an NLA
                                ' setting made in the PS layer.
                                If GroupSettings.RDP_NLA(GroupName) = True Then
                                    TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 2
                                    TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = True
                                Else
                                    TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 0
                                    TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = False
                                End If
                            Catch : End Try

                            ' This line has no Try of its own, so an exception here ends the whole
                            ' loop through the outer handler.
                            TermTab.RDP.AdvancedSettings7.GrabFocusOnConnect = True

                            Try
                                ' ================================
                                ' ====== DEFAULT USER NAME ======
                                ' ================================
                                Dim g2 As New clsGeneral
                                ' Group credentials replace the PS ones only when the group login
                                ' is non-empty. The password again needs both values and is
                                ' decrypted with the login as key.
                                If GroupSettings.RDP_Login(GroupName) <> "" Then TermTab.RDP.UserName = GroupSettings.RDP_Login(GroupName)

                                If GroupSettings.RDP_Password(GroupName) <> "" And GroupSettings.RDP_Login(GroupName) <> "" Then
                                    Decrypt(GroupSettings.RDP_Password(GroupName), GroupSettings.RDP_Login(GroupName))
                                    TermTab.RDP.AdvancedSettings.ClearTextPassword = Decrypt(GroupSettings.RDP_Password(GroupName), GroupSettings.RDP_Login(GroupName))
                                End If
                            Catch ex As Exception
                            End Try

                        End If
                        ' The last access time is stored as short date plus short time in the
                        ' current culture before the connection is attempted.
                        gComputer.LastAccess(Computer, GroupName) = Now.ToShortDateString & " " & Now.ToShortTimeString

                        ' Computer layer: it applies only when this computer, identified by h and
                        ' the group, has its own override.
                        If gComputer.TS_Override(h, GroupName) = True Then
                            resX = gComputer.TS_Resolution(h, GroupName)
                            ' The stored index picks the size. For example, index 2 gives 1024 by
                            ' 760 and index 4 gives the splitter size. Case Else leaves the
                            ' earlier size in place until the range check below.
                            Select Case resX

                                Case 0 ' 640 x 480
                                    TermTab.RDP.DesktopWidth = 640
                                    TermTab.RDP.DesktopHeight = 480
                                Case 1 ' 800 x 600
                                    TermTab.RDP.DesktopWidth = 800
                                    TermTab.RDP.DesktopHeight = 600
                                Case 2 ' 1024 x 760
                                    TermTab.RDP.DesktopWidth = 1024
                                    TermTab.RDP.DesktopHeight = 760
                                Case 3 ' 1280 x 1024
                                    TermTab.RDP.DesktopWidth = 1280
                                    TermTab.RDP.DesktopHeight = 1024
                                Case 4 ' Full Screen
                                    TermTab.RDP.DesktopWidth = _width
                                    TermTab.RDP.DesktopHeight = _height
                                Case Else
                            End Select

                            '================================
                            '====== SCREEN RESOLUTION ======
                            '================================
                            If resX < 0 OrElse resX > 4 Then
                                ' An index such as -1 or 5 falls back to the splitter size
                                ' captured before the loop.
                                TermTab.RDP.DesktopWidth = _width
                                TermTab.RDP.DesktopHeight = _height
                            End If
                            TermTab.RDP.AdvancedSettings7.EnableWindowsKey = 1

                            Try
                                Try
                                    TermTab.RDP.AdvancedSettings2.SmartSizing = True
                                Catch ex As Exception
                                End Try


                                Try
                                    ' ================================
                                    ' ====== RDP PORT ======
                                    ' ================================
                                    Dim rp As String = gComputer.RDPPort(h, GroupName)
                                    If IsNumeric(rp) = True Then
                                        TermTab.RDP.AdvancedSettings2.RDPPort = rp
                                    Else
                                        TermTab.RDP.AdvancedSettings2.RDPPort = "3389"
                                    End If
                                Catch ex As Exception
                                    DW("Error while setting RDP Port: " & ex.ToString)
                                End Try

                                Try

                                    ' ================================
                                    ' ====== FULL SCREEN ======
                                    ' ================================
                                    TermTab.RDP.FullScreen = gComputer.TS_FullScreen(h, GroupName)
                                Catch ex As Exception
                                End Try

                                Try

                                    ' ================================
                                    ' ====== SHARE PORTS ======
                                    ' ================================
                                    TermTab.RDP.AdvancedSettings2.RedirectPorts = PS.RDP_RedirectPorts
                                Catch ex As Exception
                                End Try

                                Try
                                    ' ================================
                                    ' ====== PRINTERS ======
                                    ' ================================
                                    TermTab.RDP.AdvancedSettings2.RedirectPrinters = PS.RDP_RedirectPrinters
                                Catch ex As Exception
                                End Try

                                Try
                                    ' ================================
                                    ' ====== DRIVES ======
                                    ' ================================
                                    TermTab.RDP.AdvancedSettings2.RedirectDrives = PS.RDP_RedirectDrives
                                Catch ex As Exception
                                End Try

                                Try
                                    ' ================================
                                    ' ====== RECONNECT ======
                                    ' ================================
                                    TermTab.RDP.AdvancedSettings2.EnableAutoReconnect = PS.RDP_Reconnect
                                Catch ex As Exception
                                End Try

                                Try
                                    ' ================================
                                    ' ====== MAX ATTEMPTS ======
                                    ' ================================
                                    TermTab.RDP.AdvancedSettings3.MaxReconnectAttempts = PS.RDP_MaxAttempts
                                Catch ex As Exception
                                End Try

                                Try
                                    ' ================================
                                    ' ====== ADMIN CONSOLE ======
                                    ' ================================
                                    TermTab.RDP.AdvancedSettings6.ConnectToAdministerServer = gComputer.RDP_Console(h, GroupName)
                                Catch ex As Exception
                                End Try
                            Catch ex As Exception
                            End Try

                            Try

                                ' ================================
                                ' ====== NETWORK LEVEL AUTHENTICATION ======
                                ' ================================
                                If gComputer.RDP_NLA(h, GroupName) = True Then
                                    ' The computer's NLA setting is written in both directions, so
                                    ' it has the final say over the PS and group layers.
                                    TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 2
                                    TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = True
                                Else
                                    TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 0
                                    TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = False
                                End If

                            Catch ex As Exception
                            End Try
                            Try
                                ' Credential order: the computer's own username and password come
                                ' first. Only when that username is empty, and
                                ' LocalNetworkTabSelected() returns True and the group has
                                ' UseTSLogin, are the group's Windows credentials used.
                                If gComputer.TS_UserName(h, GroupName) <> "" Then
                                    TermTab.RDP.UserName = gComputer.TS_UserName(h, GroupName)
                                    ' The password is read only when a username was set, and it is
                                    ' decrypted with that username as the key.
                                    If gComputer.TS_Password(h, GroupName) <> "" Then
                                        Dim pss As String = Decrypt(gComputer.TS_Password(h, GroupName), gComputer.TS_UserName(h, GroupName))
                                        TermTab.RDP.AdvancedSettings.ClearTextPassword = pss
                                    End If
                                ElseIf LocalNetworkTabSelected() = True Then

                                    If GroupSettings.UseTSLogin(GroupName) = True Then
                                        If GroupSettings.WindowsUserName(GroupName) <> "" Then
                                            TermTab.RDP.UserName = GroupSettings.WindowsUserName(GroupName)
                                            If GroupSettings.WindowsPassword(GroupName) <> "" Then
                                                TermTab.RDP.AdvancedSettings2.ClearTextPassword = Decrypt(GroupSettings.WindowsPassword(GroupName), GroupSettings.WindowsUserName(GroupName))
                                            End If
                                        End If
                                    End If
                                End If
                            Catch : End Try
                        End If
                        TermTab.RDP.AdvancedSettings7.EnableWindowsKey = 1

                    ' This branch uses the PS values plus the group's console flag. It writes
                    ' ConnectToAdministerServer when rdp6() is True and ConnectToServerConsole
                    ' otherwise.
                    Case 1 ' TS

                        gComputer.LastAccess(h, GroupName) = Now.ToShortDateString & " " & Now.ToShortTimeString
                        Dim szWidth As Integer = Val(PS.RDP_Resolution)
                        TermTab.RDP.DesktopWidth = _width
                        TermTab.RDP.DesktopHeight = _height

                        Try
                            TermTab.RDP.AdvancedSettings2.SmartSizing = True
                            TermTab.RDP.AdvancedSettings2.RedirectPorts = PS.RDP_RedirectPorts
                            TermTab.RDP.AdvancedSettings2.RedirectPrinters = PS.RDP_RedirectPrinters
                            TermTab.RDP.AdvancedSettings2.RedirectDrives = PS.RDP_RedirectDrives
                            TermTab.RDP.AdvancedSettings2.EnableAutoReconnect = PS.RDP_Reconnect
                            TermTab.RDP.AdvancedSettings3.MaxReconnectAttempts = PS.RDP_MaxAttempts
                            If rdp6() = True Then

                                TermTab.RDP.AdvancedSettings6.ConnectToAdministerServer = GroupSettings.RDP_Console(GroupName)
                            Else
                                TermTab.RDP.AdvancedSettings3.ConnectToServerConsole = GroupSettings.RDP_Console(GroupName)
                            End If
                        Catch
                        End Try
                        ' The PS login takes priority here. The group's Windows credentials are a
                        ' fallback only when the PS login is empty, LocalNetworkTabSelected()
                        ' returns True and the group has UseTSLogin enabled.
                        Try
                            ' ================================
                            ' ====== DEFAULT USER NAME ======
                            ' ================================
                            If PS.RDP_Login <> "" Then
                                TermTab.RDP.UserName = PS.RDP_Login
                                If PS.RDP_Password <> "" Then
                                    TermTab.RDP.AdvancedSettings.ClearTextPassword = Decrypt(PS.RDP_Password, PS.RDP_Login)
                                End If
                            ElseIf LocalNetworkTabSelected() = True Then
                                If GroupSettings.UseTSLogin(GroupName) = True Then
                                    If GroupSettings.WindowsUserName(GroupName) <> "" Then
                                        TermTab.RDP.UserName = GroupSettings.WindowsUserName(GroupName)
                                        If GroupSettings.WindowsPassword(GroupName) <> "" Then
                                            TermTab.RDP.AdvancedSettings2.ClearTextPassword = Decrypt(GroupSettings.WindowsPassword(GroupName), GroupSettings.WindowsUserName(GroupName))
                                        End If
                                    End If
                                End If
                            End If
                        Catch : End Try
                End Select

                ' These two assignments have no Try, so a failure ends the loop through the outer
                ' handler.
                TermTab.RDP.AdvancedSettings7.EnableWindowsKey = 1
                TermTab.RDP.AdvancedSettings7.GrabFocusOnConnect = True

                Try

                    ' ================================
                    ' ===== CAPTURE WINDOWS KEY =======
                    ' ================================

                    Select Case PS.CaptureWindowsKey
                        Case True
                            If PS.CaptureWindowsKey = FullScreen Then
                                TermTab.RDP.SecuredSettings.KeyboardHookMode = 1

                            End If
                        Case False
                            TermTab.RDP.SecuredSettings.KeyboardHookMode = 0

                    End Select


                Catch ex As Exception : MsgBox(ex.ToString) : End Try
                ' Set for every tab regardless of which layers were applied.
                TermTab.RDP.AdvancedSettings6.allowBackgroundInput = 1

                ' The control's size is matched to the page's display area before connecting.
                TermTab.RDP.Width = tPage.DisplayRectangle.Width
                TermTab.RDP.Height = tPage.DisplayRectangle.Height
                ' Server must be set before Connect below; it is the space-stripped address.
                TermTab.RDP.Server = c

                Try
                    ' The same ID goes on both the tab's Tag and the control's MyID, which lets
                    ' the two be matched later. Two entries with the same address processed within
                    ' the same second get the same ID.
                    Dim pid As String = c & "." & Now.ToString
                    tPage.Tag = pid
                    TermTab.MyID = pid
                    ' Name keeps the full host name; only Text and Tooltip are shortened further
                    ' down.
                    tPage.Name = h
                    tPage.Text = h
                    tPage.Tooltip = LCase(h)
                Catch ex As Exception : MsgBox(ex.ToString) : End Try
                ' The time is declared inside the loop, so each lambda below captures its own
                ' iteration's connect time. That time is passed in place of the event's tab ID
                ' argument.
                Dim ConnectTime As String = Now.ToString
                cLog.ConnectAction(h, GroupName, ConnectTime, "Connecting to RDP (New)", 1)
                AddHandler TermTab.ConnectionUpdate, Sub(up, host, grp, tabID) TermTab_ConnectionUpdate(up, host, grp, ConnectTime)

                ' Every session setting above must already be assigned here.
                TermTab.RDP.Connect()

                Dim rdpfs As String = PS.RDP_FullScreen

                If gComputer.TS_Override(h, GroupName) = False Then
                    Try
                        ' This runs after Connect and uses the general setting when the computer
                        ' has no override. A value that cannot convert to
                        ' Boolean throws and is ignored.
                        TermTab.RDP.FullScreen = rdpfs
                    Catch ex As Exception
                    End Try
                End If
                tPage.Visible = True
                ' The host name is cut at the first dot for display. For example,
                ' "srv01.corp.local" shows as "SRV01" with the tooltip "srv01".
                If InStr(h, ".") <> 0 Then
                    h = Microsoft.VisualBasic.Left(h, InStr(h, ".") - 1)
                End If
                tPage.Text = UCase(h)
                tPage.Tooltip = LCase(h)

                ' The tab strip is hidden while the selection moves to the last tab in its list,
                ' then shown again.
                RightTab.Visible = False
                RightTab.SelectedTabIndex = RightTab.Tabs.Count - 1
                RightTab.Visible = True
            Next
        Catch ex As Exception
            DW(ex.ToString)
            ' The message depends on rdp6(). When it returns False the user is offered a download
            ' page; otherwise the exception text is shown.
            If rdp6() = False Then
                Dim t As MsgBoxResult = MsgBox("Error: RDP version too low.  You need to uprgade to the latest RDP Client for this to work." & vbCrLf & vbCrLf & "Would you like to be taken to the Microsoft download page?", MsgBoxStyle.YesNo, "Out of date RDP Client")
                If t = MsgBoxResult.Yes = True Then
                    Process.Start("http://support.microsoft.com/kb/925876")
                End If
            Else
                MsgBox(ex.ToString)
            End If
        End Try

        ' This runs after both the normal loop and the outer Catch, and it lays out all the tabs
        ' added.
        RightTab.ResumeLayout(True)
        Me.ResumeLayout()
    End Sub

End Class
