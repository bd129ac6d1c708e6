''' <summary>
''' Creates or edits a managed group or a domain: the settings the program reads at group level
''' (GroupSettings): IP range and ports, credentials, connect and after-actions, background
''' monitoring and alerts, RDP settings and the Active Directory path. frmComputerProperties is its
''' per-computer twin. Shown without EditGroup it creates a new group.
''' </summary>
Public Class frmGroupProperties

    ''' <summary>
    ''' Raised after a save, so the caller reloads its group lists.
    ''' </summary>
    Public Event RefreshLists(ByVal icons As Boolean, ByVal NewGroup As Boolean)
    ''' <summary>
    ''' Raised after a save when "Scan this group" is checked.
    ''' </summary>
    Public Event ExitScan(ByVal Group As String)

    ''' <summary>
    ''' The stored name of the group being edited; empty for a new group.
    ''' </summary>
    Private GroupName As String = ""
    Private NewGroup As Boolean = True

    Private Sub frmGroupProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' EditGroup has already filled the form of an existing group.
        If GroupName = "" Then
            FillCommands()
            FillScripts()
            FillDefaults()
        End If
    End Sub

    ''' <summary>
    ''' Loads the settings of an existing group or domain. NewGroup True marks a group that is
    ''' being set up (for example one with no range yet, from StartScan): the scan box starts
    ''' checked so the group is scanned once saved.
    ''' </summary>
    Public Sub EditGroup(ByVal _GroupName As String, ByVal _NewGroup As Boolean)
        GroupName = _GroupName
        NewGroup = _NewGroup
        chkScanNow.Checked = _NewGroup
        Me.Text = GroupName & " properties"
        Try
            FillCommands()
            FillScripts()
            txtGroupName.Text = GroupName
            ' A domain's name is the network's own, so it is not renamed here.
            txtGroupName.ReadOnly = (GroupSettings.IsDomain(GroupName) = "True")
            txtStartIP.Text = GroupSettings.StartIP(GroupName)
            txtEndIP.Text = GroupSettings.EndIP(GroupName)
            txtPortNum.Text = GroupSettings.PortNum(GroupName)
            txtRDPPort.Text = GroupSettings.RDPPort(GroupName)
            If txtRDPPort.Text = "" Then txtRDPPort.Text = "3389"
            txtTimeOut.Text = GroupSettings.TimeOut(GroupName)
            txtThreads.Text = GroupSettings.Threads(GroupName)
            chkUseIP.Checked = GroupSettings.UseIP(GroupName)
            chkDontResolveDNS.Checked = (GroupSettings.DontResolveDNS(GroupName) = "True")
            chkPingEverything.Checked = (GroupSettings.PingEverything(GroupName) = "True")
            chkResolveMac.Checked = (GroupSettings.ResolveMac(GroupName) = "True")
            txtADPath.Text = GroupSettings.SyncADPath(GroupName)
            chkSyncAD.Checked = (txtADPath.Text <> "")

            ' Passwords are kept encrypted: the VNC password with "vncscan", the others with
            ' their user name, as frmComputerProperties and frmMain read them.
            txtPassword.Text = DecryptOrEmpty(GroupSettings.Password(GroupName), "vncscan")
            chkUseWindowsLogon.Checked = GroupSettings.UseWindowsLogon(GroupName)
            txtmsLoginName.Text = GroupSettings.msLoginName(GroupName)
            txtmsLoginPassword.Text = DecryptOrEmpty(GroupSettings.msLoginPassword(GroupName), txtmsLoginName.Text)
            txtWinUserName.Text = GroupSettings.WindowsUserName(GroupName)
            txtWinPassword.Text = DecryptOrEmpty(GroupSettings.WindowsPassword(GroupName), txtWinUserName.Text)
            chkUseTSLogin.Checked = (GroupSettings.UseTSLogin(GroupName) = "True")

            SelectItem(cmbBeforeAction, GroupSettings.BeforeAction(GroupName))
            SelectItem(cmbAfterAction, GroupSettings.AfterAction(GroupName))
            chkCheckConnection.Checked = (GroupSettings.CheckConnection(GroupName) = "True")
            chkAddLogEntry.Checked = (GroupSettings.AddLogEntry(GroupName) = "True")
            chkSendWOL.Checked = (GroupSettings.SendWOL(GroupName) = "True")
            chkUseDSM.Checked = (GroupSettings.UseDSM(GroupName) = "True")
            txtViewerPath.Text = GroupSettings.ViewerPath(GroupName)
            txtSwitches.Text = GroupSettings.Switches(GroupName)
            txtPrefix.Text = GroupSettings.Prefix(GroupName)
            txtProxyHost.Text = GroupSettings.ProxyHost(GroupName)
            txtProxyPort.Text = GroupSettings.ProxyPort(GroupName)

            chkNoBackgroundScan.Checked = GroupSettings.NoBackgroundScan(GroupName)
            chkbgPing.Checked = (GroupSettings.bgPing(GroupName) = "True")
            chkbgVNC.Checked = (GroupSettings.bgVNC(GroupName) = "True")
            chkbgRDP.Checked = (GroupSettings.bgRDP(GroupName) = "True")
            chkEmailOnUp.Checked = (GroupSettings.EmailOnUp(GroupName) = "True")
            chkEmailOnDown.Checked = (GroupSettings.EmailOnDown(GroupName) = "True")
            chkConnectOnUp.Checked = (GroupSettings.ConnectOnUp(GroupName) = "True")
            chkPopupOnDown.Checked = (GroupSettings.PopupOnDown(GroupName) = "True")
            chkRunCommand.Checked = (GroupSettings.RunCommandOnDown(GroupName) = "True")
            cmbCommands.Text = GroupSettings.CommandToRun(GroupName)
            chkRunScript.Checked = (GroupSettings.RunScriptOnUp(GroupName) = "True")
            cmbScripts.Text = GroupSettings.ScriptToRun(GroupName)

            chkTSOverride.Checked = GroupSettings.TS_Override(GroupName)
            txtRDPLogin.Text = GroupSettings.RDP_Login(GroupName)
            txtRDPPassword.Text = DecryptOrEmpty(GroupSettings.RDP_Password(GroupName), txtRDPLogin.Text)
            cmbResolution.SelectedIndex = Math.Min(Math.Max(CInt(Val(GroupSettings.RDP_Resolution(GroupName))), 0), cmbResolution.Items.Count - 1)
            chkConsole.Checked = (GroupSettings.RDP_Console(GroupName) = "True")
            chkNLA.Checked = GroupSettings.RDP_NLA(GroupName)
            chkReconnect.Checked = (GroupSettings.RDP_Reconnect(GroupName) = "True")
            txtMaxAttempts.Text = GroupSettings.RDP_MaxAttempts(GroupName)
            chkRedirectDrives.Checked = (GroupSettings.RDP_RedirectDrives(GroupName) = "True")
            chkRedirectPrinters.Checked = (GroupSettings.RDP_RedirectPrinters(GroupName) = "True")
            chkRedirectPorts.Checked = (GroupSettings.RDP_RedirectPorts(GroupName) = "True")
        Catch ex As Exception
            DW("Error loading the settings of " & GroupName & ": " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The settings a new group starts with.
    ''' </summary>
    Private Sub FillDefaults()
        Me.Text = "New Managed Group"
        txtPortNum.Text = "5900"
        txtRDPPort.Text = "3389"
        txtTimeOut.Text = "1000"
        txtThreads.Text = "20"
        chkbgPing.Checked = True
        cmbBeforeAction.SelectedIndex = 0
        cmbAfterAction.SelectedIndex = 0
        cmbResolution.SelectedIndex = 4
        chkScanNow.Checked = True
    End Sub

    Private Shared Function DecryptOrEmpty(ByVal Value As String, ByVal Key As String) As String
        If Value = "" Then Return ""
        Try
            Return Decrypt(Value, Key)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Shared Function EncryptOrEmpty(ByVal Value As String, ByVal Key As String) As String
        If Value = "" Then Return ""
        Try
            Return Encrypt(Value, Key)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Shared Sub SelectItem(ByVal cmb As ComboBox, ByVal Value As String)
        cmb.SelectedIndex = Math.Max(cmb.FindStringExact(Value), 0)
    End Sub

    Private Sub FillCommands()
        Try
            cmbCommands.Items.Clear()
            Dim MySettings As New clsXML.Settings("Commands", GetCommandsPath)
            Dim Sections As Array = MySettings.GetSectionNames
            For i As Integer = 0 To UBound(Sections)
                Dim Name As String = MySettings.GetSettingStr(Sections(i), "Name", "")
                If Name <> "" Then cmbCommands.Items.Add(Name)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The script folders under ScriptsRoot that hold a script.xml.
    ''' </summary>
    Private Sub FillScripts()
        Try
            cmbScripts.Items.Clear()
            For Each d As System.IO.DirectoryInfo In New System.IO.DirectoryInfo(ScriptsRoot).GetDirectories()
                If System.IO.File.Exists(d.FullName & "\script.xml") Then cmbScripts.Items.Add(d.Name)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim Name As String = Trim(txtGroupName.Text)
        If Name = "" Then
            MsgBox("You have to enter a name for the group.")
            Exit Sub
        End If
        For Each ip As String In New String() {Trim(txtStartIP.Text), Trim(txtEndIP.Text)}
            If ip <> "" And Not Net.IPAddress.TryParse(ip, Nothing) Then
                MsgBox(ip & " is not a valid IP address.")
                Exit Sub
            End If
        Next
        If chkSyncAD.Checked And Trim(txtADPath.Text) = "" Then
            MsgBox("Please enter the Active Directory path to keep the group in step with.")
            Exit Sub
        End If
        Try
            Name = MakeNice(Name)
            If Name <> GroupName Then
                If GroupSettings.GroupExists(Name) Then
                    MsgBox("A group named " & Name & " already exists.")
                    Exit Sub
                End If
                If GroupName = "" Then
                    GroupSettings.AddGroup(Name)
                Else
                    GroupSettings.RenameGroup(GroupName, Name)
                End If
            ElseIf Not GroupSettings.GroupExists(Name) Then
                GroupSettings.AddGroup(Name)
            End If
            If GroupName = "" Then NewGroup = True
            GroupName = Name
            SaveSettings()
        Catch ex As Exception
            DW("Error saving the settings of " & Name & ": " & ex.ToString)
            MsgBox("The group settings could not be saved: " & ex.Message)
            Exit Sub
        End Try
        DW("Saved the settings of group " & GroupName)
        RaiseEvent RefreshLists(False, NewGroup)
        ' A scan is asked for only when the group has something to scan.
        Try
            If chkScanNow.Checked And (Trim(txtEndIP.Text) <> "" Or chkSyncAD.Checked OrElse GroupSettings.GetComputerNames_AL(GroupName).Count > 0) Then RaiseEvent ExitScan(GroupName)
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub SaveSettings()
        GroupSettings.StartIP(GroupName) = Trim(txtStartIP.Text)
        GroupSettings.EndIP(GroupName) = Trim(txtEndIP.Text)
        GroupSettings.PortNum(GroupName) = CStr(Val(txtPortNum.Text))
        GroupSettings.RDPPort(GroupName) = CStr(Val(txtRDPPort.Text))
        GroupSettings.TimeOut(GroupName) = CStr(Val(txtTimeOut.Text))
        GroupSettings.Threads(GroupName) = CStr(Val(txtThreads.Text))
        GroupSettings.UseIP(GroupName) = chkUseIP.Checked
        GroupSettings.DontResolveDNS(GroupName) = chkDontResolveDNS.Checked.ToString
        GroupSettings.PingEverything(GroupName) = chkPingEverything.Checked.ToString
        GroupSettings.ResolveMac(GroupName) = chkResolveMac.Checked.ToString
        If chkSyncAD.Checked Then
            Dim Path As String = Trim(txtADPath.Text)
            If UCase(Strings.Left(Path, 7)) = "LDAP://" Then Path = Mid(Path, 8)
            GroupSettings.SyncADPath(GroupName) = Path
        Else
            GroupSettings.SyncADPath(GroupName) = ""
        End If
        GroupSettings.SyncAD(GroupName) = chkSyncAD.Checked

        GroupSettings.Password(GroupName) = EncryptOrEmpty(txtPassword.Text, "vncscan")
        GroupSettings.UseWindowsLogon(GroupName) = chkUseWindowsLogon.Checked
        GroupSettings.msLoginName(GroupName) = txtmsLoginName.Text
        GroupSettings.msLoginPassword(GroupName) = EncryptOrEmpty(txtmsLoginPassword.Text, txtmsLoginName.Text)
        GroupSettings.WindowsUserName(GroupName) = txtWinUserName.Text
        GroupSettings.WindowsPassword(GroupName) = IIf(txtWinUserName.Text = "", "", EncryptOrEmpty(txtWinPassword.Text, txtWinUserName.Text))
        GroupSettings.UseTSLogin(GroupName) = chkUseTSLogin.Checked.ToString

        GroupSettings.BeforeAction(GroupName) = cmbBeforeAction.Text
        GroupSettings.AfterAction(GroupName) = cmbAfterAction.Text
        GroupSettings.CheckConnection(GroupName) = chkCheckConnection.Checked.ToString
        GroupSettings.AddLogEntry(GroupName) = chkAddLogEntry.Checked.ToString
        GroupSettings.SendWOL(GroupName) = chkSendWOL.Checked.ToString
        GroupSettings.UseDSM(GroupName) = chkUseDSM.Checked.ToString
        GroupSettings.ViewerPath(GroupName) = txtViewerPath.Text
        GroupSettings.Switches(GroupName) = txtSwitches.Text
        GroupSettings.Prefix(GroupName) = txtPrefix.Text
        GroupSettings.ProxyHost(GroupName) = txtProxyHost.Text
        GroupSettings.ProxyPort(GroupName) = txtProxyPort.Text

        GroupSettings.NoBackgroundScan(GroupName) = chkNoBackgroundScan.Checked
        GroupSettings.bgPing(GroupName) = chkbgPing.Checked.ToString
        GroupSettings.bgVNC(GroupName) = chkbgVNC.Checked.ToString
        GroupSettings.bgRDP(GroupName) = chkbgRDP.Checked.ToString
        GroupSettings.EmailOnUp(GroupName) = chkEmailOnUp.Checked.ToString
        GroupSettings.EmailOnDown(GroupName) = chkEmailOnDown.Checked.ToString
        GroupSettings.ConnectOnUp(GroupName) = chkConnectOnUp.Checked.ToString
        GroupSettings.PopupOnDown(GroupName) = chkPopupOnDown.Checked.ToString
        GroupSettings.RunCommandOnDown(GroupName) = chkRunCommand.Checked.ToString
        ' An unchecked action stores no command or script, as frmComputerProperties does.
        GroupSettings.CommandToRun(GroupName) = IIf(chkRunCommand.Checked, cmbCommands.Text, "")
        GroupSettings.RunScriptOnUp(GroupName) = chkRunScript.Checked.ToString
        GroupSettings.ScriptToRun(GroupName) = IIf(chkRunScript.Checked, cmbScripts.Text, "")

        GroupSettings.TS_Override(GroupName) = chkTSOverride.Checked
        GroupSettings.RDP_Login(GroupName) = txtRDPLogin.Text
        GroupSettings.RDP_Password(GroupName) = EncryptOrEmpty(txtRDPPassword.Text, txtRDPLogin.Text)
        GroupSettings.RDP_Resolution(GroupName) = CStr(Math.Max(cmbResolution.SelectedIndex, 0))
        GroupSettings.RDP_Console(GroupName) = chkConsole.Checked.ToString
        GroupSettings.RDP_NLA(GroupName) = chkNLA.Checked
        GroupSettings.RDP_Reconnect(GroupName) = chkReconnect.Checked.ToString
        GroupSettings.RDP_MaxAttempts(GroupName) = txtMaxAttempts.Text
        GroupSettings.RDP_RedirectDrives(GroupName) = chkRedirectDrives.Checked.ToString
        GroupSettings.RDP_RedirectPrinters(GroupName) = chkRedirectPrinters.Checked.ToString
        GroupSettings.RDP_RedirectPorts(GroupName) = chkRedirectPorts.Checked.ToString
    End Sub

    Private Sub chkEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEmailOnUp.Click, chkEmailOnDown.Click
        ' Alerts by mail need the mail settings of the program's options.
        If sender.Checked And (PS.SMTPServer = "" Or PS.FromAddress = "") Then
            MsgBox("To use this feature, you will need to supply email settings in the main program preferences.")
            sender.Checked = False
        End If
    End Sub

    Private Sub cmdBrowseViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseViewer.Click
        Dim Dlg As New OpenFileDialog
        Dlg.Filter = "Programs (*.exe)|*.exe|All files (*.*)|*.*"
        If Dlg.ShowDialog = Windows.Forms.DialogResult.OK Then txtViewerPath.Text = Dlg.FileName
    End Sub

    Private Sub cmdIgnoreList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIgnoreList.Click
        If GroupName <> "" Then
            Dim f As New frmIgnoreList(GroupName)
            f.ShowDialog()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
