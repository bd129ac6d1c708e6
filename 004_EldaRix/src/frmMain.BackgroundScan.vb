' Handles the main window's background scanning of computer groups, along with selection, tray and
' list-sorting handlers. A timer tick starts a scan of every group not excluded from background
' scanning, and the scan runs on a worker thread. The scanner reports each host through events.
' The online and offline handlers read the stored VNC, RDP and online flags for the host,
' overwrite them with the new results, and then compare old against new to decide whether to send
' email, run a command or script, open a VNC session or show a popup. Handlers that touch the
' status bar move themselves to the window's thread. CompletedBG clears IsbgScanning so the next
' tick can start another scan.
Imports System.Threading
Imports Winsock_Control.ClsEventArgs
Imports clsSelrolioNetworking.clsGeneral
Imports System.DirectoryServices
Imports System.Security.Cryptography
Imports DevComponents
Imports DevComponents.DotNetBar.Rendering
Imports System.Runtime.InteropServices
Imports AxMSTSCLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the list of target addresses from the rows selected in lstClients, and only when the
    ''' first right-hand tab is showing; otherwise it returns Nothing. For each row it uses the IP
    ''' column when IP use is on globally (PS.UseIP) or for that computer in SelectedGroup and the
    ''' text is a real IP; otherwise it uses the host name. When Authenticate is True it also calls
    ''' GlobalAuth for each target.
    ''' </summary>
    Private Function GetSelectedComputers(ByVal Authenticate As Boolean) As String()
        Dim GeneralClass As New clsGeneral
        PS.Flush()
        Dim currentscreen As Integer
        Dim selectedcomputer() As lComputer
        Dim strSelectedComputer() As String
        currentscreen = Me.RightTab.SelectedTabIndex
        If currentscreen = 0 Then
            'Return Array containing data from lstClients
            If Me.lstClients.SelectedItems.Count > 1 Then
                ' VB's ReDim takes an upper bound, not a length. With 3 rows selected the arrays
                ' get indexes 0 to 3, and index 3 of the returned array stays Nothing.
                ReDim strSelectedComputer(Me.lstClients.SelectedItems.Count)
                ReDim selectedcomputer(Me.lstClients.SelectedItems.Count)
                Dim i As Integer
                ' An exception while reading the rows is swallowed. Rows after the failing one are
                ' left without a host name or IP and are skipped by the empty-IP test below.
                Try
                    For i = 0 To Me.lstClients.SelectedItems.Count - 1
                        selectedcomputer(i).HostName = Me.lstClients.SelectedItems.Item(i).Text
                        selectedcomputer(i).IPAddress = Me.lstClients.SelectedItems.Item(i).SubItems(1).Text
                    Next
                Catch ex As Exception

                End Try
                For i = 0 To Me.lstClients.SelectedItems.Count - 1
                    ' A row with an empty IP column produces no entry, so its slot in the result
                    ' stays Nothing even when a host name is present.
                    If selectedcomputer(i).IPAddress <> "" Then
                        ' Or does not short-circuit, so gComputer.UseIP is evaluated for every row
                        ' even when PS.UseIP is already True.
                        If (PS.UseIP Or gComputer.UseIP(selectedcomputer(i).HostName, SelectedGroup)) Then
                            If IsRealIP(selectedcomputer(i).IPAddress) Then
                                strSelectedComputer(i) = selectedcomputer(i).IPAddress
                                ' In the multi-row path, authentication happens only after the
                                ' address answers sPing. The IP is passed to GlobalAuth as a third
                                ' argument, and the host name is still used as the record key.
                                If sPing(selectedcomputer(i).IPAddress) Then
                                    If Authenticate Then
                                        LiveLog.WriteEntry("Authenticating with " & selectedcomputer(i).HostName)
                                        GlobalAuth(selectedcomputer(i).HostName, SelectedGroup, selectedcomputer(i).IPAddress)
                                    End If
                                End If
                            Else
                                ' IP use is requested but the IP column does not hold a real IP,
                                ' so the host name is returned instead. No authentication happens
                                ' for this row.
                                strSelectedComputer(i) = selectedcomputer(i).HostName
                            End If
                        Else
                            strSelectedComputer(i) = selectedcomputer(i).HostName
                            If sPing(selectedcomputer(i).HostName) Then
                                If Authenticate Then
                                    LiveLog.WriteEntry("Authenticating with " & selectedcomputer(i).HostName)
                                    ' When authentication succeeds the host is pinged again, and
                                    ' that ping result is not used.
                                    If GlobalAuth(selectedcomputer(i).HostName, SelectedGroup) = True Then
                                        sPing(selectedcomputer(i).HostName)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            ElseIf Me.lstClients.SelectedItems.Count = 1 Then
                Try
                    ' Upper bound 1 gives two slots, so a single selection returns an array whose
                    ' second element is Nothing.
                    ReDim strSelectedComputer(1)
                    ReDim selectedcomputer(1)
                    selectedcomputer(0).HostName = Me.lstClients.SelectedItems.Item(0).Text
                    selectedcomputer(0).IPAddress = Me.lstClients.SelectedItems.Item(0).SubItems(1).Text
                    ' Unlike the multi-row path, the single-row IP path authenticates without
                    ' pinging first.
                    If (PS.UseIP Or gComputer.UseIP(selectedcomputer(0).HostName, SelectedGroup)) Then
                        If IsRealIP(selectedcomputer(0).IPAddress) Then
                            strSelectedComputer(0) = selectedcomputer(0).IPAddress
                            If Authenticate Then
                                LiveLog.WriteEntry("Authenticating with " & selectedcomputer(0).IPAddress)
                                GlobalAuth(selectedcomputer(0).HostName, SelectedGroup, selectedcomputer(0).IPAddress)
                            End If
                        Else
                            strSelectedComputer(0) = selectedcomputer(0).HostName
                        End If
                    Else
                        Try
                            strSelectedComputer(0) = selectedcomputer(0).HostName
                            If Authenticate Then
                                LiveLog.WriteEntry("Authenticating with " & selectedcomputer(0).HostName)
                                If GlobalAuth(strSelectedComputer(0), SelectedGroup) = True Then
                                    sPing(strSelectedComputer(0))
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
        ' The sp1 panel is cleared whether or not anything was selected or authenticated.
        sp1.Text = ""
        Return strSelectedComputer
    End Function

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless its SynchronizingObject is
    ''' set. A scan starts only when background scanning is enabled in PS and no scan is flagged as
    ''' running.
    ''' </summary>
    Private Sub tmScanExpire(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmScan.Elapsed
        If PS.BackgroundScan = True And IsbgScanning = False Then
            BeginBGScan()
        End If
    End Sub
    Private Sub BeginBGScan()
        ' The timer is disabled here so that no further ticks arrive while the worker thread is
        ' scanning. CompletedBG resets IsbgScanning but does not touch the timer.
        Me.tmScan.Enabled = False
        Dim Scans As New ArrayList
        ' Setting ThreadedBackgroundScan to True just before the test below means the worker
        ' thread is always started from this method.
        PS.ThreadedBackgroundScan = True
        'We need to scan only those groups that do not have background scan disabled
        Dim FindAllSQL As String = "SELECT * FROM tblGroups WHERE NoBackgroundScan = 'False'" & " ORDER BY [GroupName]"
        ' The second argument to GetGroupNamesSQL is False, and the ArrayList it returns replaces
        ' the one created above. If it is empty, the log reads "0 groups".
        Scans = PS.GetGroupNamesSQL(FindAllSQL, False)
        DW("Starting background scan for " & Scans.Count & " groups...")
        Try
            If PS.ThreadedBackgroundScan = True Then
                ' bgScanner is a WithEvents field, and its Checking, OnLine, Offline and completed
                ' events are wired to the handlers below. Those events are raised on
                ' BackgroundScannerThread, not on the window's thread.
                bgScanner = New vncscan.clsNoBackgroundScanner(Scans)
                ' The thread runs ScanMultipleGroups with the group list given to the constructor.
                ' Exceptions from creating or starting it are swallowed, and in that case no
                ' completed event will clear the status panel.
                BackgroundScannerThread = New Thread(AddressOf bgScanner.ScanMultipleGroups) 'routine to connect, check for password and disconnect
                BackgroundScannerThread.Start()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Signature matches bgScanner_Checking so that the handler can re-invoke itself on the
    ''' window's thread.
    ''' </summary>
    Private Delegate Sub CheckingDelegate(ByVal ipadd As String, ByVal mGroupName As String, ByVal HostName As String)

    ''' <summary>
    ''' Invoke blocks the scanner thread until the status text is updated, so progress display and
    ''' scanning stay in step.
    ''' </summary>
    Private Sub bgScanner_Checking(ByVal ipadd As String, ByVal mGroupName As String, ByVal HostName As String) Handles bgScanner.Checking
        If Me.InvokeRequired Then
            Me.Invoke(New CheckingDelegate(AddressOf bgScanner_Checking), ipadd, mGroupName, HostName)
            Exit Sub
        End If
        ' Panel 3 of the status bar shows the group and address being probed. CompletedBG clears
        ' it.
        Me.StatusBar.Panels.Item(3).Text = "Background Scan: " & mGroupName & " => " & ipadd
        DW("Background scanning " & HostName & ":" & mGroupName)
    End Sub
    ''' <summary>
    ''' Runs on the scanner thread for each host that responds. It records the new service states
    ''' and raises "changed state" notifications for services that vanished and "up" actions for
    ''' services or hosts that newly appeared.
    ''' </summary>
    Private Sub bgscan_online(ByVal Host As String, ByVal mGroupname As String, ByVal VNC As Boolean, ByVal RDP As Boolean, ByVal windows As Boolean, ByVal HostName As String, ByVal Macaddress As String) Handles bgScanner.OnLine
        ' The Host argument is replaced by HostName, so every record lookup below is keyed by the
        ' host name the scanner reports.
        Host = HostName
        Try
            If Host <> "" Then
                DW(Host & " is responding.  VNC=" & VNC & " RDP=" & RDP & " Windows box=" & windows)
                ' If the key looks like an IP and the group has no IP stored for it, the host is
                ' treated as unknown and nothing is recorded.
                If IsRealIP(Host) And gComputer.IPAddress(Host, mGroupname) = "" Then Exit Sub
                'Host is up, check to see if the broadcast has changed since last scan
                Dim ipExists As Boolean
                Dim ipRDPExists As Boolean
                Dim ipOnLine As Boolean
                Dim bgVNC As Boolean
                Dim bgRDP As Boolean
                Dim bgPing As Boolean
                ' When the computer inherits background-scan settings, the group's VNC, RDP and
                ' ping monitoring flags apply; otherwise the computer's own flags do.
                If gComputer.InheritBackgroundScan(Host, mGroupname) = True Then
                    If GroupSettings.bgVNC(mGroupname) Then
                        bgVNC = True
                    Else
                        bgVNC = False
                    End If
                    If GroupSettings.bgRDP(mGroupname) Then
                        bgRDP = True
                    Else
                        bgRDP = False
                    End If
                    If GroupSettings.bgPing(mGroupname) Then
                        bgPing = True
                    Else
                        bgPing = False
                    End If
                Else
                    If gComputer.bgVNC(Host, mGroupname) Then
                        bgVNC = True
                    Else
                        bgVNC = False
                    End If
                    If gComputer.bgRDP(Host, mGroupname) Then
                        bgRDP = True
                    Else
                        bgRDP = False
                    End If
                    If gComputer.bgPing(Host, mGroupname) Then
                        bgPing = True
                    Else
                        bgPing = False
                    End If
                End If
                ' The previous states must be read before the writes below, because every later
                ' comparison is old value against new scan result.
                ipExists = gComputer.FoundVNC(Host, mGroupname)
                ipRDPExists = gComputer.HasRDP(Host, mGroupname)
                ipOnLine = gComputer.Online(Host, mGroupname)
                ' Only monitored services are overwritten, so an unmonitored VNC or RDP keeps its
                ' old stored value. VNC.ToString stores "True" or "False".
                If bgVNC = True Then gComputer.FoundVNC(Host, mGroupname) = VNC.ToString
                If bgRDP = True Then gComputer.HasRDP(Host, mGroupname) = RDP.ToString
                If bgPing = True Then gComputer.Online(Host, mGroupname) = "True"
                ' Both LastPolled and LastUp are stamped here; the offline handler stamps only
                ' LastPolled.
                gComputer.LastPolled(Host, mGroupname) = Now.ToString
                gComputer.LastUp(Host, mGroupname) = Now.ToString
                gComputer.Windows(Host, mGroupname) = windows
                gComputer.Mac(Host, mGroupname) = Macaddress
                'Check to see if the GroupName was updated from Active Directory
                If Host = "AD" Then
                End If
                'Continue on if we want to sync Active Directory Description Data
                If GroupSettings.SyncADDesc(mGroupname) = True And GroupSettings.SyncADPath(mGroupname) <> "" Then
                    'We have the filter for syncing AD Data
                    'Perform query against AD to get the Description
                    Dim groupAD As New clsActiveDirectory
                    ' A failed Active Directory lookup is swallowed and the stored comment keeps
                    ' its previous value.
                    Try
                        Dim adDesc As String = groupAD.GetADDesc(Host, GroupSettings.SyncADPath(mGroupname))
                        gComputer.Comments(Host, mGroupname) = adDesc
                    Catch ex As Exception

                    End Try
                End If
                ' Despite its name, connected marks a monitored service that was recorded before
                ' but is missing now, even though the host answered. For example, stored FoundVNC
                ' True, scan VNC False and bgVNC True give connected True.
                Dim connected As Boolean = False
                If ipExists = True And VNC = False And bgVNC = True Then
                    connected = True
                End If
                If ipRDPExists = True And RDP = False And bgRDP = True Then
                    connected = True
                End If
                If connected = True Then
                    DW("One or more services for " & Host & " has changed state since last scan")
                    'Possible away notification.
                    'Send a notification email if applicable
                    'Check for notifications at the COMPUTER level here.
                    If gComputer.InheritBackgroundScan(Host, mGroupname) = False Then
                        If gComputer.EmailOnDown(Host, mGroupname) = True Then
                            DW("Sending notification email...")
                            ' Stored credentials are used only when both user and password are
                            ' non-empty, and the password is decrypted with the user name as the
                            ' second argument. Otherwise the mail is sent with empty credentials.
                            ' Both calls pass "Online" and True, because the host itself
                            ' responded.
                            If PS.SMTPUser <> "" And PS.SMTPPassword <> "" Then
                                Try
                                    SendEmail(Host, VNC, True, RDP, "Online", PS.SMTPUser, Decrypt(PS.SMTPPassword, PS.SMTPUser), PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                                Catch ex As Exception
                                    ' Only this computer-level send logs its error; the
                                    ' group-level sends below swallow failures silently.
                                    DW("Error sending email: " & ex.Message)
                                End Try
                            Else
                                SendEmail(Host, VNC, True, RDP, "Online", "", "", PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                            End If
                        End If

                        If gComputer.RunCommandOnDown(Host, mGroupname) = True Then
                            ' A command is run only when one is configured; an empty CommandToRun
                            ' makes RunCommandOnDown a no-op.
                            If gComputer.CommandToRun(Host, mGroupname) <> "" Then
                                RunCustomCommand(gComputer.CommandToRun(Host, mGroupname), Host, mGroupname)
                            End If
                        End If
                    Else
                        ' command holds the group command only for the log line; RunCustomCommand
                        ' reads the setting again.
                        Dim command As String
                        'Check notification settings at the group level here:
                        DW("One or more services for " & Host & " has changed state since last scan")

                        If GroupSettings.EmailOnDown(mGroupname) = True Then
                            DW("Sending email notification...")
                            If PS.SMTPUser <> "" And PS.SMTPPassword <> "" Then
                                Try
                                    SendEmail(Host, VNC, True, RDP, "Online", PS.SMTPUser, Decrypt(PS.SMTPPassword, PS.SMTPUser), PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                                Catch
                                End Try
                            Else
                                SendEmail(Host, VNC, True, RDP, "Online", "", "", PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                            End If
                        End If

                        If GroupSettings.RunCommandOnDown(mGroupname) = True Then
                            If GroupSettings.CommandToRun(mGroupname) <> "" Then
                                command = GroupSettings.CommandToRun(mGroupname)
                                DW("Runing command for " & Host & " " & command)
                                RunCustomCommand(GroupSettings.CommandToRun(mGroupname), Host, mGroupname)
                            End If
                        End If
                    End If
                End If
                'Find out if we just went from down to up,
                'If we just connected from down to up and found a service send notifications or connect to the service
                Dim upnow As Boolean = False
                'OK we're up, Now find out if any services were up that were not up before.
                If ipExists = False And VNC = True And bgVNC = True Then
                    upnow = True
                End If
                If ipRDPExists = False And RDP = True And bgRDP = True Then
                    upnow = True
                End If
                If ipOnLine = False Then
                    upnow = True
                End If
                DW("Host: " & Host & " UpNow: " & upnow)
                If upnow = True Then
                    'for computer level settings use gComputer.function
                    If gComputer.InheritBackgroundScan(Host, mGroupname) = False Then
                        If gComputer.EmailOnUp(Host, mGroupname) = True Then
                            If PS.SMTPUser <> "" And PS.SMTPPassword <> "" Then
                                Try
                                    SendEmail(Host, VNC, True, RDP, "Online", PS.SMTPUser, Decrypt(PS.SMTPPassword, PS.SMTPUser), PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                                Catch ex As Exception
                                End Try
                            Else
                                SendEmail(Host, VNC, True, RDP, "Online", "", "", PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                            End If
                        End If
                        ' ConnectOnUp opens a VNC session each time the host comes up. If
                        ' ConnectOnUpOnce is also set, two sessions are opened on that scan.
                        If gComputer.ConnectOnUp(Host, mGroupname) = True Then
                            If VNC = True Then
                                ConnectToVNC(False, False, Host, mGroupname)
                            End If
                        End If
                        ' The one-shot flag is cleared only when a VNC session was actually
                        ' started, so a host coming up without VNC keeps the request pending.
                        If gComputer.ConnectOnUpOnce(Host, mGroupname) = True Then
                            If VNC = True Then
                                ConnectToVNC(False, False, Host, mGroupname)
                                gComputer.ConnectOnUpOnce(Host, mGroupname) = False
                            End If
                        End If
                        If gComputer.RunScriptOnUp(Host, mGroupname) = True Then
                            Try
                                ' A new remoteExec replaces rExec each time. The script runs only
                                ' when the scanner reported a Windows host, and any failure is
                                ' swallowed.
                                rExec = New remoteExec
                                If windows = True Then
                                    rExec.StartScripting(Host, gComputer.ScriptToRun(Host, mGroupname), mGroupname, Host, False, False)
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    Else
                        'Otherwise use the group level settings
                        If GroupSettings.EmailOnUp(mGroupname) = True Then
                            If PS.SMTPUser <> "" And PS.SMTPPassword <> "" Then
                                Try
                                    SendEmail(Host, VNC, True, RDP, "Online", PS.SMTPUser, Decrypt(PS.SMTPPassword, PS.SMTPUser), PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                                Catch ex As Exception
                                End Try
                            Else
                                SendEmail(Host, VNC, True, RDP, "Online", "", "", PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                            End If
                        End If
                        ' The group level has no one-shot connect; only computers can request a
                        ' single automatic VNC session.
                        If GroupSettings.ConnectOnUp(mGroupname) = True Then
                            If VNC = True Then
                                ConnectToVNC(False, False, Host, mGroupname)
                            End If
                        End If
                        If GroupSettings.RunScriptOnUp(mGroupname) = True Then
                            Try
                                rExec = New remoteExec
                                If windows = True Then
                                    rExec.StartScripting(Host, GroupSettings.ScriptToRun(mGroupname), mGroupname, Host, False, False)
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' The exception text is produced and discarded, so any failure in this handler is
            ' dropped without logging.
            ex.ToString()
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the scanner thread for each host that did not respond. It stores the failed results
    ''' and raises "down" actions when a monitored service disappears or when a host recorded as
    ''' online is now marked offline.
    ''' </summary>
    Private Sub bgscan_offline(ByVal host As String, ByVal mGroupname As String, ByVal VNC As Boolean, ByVal RDP As Boolean, ByVal windows As Boolean, ByVal HostName As String) Handles bgScanner.Offline
        'update database
        host = HostName
        Try
            If host <> "" Then
                ' The same "is responding" text is logged as in the online handler, even though
                ' this is the offline path.
                DW(host & " is responding.")
                If IsRealIP(host) And gComputer.IPAddress(host, mGroupname) = "" Then Exit Sub
                Dim ipExists As Boolean
                Dim ipRDPExists As Boolean
                Dim ipOnLine As Boolean
                Dim bgVNC As Boolean
                Dim bgRDP As Boolean
                Dim bgPing As Boolean
                If gComputer.InheritBackgroundScan(host, mGroupname) = True Then
                    If GroupSettings.bgVNC(mGroupname) Then
                        bgVNC = True
                    Else
                        bgVNC = False
                    End If
                    If GroupSettings.bgRDP(mGroupname) Then
                        bgRDP = True
                    Else
                        bgRDP = False
                    End If
                    If GroupSettings.bgPing(mGroupname) Then
                        bgPing = True
                    Else
                        bgPing = False
                    End If
                Else
                    If gComputer.bgVNC(host, mGroupname) Then
                        bgVNC = True
                    Else
                        bgVNC = False
                    End If
                    If gComputer.bgRDP(host, mGroupname) Then
                        bgRDP = True
                    Else
                        bgRDP = False
                    End If
                    If gComputer.bgPing(host, mGroupname) Then
                        bgPing = True
                    Else
                        bgPing = False
                    End If
                End If
                ' Previous states are captured before the overwrite, so the down checks compare
                ' stored values with this scan.
                ipExists = gComputer.FoundVNC(host, mGroupname)
                ipRDPExists = gComputer.HasRDP(host, mGroupname)
                ipOnLine = gComputer.Online(host, mGroupname)
                If bgVNC = True Then
                    gComputer.FoundVNC(host, mGroupname) = VNC
                End If
                If bgRDP = True Then
                    gComputer.HasRDP(host, mGroupname) = RDP
                End If
                If bgPing = True Then
                    ' With ping monitoring on, the host is recorded offline. LastUp is left
                    ' unchanged, so it keeps the time the host was last seen.
                    gComputer.Online(host, mGroupname) = False
                End If

                gComputer.Windows(host, mGroupname) = windows
                gComputer.LastPolled(host, mGroupname) = Now.ToString
                'Continue on if we want to sync Active Directory Description Data
                If GroupSettings.SyncADDesc(mGroupname) = True And GroupSettings.SyncADPath(mGroupname) <> "" Then
                    'We have the filter for syncing AD Data
                    'Perform query against AD to get the Description
                    Dim groupAD As New clsActiveDirectory
                    Try
                        Dim adDesc As String = groupAD.GetADDesc(host, GroupSettings.SyncADPath(mGroupname))
                        gComputer.Comments(host, mGroupname) = adDesc
                    Catch ex As Exception

                    End Try
                End If
                Dim connected As Boolean = False
                ' For example, stored HasRDP True, scan RDP False and bgRDP True set connected,
                ' which here means the host is treated as down.
                If ipExists = True And VNC = False And bgVNC = True Then
                    connected = True
                End If
                If ipRDPExists = True And RDP = False And bgRDP = True Then
                    connected = True
                End If
                ' A host recorded as online that now fails the scan counts as down when ping
                ' monitoring is on.
                If ipOnLine = True And bgPing = True Then
                    connected = True
                End If
                If connected = True Then
                    DW(host & " is down!")
                    'Possible away notification.
                    'Send a notification email if applicable
                    'Check for notifications at the COMPUTER level here.
                    If gComputer.InheritBackgroundScan(host, mGroupname) = False Then
                        If gComputer.EmailOnDown(host, mGroupname) = True Then
                            If PS.SMTPUser <> "" And PS.SMTPPassword <> "" Then
                                Try
                                    ' The third argument is False and the status is "Offline",
                                    ' unlike the online handler's True and "Online".
                                    SendEmail(host, VNC, False, RDP, "Offline", PS.SMTPUser, Decrypt(PS.SMTPPassword, PS.SMTPUser), PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                                Catch ex As Exception

                                End Try
                            Else
                                SendEmail(host, VNC, False, RDP, "Offline", "", "", PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                            End If
                        End If
                        If gComputer.RunCommandOnDown(host, mGroupname) = True Then
                            If gComputer.CommandToRun(host, mGroupname) <> "" Then
                                RunCustomCommand(gComputer.CommandToRun(host, mGroupname), host, mGroupname)
                            End If
                        End If
                    Else
                        'Check for notifications at the GROUP level here.
                        If GroupSettings.EmailOnDown(mGroupname) = True Then
                            If PS.SMTPUser <> "" And PS.SMTPPassword <> "" Then
                                Try
                                    SendEmail(host, VNC, False, RDP, "Offline", PS.SMTPUser, Decrypt(PS.SMTPPassword, PS.SMTPUser), PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                                Catch
                                End Try
                            Else
                                SendEmail(host, VNC, False, RDP, "Offline", "", "", PS.SMTPSSL, PS.SMTPPort, ipExists, ipRDPExists, ipOnLine, "")
                            End If
                        End If
                        ' The message is shown on the window's thread; the scan goes on meanwhile.
                        If GroupSettings.PopupOnDown(mGroupname) = True Then
                            ' Only the group-level branch has this popup; computers with their own
                            ' settings never show one.
                            Me.BeginInvoke(New Action(Sub() MsgBox(host & " is down!", MsgBoxStyle.Exclamation, "Background Scan: " & mGroupname)))
                        End If
                        If GroupSettings.RunCommandOnDown(mGroupname) = True Then
                            If GroupSettings.CommandToRun(mGroupname) <> "" Then
                                RunCustomCommand(GroupSettings.CommandToRun(mGroupname), host, mGroupname)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Raised when the worker thread finishes all groups, and moved to the window's thread with a
    ''' blocking Invoke before touching the status bar.
    ''' </summary>
    Private Sub CompletedBG(ByVal ScanName As String) Handles bgScanner.completed
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf CompletedBG), ScanName)
            Exit Sub
        End If
        Me.StatusBar.Panels.Item(3).Text = ""
        ' Clearing this flag is what lets the next tmScan tick start a new scan.
        IsbgScanning = False
    End Sub

    ''' <summary>
    ''' The tray menu restore always maximizes the window and ignores the saved window state.
    ''' </summary>
    Private Sub mnuRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Task1.Click

        Me.Show()
        Me.TrayIcon.Visible = False
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub TrayIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayIcon.DoubleClick
        Me.Show()
        Me.TrayIcon.Visible = False
        Try
            ' The saved state is a string converted with CType. A numeric string such as "2"
            ' converts to Maximized, while a name or bad text throws and falls back to Maximized
            ' through the catch.
            Dim mValue As String = PS.MainForm_WindowState
            If mValue <> "" Then
                Me.WindowState = CType(mValue, FormWindowState)
            Else
                Me.WindowState = FormWindowState.Maximized
            End If
        Catch ex As Exception
            DW(ex.ToString)
            Me.WindowState = FormWindowState.Maximized
        End Try

    End Sub

    ''' <summary>
    ''' Column 1 holds the IP address column read by GetSelectedComputers. It is sorted by
    ''' ListViewSortManager, which is given one sort type per column with the IP sort at index 1,
    ''' ascending. Other columns go through SortBy. Either way the clicked column is saved globally
    ''' and as the current group's last sort.
    ''' </summary>
    Private Sub lstClients_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstClients.ColumnClick
        ' CurrentSort is set before sorting so that it already reflects this click.
        CurrentSort = e.Column.ToString
        Select Case CInt(e.Column)
            Case 1
                Dim x As New Intelectix.Windows.Forms.ListViewSortManager(Me.lstClients, New Type() {GetType(Intelectix.Windows.Forms.ListViewTextSort), GetType(Intelectix.Windows.Forms.ListViewIPSort), _
                GetType(Intelectix.Windows.Forms.ListViewTextSort), GetType(Intelectix.Windows.Forms.ListViewTextSort), _
                GetType(Intelectix.Windows.Forms.ListViewTextSort), GetType(Intelectix.Windows.Forms.ListViewTextSort), _
                GetType(Intelectix.Windows.Forms.ListViewTextSort), GetType(Intelectix.Windows.Forms.ListViewTextSort), _
                GetType(Intelectix.Windows.Forms.ListViewTextSort), GetType(Intelectix.Windows.Forms.ListViewTextSort), _
                GetType(Intelectix.Windows.Forms.ListViewTextSort), GetType(Intelectix.Windows.Forms.ListViewTextSort), _
                GetType(Intelectix.Windows.Forms.ListViewTextSort)}, 1, SortOrder.Ascending)
                x.Sort()
            Case Else
                SortBy(CInt(e.Column))
        End Select
        PS.SortOrder = CStr(e.Column)
        GroupSettings.LastSort(SelectedGroup) = CStr(e.Column)
    End Sub
    ''' <summary>
    ''' Sorts lstClients on the given column with a shared ListViewItemSorterClass, and only in
    ''' Details view.
    ''' </summary>
    Private Sub SortBy(ByVal column As Integer)
        If lstClients.View <> View.Details Then
            System.Diagnostics.Debug.WriteLine("Info: The ColumnClick sort code only works if .View=View.Details.")
            Exit Sub
        End If

        ' The sort criterion is kept between calls.
        Static oldCri As ListViewItemSorterClass

        ' If no sort criterion has been created yet...
        If oldCri Is Nothing Then
            ' ...then start a new sort criterion with default values.
            oldCri = New ListViewItemSorterClass()
            ' Remove any ListView-modified sort criterion. 
            lstClients.ListViewItemSorter = Nothing
        End If

        ' Set or reset the new sort criterion.
        oldCri.CultureInfoName = "iv"
        ' The Static criterion is reused for every call, so column, type and compare settings are
        ' replaced on each click.
        oldCri.Column = column
        ' DetectColumnType inspects the list's contents for this column before the sort runs.
        oldCri.ColumnType = oldCri.DetectColumnType(lstClients, column)
        If column <> 1 Then oldCri.CompareMethod = CompareMethod.Text
        oldCri.CompareFromLeftToDiff = False
        oldCri.InvertSortOrder()

        ' Determine the sort order.
        oldCri.SortOrder = SortOrder.Ascending

        ' Let the ListView sort with the custom sort criterion object.
        If lstClients.ListViewItemSorter Is Nothing Then
            ' In Windows Forms, assigning ListViewItemSorter sorts the list immediately. Later
            ' calls already have a sorter and call Sort explicitly.
            lstClients.ListViewItemSorter = oldCri
        Else
            lstClients.Sort()
        End If
    End Sub
    ''' <summary>
    ''' Menu handler that delegates to RemoveVNCFromSelected for the current selection.
    ''' </summary>
    Private Sub mnuRemoveVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clients1_2.Click
        RemoveVNCFromSelected()
    End Sub
End Class
