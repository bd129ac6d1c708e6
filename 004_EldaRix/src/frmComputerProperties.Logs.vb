' Code-behind for a computer's properties window. It lists connection and maintenance logs from
' either a database or XML files, choosing the source by AccessDb. It switches Terminal Services
' on a remote machine through its registry, service controller and WMI, probing TCP ports before
' and after the change. It links the computer to a company and user, and writes maintenance
' reports to a text file opened in Notepad. The NewEntry and UserInfo form fields carry Closed
' events that reload the maintenance list and the user details. IP1.Value is the target address
' for the probes, registry and services.
Imports valdeRa.MDAs
Imports System.ServiceProcess
Imports System.Threading
Imports System.Management
Imports Microsoft.Win32
Imports System.IO
Partial Public Class frmComputerProperties
    Inherits System.Windows.Forms.Form


    Private Sub cmdResolveMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
    End Sub
    ''' <summary>
    ''' The RDP group box is editable only while the override box is ticked; the state is read from
    ''' chkOverrideTS rather than from sender.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grpRDP.Enabled = chkOverrideTS.Checked
    End Sub
    Private Sub txtRDPPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRDPPassword.TextChanged

    End Sub
    ''' <summary>
    ''' Task links move the tab control by position: 0 network, 1 VNC, 2 terminal, 3 the TaskItem1
    ''' page. Reordering tabs changes what each link shows.
    ''' </summary>
    Private Sub tskNetwork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tbNetwork.BringToFront()
        tbNetwork.Focus()
        TabControlEX1.SelectedIndex = 0
    End Sub
    Private Sub tskVNCProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tbVNC.BringToFront()
        tbVNC.Focus()
        TabControlEX1.SelectedIndex = 1
    End Sub
    Private Sub tskResolveDNS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub tskResolveMac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub tskTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TabControlEX1.SelectedIndex = 2
    End Sub
    Private Sub TaskItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TabControlEX1.SelectedIndex = 3
    End Sub
    ''' <summary>
    ''' Fills lstLog with one row per session: connect time, disconnect time, user, and whole
    ''' minutes connected. The ImageIndex picks the VNC or TS icon.
    ''' </summary>
    Private Sub FillLog()
        Dim cLogs As clsConnectionLogs
        Dim aryLogs As List(Of clsConnectionLogs.ConnectLog)
        ' The database path gets finished records from clsConnectionLogs. The XML path below has
        ' to pair each start line with its close line itself.
        If AccessDb = True Then

            cLogs = New clsConnectionLogs
            aryLogs = New List(Of clsConnectionLogs.ConnectLog)
            aryLogs = cLogs.GetLogs(ComputerName, m_CurrScanName)
            For Each log As clsConnectionLogs.ConnectLog In aryLogs
                Dim item As New ListViewItem
                item.Text = log.ConnectTime.ToString
                item.SubItems.Add(log.DisconnectTime.ToString)
                item.SubItems.Add(log.UserName)
                ' A disconnect year earlier than the connect year (such as the default DateTime,
                ' year 1, when no end was recorded) shows "n/a" instead of a negative duration.
                ' Example: 10:00:00 to 10:47:30 is 47.5 minutes, floored to 47.
                If log.DisconnectTime.Year >= log.ConnectTime.Year Then
                    item.SubItems.Add(CInt(Math.Floor(log.DisconnectTime.Subtract(log.ConnectTime).TotalMinutes)))
                Else
                    item.SubItems.Add("n/a")
                End If

                ' ConnectType is used directly as the image list index, so its values must line up
                ' with the icon order.
                item.ImageIndex = log.ConnectType
                lstLog.Items.Add(item)
            Next
        Else 'using xml file
            Dim CurDay As DateTime
            ' CurType is declared outside the loop, so a start line whose type field is missing or
            ' unknown keeps the previous entry's type (0 for the first).
            Dim Avg, CurType As Integer

            Try
                ' Entries live in connectionlogs.xml under a key equal to the IP. Each row is a
                ' pair: column 0 holds a time and column 1 holds pipe-separated text.
                Dim connSettings As New clsXML.Settings("Logs", GetClientsPath() & "\connectionlogs.xml")

                Dim arySettings(,) As String
                Dim tempIP As String = IP1.Value

                arySettings = connSettings.GetSettingAll(tempIP)

                If arySettings.Length > 0 Then
                    Dim ctr As Integer
                    Dim vu As Integer = arySettings.GetUpperBound(0)
                    For ctr = 0 To vu
                        If InStr(arySettings(ctr, 1), "START CONNECT") Then
                            Dim CurName As String
                            Dim ary() As String

                            ' Start lines split on "|" into at least: [1] start time, [2] user
                            ' name, [3] "VNC" or "TS". A line with fewer than three fields throws
                            ' at ary(2); the outer Catch takes it and the listing stops there.
                            ary = Split(arySettings(ctr, 1), "|")

                            CurName = ary(2)
                            ' Start lines whose time does not parse are skipped rather than
                            ' aborting the whole list.
                            If Not DateTime.TryParse(ary(1), CurDay) Then Continue For

                            Try
                                Select Case ary(3)
                                    Case "VNC"
                                        CurType = 0
                                    Case "TS"
                                        CurType = 1
                                End Select
                            Catch ex As Exception

                            End Try
                            Dim tempDate As DateTime
                            ' FindEnd matches on the text of CurDay.ToString. The close line must
                            ' therefore contain the start time written exactly as the current
                            ' culture formats it. Each call reloads the XML file.
                            tempDate = FindEnd(CurDay.ToString, tempIP)
                            ' FindEnd falls off its end without a Return when no close line
                            ' matches, giving the default DateTime in year 1. That unfinished
                            ' session is left out of the list.
                            If tempDate.Year <> "0001" Then
                                Avg = CInt(Math.Floor(tempDate.Subtract(CurDay).TotalMinutes))
                                ' Sessions shorter than a minute floor to 0 and are shown as 1.
                                ' For example, 09:00:10 to 09:00:50 is 0.67 minutes, which becomes
                                ' 1.
                                If Avg = 0 Then Avg = 1
                                Dim item As New ListViewItem
                                item.Text = CurDay.ToString
                                item.SubItems.Add(tempDate.ToString)
                                item.SubItems.Add(CurName)
                                item.SubItems.Add(Avg)
                                item.ImageIndex = CurType
                                lstLog.Items.Add(item)
                            End If

                        End If



                    Next
                End If
            Catch ex As Exception

            End Try

        End If


    End Sub
    ''' <summary>
    ''' Finds the close record for a session. It takes the first row whose text contains both the
    ''' given start-time string and "CONNECTION CLOSED", and returns that row's column 0 parsed as a
    ''' time.
    ''' </summary>
    Private Function FindEnd(ByVal sDate As String, ByVal IP As String) As DateTime
        Dim ConnSettings As New clsXML.Settings("Logs", GetClientsPath() & "\connectionlogs.xml")
        Dim arySettings(,) As String

        arySettings = ConnSettings.GetSettingAll(IP)
        ' A failed parse or a missing array is swallowed here, so callers see the default DateTime
        ' just as for "not found".
        Try
            Dim ctr As Integer
            Dim vu As Integer = arySettings.GetUpperBound(0)
            For ctr = 0 To vu
                Dim sTemp As String = arySettings(ctr, 1)
                If InStr(sTemp, sDate) > 0 And InStr(sTemp, "CONNECTION CLOSED") > 0 Then

                    Dim ary() As String
                    ary = Split(arySettings(ctr, 1), "|")
                    Dim sTime As String = arySettings(ctr, 0)
                    Return DateTime.Parse(sTime)

                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    Private Sub TabControlEX1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlEX1.SelectedIndexChanged

        Dim selIndex As Integer = TabControlEX1.SelectedIndex
        Dim currTabName As String = TabControlEX1.SelectedTab.Name


    End Sub

    Private Sub cmdNewEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewEntry.Click

        ' NewEntry is the field whose Closed event EntryDone handles. Assigning a new form moves
        ' the handler to it, so closing the newest editor refreshes the maintenance list.
        NewEntry = New frmNewEntry(ComputerName, m_CurrScanName)
        NewEntry.Show()
    End Sub
    ''' <summary>
    ''' Rebuilds lstMaintLogs. Each row's Text is the key that the delete and edit handlers pass
    ''' back to the store, so it must stay the entry's identifier.
    ''' </summary>
    Private Sub FillMaintLogs()
        lstMaintLogs.Items.Clear()
        If AccessDb = True Then
            Dim MaintLogs As New List(Of clsMaintLog.MaintLog)
            MaintLogs = MaintLog.GetLogs(ComputerName, m_CurrScanName)
            For Each log As clsMaintLog.MaintLog In MaintLogs
                Dim item As New ListViewItem
                item.Text = log.ID
                item.SubItems.Add(log.MaintDate)
                item.SubItems.Add(log.User)
                item.SubItems.Add(log.Subject)
                item.ImageIndex = 0
                lstMaintLogs.Items.Add(item)

            Next

        Else
            ' In the XML store each section of <ComputerName>_maint.xml is one entry. The section
            ' name serves as both the key in the first column and the date shown in the second
            ' column.
            Dim aryTimes() As String
            Dim UsersXml As New clsXML.Settings("Maint", GetClientsPath() & "\" & ComputerName & "_maint.xml")
            Try

                aryTimes = UsersXml.GetSectionNames()


                Try
                    Dim ctr As Integer
                    lstMaintLogs.Items.Clear()

                    For ctr = 0 To UBound(aryTimes)
                        Dim item As New ListViewItem
                        item.Text = aryTimes(ctr)
                        Dim t As String = UsersXml.GetSettingStr(aryTimes(ctr), "User", "")
                        item.SubItems.Add(aryTimes(ctr))
                        item.SubItems.Add(UsersXml.GetSettingStr(aryTimes(ctr), "User", ""))
                        item.SubItems.Add(UsersXml.GetSettingStr(aryTimes(ctr), "Subject", ""))
                        item.ImageIndex = 0
                        lstMaintLogs.Items.Add(item)

                    Next

                Catch ex As Exception
                    Dim s As String = ex.ToString

                End Try
            Catch

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Runs when any editor assigned to NewEntry closes, including after a new entry or an edit, so
    ''' the list reflects what was saved.
    ''' </summary>
    Private Sub EntryDone(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewEntry.Closed
        FillMaintLogs()
    End Sub

    Private Sub lstMaintLogs_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMaintLogs.DoubleClick
        'handles getting the info for a maint log
        If lstMaintLogs.SelectedItems.Count > 0 Then

            NewEntry = New frmNewEntry(ComputerName, m_CurrScanName)
            NewEntry.EditEntry(lstMaintLogs.SelectedItems(0).Text)
            NewEntry.Show()

        End If
    End Sub

    ''' <summary>
    ''' Delete removes every selected entry, and Enter opens the first selected one for editing, as
    ''' a double-click does.
    ''' </summary>
    Private Sub lstMaintLogs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstMaintLogs.KeyDown
        If e.KeyCode = Keys.Delete Then

            Try
                If Me.lstMaintLogs.SelectedItems.Count > 0 Then
                    Dim I As Integer

                    ' Each selected row's Text names an XML node to remove. The list is rebuilt
                    ' only after the loop, so the selection being walked is not cleared midway.
                    ' Deletion writes only to the per-computer XML file.
                    For I = 0 To Me.lstMaintLogs.SelectedItems.Count - 1
                        Dim maintXml As New clsXML.Settings("Maint", GetClientsPath() & "\" & ComputerName & "_maint.xml")
                        maintXml.DeleteNode(lstMaintLogs.SelectedItems.Item(I).Text)

                    Next I
                    FillMaintLogs()
                End If
            Catch ex As Exception

            End Try

        End If
        If e.KeyCode = Keys.Enter Then
            If lstMaintLogs.SelectedItems.Count > 0 Then
                NewEntry = New frmNewEntry(ComputerName, m_CurrScanName)
                NewEntry.EditEntry(lstMaintLogs.SelectedItems(0).Text)
                NewEntry.Show()
            End If

        End If
    End Sub

    Private Sub tbTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTerminal.Click

    End Sub
    ''' <summary>
    ''' The button toggles based on lblTSDetected ("false" in any case means enable). It is disabled
    ''' for the run because RestartTS pumps messages with DoEvents, which would otherwise let the
    ''' user click again mid-operation.
    ''' </summary>
    Private Sub cmdEnableTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnableTS.Click
        If LCase(lblTSDetected.Text) = "false" Then
            'ts is off and user want to enable it
            cmdEnableTS.Enabled = False
            Dim ScanSingleComp As New vncscan.clsVNCScanner.clsScanSinglePort
            lstEnableStatus.Items.Add("Checking for port 445")
            ' Port 445 must answer within 2000 ms before any registry or service calls are tried.
            ' The port-3389 check below runs either way.
            If ScanSingleComp.IsResponding(IP1.Value, "445", 2000) = True Then
                'you can continue
                lstEnableStatus.Items.Add("Port 445 is alive!")
                Try
                    ' EnableTS rethrows, so a registry failure skips RestartTS and its message is
                    ' logged here.
                    EnableTS()
                    RestartTS()

                Catch ex As Exception
                    lstEnableStatus.Items.Add(ex.Message)
                End Try
            Else
                lstEnableStatus.Items.Add("Not listening on port 445.  Can not continue")
            End If
            ' Success is judged only by whether port 3389 now answers. The stored HasRDP flag,
            ' label and button caption change only when the probe agrees.
            If CheckTS() = True Then
                lstEnableStatus.Items.Add("Terminal Server is responding")
                cmdEnableTS.Text = "Disable Terminal Services"
                mComputer.HasRDP(Me.ComputerName, m_CurrScanName) = True
                lblTSDetected.Text = "True"
            Else
                lstEnableStatus.Items.Add("Something went wrong!")
                lstEnableStatus.Items.Add("A reboot may be required.")

            End If
        Else
            cmdEnableTS.Enabled = False

            Dim ScanSingleComp As New vncscan.clsVNCScanner.clsScanSinglePort
            lstEnableStatus.Items.Add("Checking for port 445")
            If ScanSingleComp.IsResponding(IP1.Value, "445", 2000) = True Then
                'you can continue
                lstEnableStatus.Items.Add("Port 445 is alive!")
                Try
                    DisableTS()
                Catch ex As Exception
                    lstEnableStatus.Items.Add(ex.Message)
                End Try
            Else
                lstEnableStatus.Items.Add("Not listening on port 445.  Can not continue")

            End If

            ' For disabling, the reverse holds: success means port 3389 no longer answers. If it
            ' still answers, the state is left as is and a reboot is suggested.
            If CheckTS() = True Then
                lstEnableStatus.Items.Add("Terminal Server is responding")
                lstEnableStatus.Items.Add("A reboot may be required.")

            Else
                lstEnableStatus.Items.Add("Terminal Server is not responding")
                cmdEnableTS.Text = "Enable Terminal Services"
                Me.mComputer.HasRDP(Me.ComputerName, m_CurrScanName) = False
                lblTSDetected.Text = "False"
            End If
        End If
        cmdEnableTS.Enabled = True
    End Sub
    ''' <summary>
    ''' Writes TSEnabled=1 and fDenyTSConnections=0 under the Terminal Server key of the remote
    ''' HKLM. OpenSubKey returns Nothing when the key is absent, so SetValue then throws; any error
    ''' is passed to the caller.
    ''' </summary>
    Friend Sub EnableTS()
        Try
            lstEnableStatus.Items.Add("Enabling Terminal Server")
            Dim regConnect As RegistryKey
            regConnect = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, Me.IP1.Value)
            Dim reg As RegistryKey
            reg = regConnect.OpenSubKey("SYSTEM\CurrentControlSet\Control\Terminal Server", True)
            reg.SetValue("TSEnabled", 1)
            reg.SetValue("fDenyTSConnections", 0)

            reg.Flush()
            reg.Close()
            regConnect.Close()
            lstEnableStatus.Items.Add("Terminal Server Enabled")

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Disables in three independent steps: registry flags, the TermService Start value, and
    ''' killing termsrv.exe over WMI. Each step has its own Try, so a failure in one does not stop
    ''' the next.
    ''' </summary>
    Private Sub DisableTS()
        Try
            lstEnableStatus.Items.Add("Disabling Terminal Server...")
            Dim regConnect As RegistryKey
            regConnect = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, Me.IP1.Value)
            Dim reg As RegistryKey
            reg = regConnect.OpenSubKey("SYSTEM\CurrentControlSet\Control\Terminal Server", True)
            ' These are the inverse of EnableTS's values. Errors here are shown in the status
            ' list, unlike the two later steps, which stay silent.
            reg.SetValue("TSEnabled", 0)
            reg.SetValue("fDenyTSConnections", 1)

            reg.Flush()
            reg.Close()
            regConnect.Close()

            lstEnableStatus.Items.Add("Terminal Server Disabled")

        Catch ex As Exception
            lstEnableStatus.Items.Add(ex.Message)
        End Try
        Try
            Dim regConnect As RegistryKey
            regConnect = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, Me.IP1.Value)
            Dim reg As RegistryKey
            reg = regConnect.OpenSubKey("SYSTEM\CurrentControlSet\Services\TermService", True)
            ' Sets the TermService Start value to 3 in the remote registry. Failures are ignored.
            reg.SetValue("Start", 3)

            reg.Flush()
            reg.Close()
            regConnect.Close()

        Catch ex As Exception

        End Try
        'termsrv.exe
        Try
            Dim connection As ConnectionOptions = New ConnectionOptions
            Dim strComp As String
            ' WMI addresses the machine by host name, or by the IP when the host name box is blank,
            ' while the registry and service calls use the IP.
            strComp = "\\" & If(txtHostName.Text = "", IP1.Value, txtHostName.Text) & "\root\cimv2"
            Dim userCreds() As String
            Dim scope As System.Management.ManagementScope
            ' GetUserName returns at least a user name and a password for this group and host.
            ' Both must be non-empty for explicit WMI credentials; otherwise the scope connects as
            ' the current user.
            userCreds = GetUserName(SelectedGroup, txtHostName.Text)


            If userCreds(0) <> "" And userCreds(1) <> "" Then
                connection.Username = userCreds(0)
                connection.Password = userCreds(1)

                scope = New System.Management.ManagementScope(strComp, connection)
            Else
                scope = New System.Management.ManagementScope(strComp)
            End If
            Dim strQuery As String = "SELECT * FROM win32_process where name ='termsrv.exe'"
            Dim objQuery As SelectQuery = New SelectQuery(strQuery)

            Dim termserver As ManagementObjectSearcher = New ManagementObjectSearcher(scope, objQuery)
            ' Every process named termsrv.exe on the target gets Terminate. The return codes are
            ' not acted on.
            For Each o As ManagementObject In termserver.Get

                Dim returnValue As UInt32 = CType(o.InvokeMethod("Terminate", Nothing), UInt32)
                If returnValue.ToString = "0" Then
                Else
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restarts two services by display name on the target, first the help session manager and then
    ''' Terminal Services. Each is stopped, then started, with a wait for each state change.
    ''' </summary>
    Friend Sub RestartTS()
        Try
            lstEnableStatus.Items.Add("Stopping Terminal Services")
            Dim s As New ServiceController("Remote Desktop Help Session Manager", Me.IP1.Value)

            Try

                ' Stop TermService.
                s.Stop()
                ' Wait for service to stop.
                Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
                ' ServiceController caches Status until Refresh, so the loop refreshes every 50
                ' ms. It keeps the UI alive with DoEvents and gives up after 60 seconds (about
                ' 1200 polls) with a TimeoutException.
                Do While s.Status <> ServiceControllerStatus.Stopped
                    If DateTime.Now > deadline Then Throw New System.ServiceProcess.TimeoutException("Timed out waiting for the service to stop.")
                    s.Refresh()
                    Application.DoEvents()
                    Thread.Sleep(50)
                Loop

            Catch ex As Exception
                lstEnableStatus.Items.Add(ex.Message)
            End Try
            Try

                ' Start TermService.
                s.Start()
                ' Wait for service to start.
                Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
                Do While s.Status <> ServiceControllerStatus.Running
                    If DateTime.Now > deadline Then Throw New System.ServiceProcess.TimeoutException("Timed out waiting for the service to start.")
                    s.Refresh()
                    Application.DoEvents()
                    Thread.Sleep(50)
                Loop
                lstEnableStatus.Items.Add("Service Started")
            Catch ex As Exception
                lstEnableStatus.Items.Add(ex.Message)
            End Try
            s.Close()
        Catch ex As Exception
            lstEnableStatus.Items.Add(ex.Message)
        End Try

        ' The second service repeats the same stop, wait, start and wait sequence. Errors opening
        ' it are swallowed instead of logged.
        Try
            lstEnableStatus.Items.Add("Stopping Terminal Services")
            Dim s As New ServiceController("Terminal Services", Me.IP1.Value)

            Try

                ' Stop TermService.
                s.Stop()
                ' Wait for service to stop.
                Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
                Do While s.Status <> ServiceControllerStatus.Stopped
                    If DateTime.Now > deadline Then Throw New System.ServiceProcess.TimeoutException("Timed out waiting for the service to stop.")
                    s.Refresh()
                    Application.DoEvents()
                    Thread.Sleep(50)
                Loop

            Catch ex As Exception
                lstEnableStatus.Items.Add(ex.Message)
            End Try
            Try

                ' Start TermService.
                s.Start()
                ' Wait for service to start.
                Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
                Do While s.Status <> ServiceControllerStatus.Running
                    If DateTime.Now > deadline Then Throw New System.ServiceProcess.TimeoutException("Timed out waiting for the service to start.")
                    s.Refresh()
                    Application.DoEvents()
                    Thread.Sleep(50)
                Loop
                lstEnableStatus.Items.Add("Service Started")
            Catch ex As Exception
                lstEnableStatus.Items.Add(ex.Message)
            End Try
            s.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reports whether port 3389 answers within 3000 ms. Any probe exception counts as not
    ''' responding.
    ''' </summary>
    Private Function CheckTS() As Boolean
        lstEnableStatus.Items.Add("Checking Terminal Services...")
        Try
            Dim ScanSingleComp As New vncscan.clsVNCScanner.clsScanSinglePort
            If ScanSingleComp.IsResponding(IP1.Value, "3389", 3000) = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    Private Function IsWindowsComputer() As Boolean
        Dim getWMI As New Selrolio.clsWMI(Me.ComputerName)
        Return False
    End Function

    ''' <summary>
    ''' Opens the VNC deployment form for this single computer, identified by its host name and the
    ''' selected group.
    ''' </summary>
    Private Sub cmdReinstallVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sAry As New ArrayList
        sAry.Add(txtHostName.Text)
        Dim DeploySel As New frmDeployVNC(sAry, "", SelectedGroup)
        DeploySel.Show()
    End Sub

    Private Sub cmdRemoveVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' PS is flushed before its PushPath is read. Removal needs both that file and
        ' common\machine.ini in the same folder; otherwise the user is told to configure remote
        ' installation first.
        PS.Flush()
        If File.Exists(PS.PushPath) And File.Exists(Replace(PS.PushPath, Path.GetFileName(PS.PushPath), "") & "\common\machine.ini") Then

            Dim frmRemovex As New frmRemove()
            Dim ary(1) As String
            ary(0) = IP1.Value

            Try
                ' The remove form is opened only when the IP box holds an address.
                If ary(0) <> "" Then
                    frmRemovex.SetComputers(ary)
                    frmRemovex.Show()
                End If
            Catch
            End Try
        Else
            MsgBox("Please Set up the remote installation options first.  It is under the Tools menu.")
        End If
    End Sub

    ''' <summary>
    ''' The preview and the stored icon for this computer update on every change of the number box.
    ''' ShouldRefresh and _Icons record that the change happened.
    ''' </summary>
    Private Sub txtIconNumber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIconNumber.ValueChanged

        lblPreview.ImageIndex = txtIconNumber.Value
        mComputer.Icon(ComputerName, m_CurrScanName) = txtIconNumber.Value
        ShouldRefresh = True
        _Icons = True


    End Sub

    Private Sub tskFindViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub cmbCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCompany.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Each name is added in its own Try, so one bad entry does not drop the rest. If the
    ''' enumeration yields no array, UBound throws and the outer Catch leaves the box empty.
    ''' </summary>
    Private Sub FillCompanies()
        'fills the combobox with a list of companies.
        Dim aryCompanies() As String = PS.EnumerateCompanyNames
        Me.cmbCompany.Items.Clear()
        Try
            Dim iCount As Integer
            For iCount = 0 To UBound(aryCompanies)
                Try

                    Me.cmbCompany.Items.Add(aryCompanies(iCount))
                Catch ex As Exception
                End Try


            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Selects the first item equal to Name. With no match the current selection stays. Setting
    ''' SelectedItem here does not raise SelectionChangeCommitted, so the user list is not reloaded.
    ''' </summary>
    Private Sub SelectCompany(ByVal Name As String)
        Try
            Dim ctr As Integer
            For ctr = 0 To Me.cmbCompany.Items.Count - 1
                If cmbCompany.Items.Item(ctr) = Name Then
                    cmbCompany.SelectedItem = cmbCompany.Items.Item(ctr)
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the user choices with the members of MyCompany. The leading " " item gives a blank
    ''' choice. Nothing happens while no company is set.
    ''' </summary>
    Private Sub fillusers()
        'takes the selected company and fills the usersnames combobox with the company members
        If MyCompany <> "" Then
            cmbUserName.Items.Clear()
            Dim ScanCompany As New VNCScanSettings.Company(MyCompany)
            Dim aryUsers() As String = ScanCompany.EnumerateUsers
            cmbUserName.Items.Add(" ")
            cmbUserName.Items.AddRange(aryUsers)
        End If
    End Sub
    ''' <summary>
    ''' Picks the matching user in the combo, then forces the text to UserName so a name not in the
    ''' company list still shows. It loads that user's email, phone and "First Last" name; if
    ''' loading fails, the fields keep their old values.
    ''' </summary>
    Private Sub SelectUser(ByVal UserName As String)
        Try
            Dim ctr As Integer
            For ctr = 0 To Me.cmbUserName.Items.Count - 1
                If cmbUserName.Items.Item(ctr) = UserName Then
                    ' Setting SelectedItem raises SelectedIndexChanged, which calls SelectUser
                    ' again. The second pass selects the same index, so no further event fires and
                    ' the recursion stops.
                    Me.cmbUserName.SelectedItem = cmbUserName.Items.Item(ctr)
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        cmbUserName.Text = UserName
        Try
            Dim ScanUser As New VNCScanSettings.Users(UserName, MyCompany)
            Me.txtEmail.Text = ScanUser.EmailAddress
            txtTelephone.Text = ScanUser.Telephone

            txtFullName.Text = ScanUser.FirstName & " " & ScanUser.LastName

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Myuser follows the combo text, including the " " blank choice.
    ''' </summary>
    Private Sub cmbUserName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUserName.SelectedIndexChanged
        Myuser = cmbUserName.Text
        SelectUser(cmbUserName.Text)
        ShouldRefresh = True
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user pick, not on programmatic selection, so the
    ''' users are reloaded only when the person changes company.
    ''' </summary>
    Private Sub cmbCompany_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCompany.SelectionChangeCommitted
        MyCompany = cmbCompany.Text


        Call fillusers()

    End Sub


    ''' <summary>
    ''' Needs both a user and a company. The user is stored on the computer before the editor opens,
    ''' so UserInfoClosed can read it back.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If cmbUserName.Text <> "" And cmbCompany.Text <> "" Then

            mComputer.User(ComputerName, m_CurrScanName) = cmbUserName.Text
            UserInfo = New frmUserProperties
            UserInfo.LoadUser(cmbUserName.Text, cmbCompany.Text)
            UserInfo.Show()

        End If



    End Sub
    ''' <summary>
    ''' After the user editor closes, the stored user is reselected so edited email, phone or name
    ''' details are shown.
    ''' </summary>
    Private Sub UserInfoClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserInfo.Closed
        SelectUser(mComputer.User(ComputerName, m_CurrScanName))
    End Sub

    Private Sub cmdPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintList.Click

        CreateMaintPrintText()


    End Sub
    ''' <summary>
    ''' The report text comes from the database or from the computer's XML maintenance log, then
    ''' overwrites report.txt in the startup folder. A write failure is shown in a message box; a
    ''' failure to launch Notepad is ignored.
    ''' </summary>
    Private Sub CreateMaintPrintText()
        Dim sText As String
        If AccessDb = True Then

            sText = MaintLog.GetLogsText(ComputerName, m_CurrScanName)
        Else
            'using xml file
            Dim maint As New VNCScanSettings.MaintenanceLogs(Me.ComputerName)

            sText = maint.GetLogsText
        End If
        Try
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath & "\report.txt")
            objWriter.Write(sText)
            objWriter.Close()
            Try


                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\report.txt")
            Catch ex As Exception

            End Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The connection-log report is produced entirely by CreateConnPrintText.
    ''' </summary>
    Private Sub cmdPrintConnectionLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintConnectionLogs.Click


        CreateConnPrintText()

    End Sub

End Class
