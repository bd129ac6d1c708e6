' Opens one Remote Desktop tab for each computer selected in lstClients, inside the RightTab tab
' strip. For each item it first refreshes the stored DNS address at most once per day. It then
' picks the host name or IP to connect to and builds a SelrolioRDP control on a new tab. Settings
' are layered so that later writes win: global PS values come first, then GroupSettings when the
' group has TS_Override, then gComputer values when the computer has TS_Override. A few keyboard
' and focus settings are written last, after which the control connects and the open tabs are
' saved.
Partial Public Class frmMain
    Inherits Form

    Private Sub Connect2RDP_New()

        Const RU As Boolean = True

        ' Layout of both the tab strip and the form is held off while tabs are created, and the
        ' wait cursor is shown. All three are restored after the outer Try, so they are undone
        ' even when an exception stops the loop.
        RightTab.SuspendLayout()
        Me.SuspendLayout()
        Me.Cursor = Cursors.WaitCursor

        Try
            ' Each selected item gets its own SelrolioRDP control and tab. TermTab and tPage are
            ' form-level fields that are overwritten each pass, so after the loop they refer to
            ' the last connection opened.
            For YU = 0 To lstClients.SelectedItems.Count - 1
                DW("Connecting to new RDP")
                Dim FomWidth As Integer, FormHeight As Integer
                Dim IPaddress As String, sItemTake As String
                ' The remote desktop is sized from SplitContainer1 as it is at the start of this
                ' pass. These two values feed every resolution branch below that does not pick a
                ' fixed size.
                FomWidth = SplitContainer1.Width
                FormHeight = SplitContainer1.Height

                Dim iResTemp As Integer
                Dim sPort As Integer

                If lstClients.SelectedItems.Count > 0 Then
                    ' GetUserName returns a pair for this host and group, and its first two
                    ' entries go straight into the control's constructor next to the settings
                    ' root.
                    Dim mUser = GetUserName(SelectedGroup, lstClients.SelectedItems(YU).Text)
                    TermTab = New RDPNew.SelrolioRDP(lstClients.SelectedItems(YU).Text, SelectedGroup, mUser(0), mUser(1), PS.SettingsRoot, lstClients.SelectedItems(YU).Text)
                    ' The close events are wired to every control as it is created, so each tab
                    ' can ask the form to close itself or all tabs.
                    AddHandler TermTab.ShouldClose, AddressOf TermTab_ShouldClose
                    AddHandler TermTab.ShouldCloseAll, AddressOf TermTab_ShouldCloseAll
                    iResTemp = 0
                    Dim usingIP As Boolean
                    sItemTake = lstClients.SelectedItems(YU).Text

                    Dim NewIP As New Selrolio.CoolStuff
                    Dim OriginalIP As String, CurrentDate As DateTime
                    CurrentDate = New DateTime
                    ' The date of the last DNS lookup is stored per host and group. Only the date
                    ' part is compared, so the name is resolved again at most once per calendar
                    ' day, e.g. last lookup yesterday 23:59 and connect today 00:01 resolves
                    ' again.
                    CurrentDate = gComputer.LastDNSlookup(sItemTake, SelectedGroup)
                    If CurrentDate.Date <> Now.Date Then
                        OriginalIP = Selrolio.CoolStuff.ResolveToIP(sItemTake)
                        If IsRealIP(OriginalIP) And OriginalIP <> "0.0.0.0" And PS.DisableDNSCheck = False Then
                            gComputer.IPAddress(sItemTake, SelectedGroup) = OriginalIP
                            ' Column 1 of the list row shows the stored address, and the choice of
                            ' target just below reads that column.
                            lstClients.SelectedItems(YU).SubItems(1).Text = gComputer.IPAddress(sItemTake, SelectedGroup)
                            gComputer.LastDNSlookup(sItemTake, SelectedGroup) = Now
                        End If
                    End If

                    ' The IP from column 1 is used only when the column holds a real IP and the
                    ' computer is set to use its IP. In every other case the list text, the host
                    ' name, is the connection target.
                    If (IsRealIP(lstClients.SelectedItems(YU).SubItems(1).Text)) Then
                        usingIP = gComputer.ShouldUseIP(lstClients.SelectedItems(YU).Text, SelectedGroup)
                        IPaddress = gComputer.IPAddress(lstClients.SelectedItems(YU).Text, SelectedGroup)
                        If usingIP = True Then
                            IPaddress = lstClients.SelectedItems(YU).SubItems(1).Text
                        Else
                            IPaddress = lstClients.SelectedItems(YU).Text
                        End If
                    Else
                        IPaddress = gComputer.IPAddress(sItemTake, SelectedGroup)
                        IPaddress = lstClients.SelectedItems(YU).Text
                    End If
                Else
                    Exit Sub
                End If

                ' Spaces are removed so the same string serves as the tab caption, the LastTabs
                ' entry and RDP.Server.
                IPaddress = Replace(IPaddress, " ", "")
                tPage = New DevComponents.DotNetBar.TabItem
                tPage = RightTab.CreateTab(IPaddress)
                ' The panel that CreateTab attached to the tab hosts the RDP control, which fills
                ' it.
                Dim oTab As DevComponents.DotNetBar.TabControlPanel = DirectCast(tPage.AttachedControl, DevComponents.DotNetBar.TabControlPanel)
                tPage.AttachedControl = oTab
                oTab.Controls.Add(TermTab)
                TermTab.Dock = DockStyle.Fill
                ' The computer is recorded in LastTabs with its resolved target before any
                ' settings are applied.
                LastTabs.AddComputer(lstClients.SelectedItems(YU).Text, IPaddress, SelectedGroup, lstClients.SelectedItems(YU).Text)
                Try
                    tPage.Tag = IPaddress & "." & Now.ToString
                    tPage.Tooltip = IPaddress
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                Try
                    ' Keyboard hook mode follows PS.CaptureWindowsKey here, and the same choice is
                    ' written again after all branches.
                    Select Case PS.CaptureWindowsKey
                        Case True
                            TermTab.RDP.SecuredSettings.KeyboardHookMode = 1
                        Case Else

                            TermTab.RDP.SecuredSettings.KeyboardHookMode = 0
                    End Select

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                Select Case iResTemp
                    Case 0
                        sPort = Val(PS.RDP_Resolution)
                        ' The base case always starts with the window size. Group and computer
                        ' overrides may replace it further down.
                        TermTab.RDP.DesktopWidth = FomWidth
                        TermTab.RDP.DesktopHeight = FormHeight
                        TermTab.AutoCloseTabsOnLogoff = PS.CloseRDPWhenLoggedOff
                        ' Each ActiveX property is set inside its own Try with an empty Catch, so
                        ' a property the installed client lacks does not stop the remaining
                        ' settings from being applied.
                        Try
                            TermTab.RDP.AdvancedSettings2.RedirectPorts = PS.RDP_RedirectPorts
                            TermTab.RDP.AdvancedSettings2.RedirectPrinters = PS.RDP_RedirectPrinters
                            TermTab.RDP.AdvancedSettings2.RedirectDrives = PS.RDP_RedirectDrives
                            TermTab.RDP.AdvancedSettings2.EnableAutoReconnect = PS.RDP_Reconnect
                            TermTab.RDP.AdvancedSettings2.MaxReconnectAttempts = PS.RDP_MaxAttempts

                            TermTab.RDP.AdvancedSettings7.EnableWindowsKey = 1
                        Catch ex As Exception

                        End Try

                        Try

                            TermTab.AutoScaleMode = AutoScaleMode.None
                            TermTab.RDP.AdvancedSettings5.SmartSizing = False
                        Catch ex As Exception

                        End Try
                        ' The global NLA option only switches NLA on. It never clears it, so the
                        ' control's default stays when PS.RDP_NLA is False.
                        Try
                            If PS.RDP_NLA Then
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
                            Dim clsGen2 As New clsGeneral
                            ' The user name is set whenever a global login exists. The password is
                            ' decrypted and set only when both login and stored password are
                            ' non-empty, and Decrypt receives the login with the stored text.
                            If PS.RDP_Login <> "" Then TermTab.RDP.UserName = PS.RDP_Login
                            If PS.RDP_Password <> "" And PS.RDP_Login <> "" Then
                                Decrypt(PS.RDP_Password, PS.RDP_Login)
                                TermTab.RDP.AdvancedSettings.ClearTextPassword = Decrypt(PS.RDP_Password, PS.RDP_Login)
                            End If
                        Catch ex As Exception

                        End Try

                        ' A group with TS_Override replaces the global port, size, redirection,
                        ' reconnect, NLA and credential values with the group's. Unlike the global
                        ' block, NLA is set explicitly both ways here.
                        If GroupSettings.TS_Override(SelectedGroup) Then
                            ' An empty group port leaves the port set from PS.RDPPort in place.
                            If GroupSettings.RDPPort(SelectedGroup) <> "" Then
                                Try
                                    TermTab.RDP.AdvancedSettings2.RDPPort = GroupSettings.RDPPort(SelectedGroup)
                                Catch ex As Exception

                                End Try

                            End If
                            sPort = Val(GroupSettings.RDP_Resolution(SelectedGroup))
                            Try
                                TermTab.RDP.DesktopWidth = FomWidth
                                TermTab.RDP.DesktopHeight = FormHeight
                            Catch ex As Exception

                            End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.SmartSizing = True
                            Catch ex As Exception

                            End Try

                            Try
                                TermTab.RDP.AdvancedSettings2.RedirectPorts = GroupSettings.RDP_RedirectPorts(SelectedGroup)
                            Catch ex As Exception

                            End Try
                            Try

                                TermTab.RDP.AdvancedSettings2.RedirectPrinters = GroupSettings.RDP_RedirectPrinters(SelectedGroup)
                            Catch ex As Exception

                            End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.RedirectDrives = GroupSettings.RDP_RedirectDrives(SelectedGroup)
                            Catch ex As Exception

                            End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.EnableAutoReconnect = GroupSettings.RDP_Reconnect(SelectedGroup)
                            Catch ex As Exception

                            End Try
                            Try
                                TermTab.RDP.AdvancedSettings2.MaxReconnectAttempts = GroupSettings.RDP_MaxAttempts(SelectedGroup)
                            Catch ex As Exception

                            End Try
                            Try
                                ' Console or admin mode is set only when rdp6() reports true.
                                If rdp6() Then TermTab.RDP.AdvancedSettings5.ConnectToAdministerServer = GroupSettings.RDP_Console(SelectedGroup)
                            Catch ex As Exception


                            End Try
                            Try
                                If GroupSettings.RDP_NLA(SelectedGroup) Then
                                    TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 2
                                    TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = True
                                Else
                                    TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 0
                                    TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = False
                                End If

                            Catch ex As Exception

                            End Try
                            TermTab.RDP.AdvancedSettings7.GrabFocusOnConnect = True

                            Try
                                Dim clsGen2 As New clsGeneral
                                If GroupSettings.RDP_Login(SelectedGroup) <> "" Then TermTab.RDP.UserName = GroupSettings.RDP_Login(SelectedGroup)
                                If GroupSettings.RDP_Password(SelectedGroup) <> "" And GroupSettings.RDP_Login(SelectedGroup) <> "" Then
                                    Decrypt(GroupSettings.RDP_Password(SelectedGroup), GroupSettings.RDP_Login(SelectedGroup))
                                    TermTab.RDP.AdvancedSettings.ClearTextPassword = Decrypt(GroupSettings.RDP_Password(SelectedGroup), GroupSettings.RDP_Login(SelectedGroup))
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                        ' The last access time is stored as text built from the short date and
                        ' short time, so its format follows the current culture.
                        gComputer.LastAccess(lstClients.SelectedItems(YU).Text, SelectedGroup) = Now.ToShortDateString & " " & Now.ToShortTimeString


                        ' A computer with its own TS_Override is applied last and so beats both
                        ' the global and the group values for everything it sets.
                        If gComputer.TS_Override(sItemTake, SelectedGroup) = True Then
                            sPort = gComputer.TS_Resolution(sItemTake, SelectedGroup)
                            ' TS_Resolution picks the desktop size. 1 gives 800x600, 2 gives
                            ' 1024x760 and 3 gives 1280x1024. 0, 4 and any other value use the
                            ' SplitContainer size captured at the start of the pass.
                            Select Case sPort
                                Case 0

                                    TermTab.RDP.DesktopWidth = FomWidth
                                    TermTab.RDP.DesktopHeight = FormHeight

                                Case 1
                                    TermTab.RDP.DesktopWidth = 800
                                    TermTab.RDP.DesktopHeight = 600
                                Case 2
                                    TermTab.RDP.DesktopWidth = 1024
                                    TermTab.RDP.DesktopHeight = 760
                                Case 3
                                    TermTab.RDP.DesktopWidth = 1280
                                    TermTab.RDP.DesktopHeight = 1024
                                Case 4
                                    TermTab.RDP.DesktopWidth = FomWidth
                                    TermTab.RDP.DesktopHeight = FormHeight
                                Case Else
                                    TermTab.RDP.DesktopWidth = FomWidth
                                    TermTab.RDP.DesktopHeight = FormHeight
                            End Select
                            TermTab.RDP.AdvancedSettings7.EnableWindowsKey = 1
                            Try
                                Try
                                    TermTab.RDP.AdvancedSettings2.SmartSizing = True

                                Catch ex As Exception
                                End Try
                                Try
                                    ' A non-numeric computer port falls back to 3389. For example
                                    ' "" or "abc" gives 3389 and "3390" is used as is.
                                    Dim sString As String = gComputer.RDPPort(sItemTake, SelectedGroup)
                                    If IsNumeric(sString) Then
                                        TermTab.RDP.AdvancedSettings2.RDPPort = sString
                                    Else
                                        TermTab.RDP.AdvancedSettings2.RDPPort = "3389"
                                    End If
                                Catch ex As Exception
                                    DW("Error while setting RDP Port: " & ex.ToString)
                                End Try
                                Try
                                    ' FullScreen comes from the computer settings here. The later
                                    ' PS.RDP_FullScreen step is skipped for overridden computers,
                                    ' so this value stands.
                                    TermTab.RDP.FullScreen = gComputer.TS_FullScreen(sItemTake, SelectedGroup)
                                Catch ex As Exception

                                End Try

                                ' In the computer branch the redirection and reconnect options are
                                ' read from the global PS settings, not from the group.
                                Try

                                    TermTab.RDP.AdvancedSettings2.RedirectPorts = PS.RDP_RedirectPorts
                                Catch ex As Exception

                                End Try
                                Try
                                    TermTab.RDP.AdvancedSettings2.RedirectPrinters = PS.RDP_RedirectPrinters
                                Catch ex As Exception

                                End Try
                                Try
                                    TermTab.RDP.AdvancedSettings2.RedirectDrives = PS.RDP_RedirectDrives
                                Catch ex As Exception

                                End Try
                                Try
                                    TermTab.RDP.AdvancedSettings2.EnableAutoReconnect = PS.RDP_Reconnect
                                Catch ex As Exception

                                End Try
                                Try
                                    TermTab.RDP.AdvancedSettings3.MaxReconnectAttempts = PS.RDP_MaxAttempts
                                Catch ex As Exception

                                End Try
                                Try
                                    ' An error on any property in this group of Try blocks is
                                    ' caught by its own inner block, so the outer Catch only wraps
                                    ' them.
                                    TermTab.RDP.AdvancedSettings6.ConnectToAdministerServer = gComputer.RDP_Console(sItemTake, SelectedGroup)
                                Catch ex As Exception

                                End Try

                            Catch ex As Exception

                            End Try
                            Try
                                ' Computer NLA is set explicitly in both directions, so it
                                ' replaces whatever the global or group blocks chose.
                                If gComputer.RDP_NLA(sItemTake, SelectedGroup) Then
                                    TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 2
                                    TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = True
                                Else
                                    TermTab.RDP.AdvancedSettings7.AuthenticationLevel = 0
                                    TermTab.RDP.AdvancedSettings7.EnableCredSspSupport = False
                                End If
                            Catch ex As Exception

                            End Try
                            Try
                                ' A computer-level user name has first priority, and its password
                                ' is set only if one is stored. With no computer user name, the
                                ' group's Windows login is used only when the local network tab is
                                ' selected and the group has UseTSLogin.
                                If gComputer.TS_UserName(sItemTake, SelectedGroup) <> "" Then
                                    TermTab.RDP.UserName = gComputer.TS_UserName(sItemTake, SelectedGroup)
                                    Dim eString As String
                                    If gComputer.TS_Password(sItemTake, SelectedGroup) <> "" Then
                                        eString = Decrypt(gComputer.TS_Password(sItemTake, SelectedGroup), gComputer.TS_UserName(sItemTake, SelectedGroup))
                                        TermTab.RDP.AdvancedSettings.ClearTextPassword = eString
                                    End If
                                ElseIf LocalNetworkTabSelected() AndAlso GroupSettings.UseTSLogin(SelectedGroup) Then
                                    If GroupSettings.WindowsUserName(SelectedGroup) <> "" Then
                                        TermTab.RDP.UserName = GroupSettings.WindowsUserName(SelectedGroup)
                                        If GroupSettings.WindowsPassword(SelectedGroup) <> "" Then
                                            TermTab.RDP.AdvancedSettings2.ClearTextPassword = Decrypt(GroupSettings.WindowsPassword(SelectedGroup), GroupSettings.WindowsUserName(SelectedGroup))
                                        End If
                                    End If

                                End If
                            Catch ex As Exception

                            End Try


                        End If
                        TermTab.RDP.AdvancedSettings7.EnableWindowsKey = 1
                        Exit Select

                    Case 1

                        ' This branch sizes the desktop to the window and applies global
                        ' redirection, reconnect and credential settings. It takes the console
                        ' flag from the group whether or not the group overrides.
                        gComputer.LastAccess(sItemTake, SelectedGroup) = Now.ToShortDateString & " " & Now.ToShortTimeString
                        sPort = Val(PS.RDP_Resolution)
                        Select Case sPort
                            Case 0

                            Case 1

                            Case 2

                            Case 3

                            Case 4
                        End Select
                        TermTab.RDP.DesktopWidth = FomWidth
                        TermTab.RDP.DesktopHeight = FormHeight
                        Try

                            TermTab.RDP.AdvancedSettings2.SmartSizing = True

                            TermTab.RDP.AdvancedSettings2.RedirectPorts = PS.RDP_RedirectPorts
                            TermTab.RDP.AdvancedSettings2.RedirectPrinters = PS.RDP_RedirectPrinters
                            TermTab.RDP.AdvancedSettings2.RedirectDrives = PS.RDP_RedirectDrives
                            TermTab.RDP.AdvancedSettings2.EnableAutoReconnect = PS.RDP_Reconnect
                            TermTab.RDP.AdvancedSettings3.MaxReconnectAttempts = PS.RDP_MaxAttempts
                            ' Clients that rdp6() accepts get ConnectToAdministerServer. Otherwise
                            ' the older ConnectToServerConsole property is used.
                            If rdp6() Then
                                TermTab.RDP.AdvancedSettings6.ConnectToAdministerServer = GroupSettings.RDP_Console(SelectedGroup)
                            Else
                                TermTab.RDP.AdvancedSettings3.ConnectToServerConsole = GroupSettings.RDP_Console(SelectedGroup)
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            ' A global login takes priority here. The group Windows login is used
                            ' only when there is no global login, the local network tab is
                            ' selected and the group has UseTSLogin.
                            If PS.RDP_Login <> "" Then
                                TermTab.RDP.UserName = PS.RDP_Login

                                If PS.RDP_Password <> "" Then
                                    TermTab.RDP.AdvancedSettings.ClearTextPassword = Decrypt(PS.RDP_Password, PS.RDP_Login)
                                End If
                            ElseIf LocalNetworkTabSelected() AndAlso GroupSettings.UseTSLogin(SelectedGroup) Then
                                If GroupSettings.WindowsUserName(SelectedGroup) <> "" Then
                                    TermTab.RDP.UserName = GroupSettings.WindowsUserName(SelectedGroup)
                                    If GroupSettings.WindowsPassword(SelectedGroup) <> "" Then
                                        TermTab.RDP.AdvancedSettings2.ClearTextPassword = Decrypt(GroupSettings.WindowsPassword(SelectedGroup), GroupSettings.WindowsUserName(SelectedGroup))
                                    End If
                                End If

                            End If
                        Catch ex As Exception

                        End Try

                End Select
                ' These are written after every branch so that the Windows key and focus on
                ' connect are set for all connections, whatever overrides ran.
                TermTab.RDP.AdvancedSettings7.EnableWindowsKey = 1
                TermTab.RDP.AdvancedSettings7.GrabFocusOnConnect = True
                Try
                    ' Hook mode is written again after all branches so that it ends up following
                    ' PS.CaptureWindowsKey whatever ran before.
                    Select Case PS.CaptureWindowsKey
                        Case True
                            TermTab.RDP.SecuredSettings.KeyboardHookMode = 1
                        Case Else

                            TermTab.RDP.SecuredSettings.KeyboardHookMode = 0
                    End Select

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                TermTab.RDP.AdvancedSettings6.allowBackgroundInput = 1

                ' The control is sized to the tab page's display area before connecting. The
                ' DesktopWidth and DesktopHeight set above decide the remote resolution.
                TermTab.RDP.Width = tPage.DisplayRectangle.Width
                DW("T Height: " & tPage.DisplayRectangle.Height)
                TermTab.RDP.Height = tPage.DisplayRectangle.Height
                ' Server must be assigned before Connect is called a few lines below.
                TermTab.RDP.Server = IPaddress
                Try
                    ' The ID is the target plus "." plus the current time, e.g. "srv01.<time
                    ' text>". Storing it on both the tab Tag and TermTab.MyID lets the two be
                    ' matched later.
                    Dim sID As String = IPaddress & "." & Now.ToString
                    tPage.Tag = sID
                    TermTab.MyID = sID
                    tPage.Name = sItemTake
                    tPage.Text = sItemTake
                    tPage.Tooltip = sItemTake

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                ' The connect time is captured once and logged with the connect action. The lambda
                ' keeps that same string.
                Dim ConnectTime As String = Now().ToString
                cLog.ConnectAction(sItemTake, SelectedGroup, ConnectTime, "Connecting to RDP (New)", 1)
                ' The handler ignores the event's tab ID and passes the captured ConnectTime as
                ' the fourth argument, so updates can be tied to the logged connect action.
                AddHandler TermTab.ConnectionUpdate, Sub(up, host, grp, tabID) TermTab_ConnectionUpdate(up, host, grp, ConnectTime)

                TermTab.Dock = DockStyle.Fill
                ' PS.RDP_FullScreen is applied after Connect when the computer has no override of
                ' its own. A failure to switch is ignored.
                TermTab.RDP.Connect()
                Dim FSString As String = PS.RDP_FullScreen
                If gComputer.TS_Override(sItemTake, SelectedGroup) = False Then
                    Try
                        TermTab.RDP.FullScreen = FSString
                    Catch ex As Exception

                    End Try
                End If


                tPage.Visible = True

                ' The caption keeps only the part before the first dot, e.g. "srv01.corp.local"
                ' becomes "SRV01" as text and "srv01" as tooltip. InStr returns 0 when there is no
                ' dot, so the name is then left as is.
                If InStr(sItemTake, ".") Then sItemTake = Strings.Left(sItemTake, InStr(sItemTake, ".") - 1)
                tPage.Text = UCase(sItemTake)
                tPage.Tooltip = LCase(sItemTake)

                ' The tab list is saved after each new tab, so every connection opened before a
                ' later failure is already recorded.
                SaveTabs()
                ' The strip is hidden while the last tab is selected and shown again afterwards.
                RightTab.Visible = False
                RightTab.SelectedTabIndex = RightTab.Tabs.Count - 1
                RightTab.Visible = True
            Next
        Catch ex As Exception
            DW(ex.ToString)
            If rdp6() Then
                MsgBox(ex.ToString)
            End If
        End Try
        ' RightTab resumes with RU (True), which runs its pending layout now. The form resumes
        ' without forcing a layout.
        RightTab.ResumeLayout(RU)
        Me.ResumeLayout(False)
        Me.Cursor = Cursors.Arrow
    End Sub

End Class
