<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.tpCredentials = New System.Windows.Forms.TabPage()
        Me.tpConnect = New System.Windows.Forms.TabPage()
        Me.tpBackground = New System.Windows.Forms.TabPage()
        Me.tpRDP = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGroupName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStartIP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEndIP = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPortNum = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRDPPort = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTimeOut = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtThreads = New System.Windows.Forms.TextBox()
        Me.chkUseIP = New System.Windows.Forms.CheckBox()
        Me.chkDontResolveDNS = New System.Windows.Forms.CheckBox()
        Me.chkPingEverything = New System.Windows.Forms.CheckBox()
        Me.chkResolveMac = New System.Windows.Forms.CheckBox()
        Me.chkSyncAD = New System.Windows.Forms.CheckBox()
        Me.txtADPath = New System.Windows.Forms.TextBox()
        Me.cmdIgnoreList = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.chkUseWindowsLogon = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtmsLoginName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtmsLoginPassword = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtWinUserName = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtWinPassword = New System.Windows.Forms.TextBox()
        Me.chkUseTSLogin = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbBeforeAction = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbAfterAction = New System.Windows.Forms.ComboBox()
        Me.chkCheckConnection = New System.Windows.Forms.CheckBox()
        Me.chkAddLogEntry = New System.Windows.Forms.CheckBox()
        Me.chkSendWOL = New System.Windows.Forms.CheckBox()
        Me.chkUseDSM = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtViewerPath = New System.Windows.Forms.TextBox()
        Me.cmdBrowseViewer = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtSwitches = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtProxyHost = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtProxyPort = New System.Windows.Forms.TextBox()
        Me.chkNoBackgroundScan = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkbgPing = New System.Windows.Forms.CheckBox()
        Me.chkbgVNC = New System.Windows.Forms.CheckBox()
        Me.chkbgRDP = New System.Windows.Forms.CheckBox()
        Me.chkEmailOnUp = New System.Windows.Forms.CheckBox()
        Me.chkEmailOnDown = New System.Windows.Forms.CheckBox()
        Me.chkConnectOnUp = New System.Windows.Forms.CheckBox()
        Me.chkPopupOnDown = New System.Windows.Forms.CheckBox()
        Me.chkRunCommand = New System.Windows.Forms.CheckBox()
        Me.cmbCommands = New System.Windows.Forms.ComboBox()
        Me.chkRunScript = New System.Windows.Forms.CheckBox()
        Me.cmbScripts = New System.Windows.Forms.ComboBox()
        Me.chkTSOverride = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtRDPLogin = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtRDPPassword = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbResolution = New System.Windows.Forms.ComboBox()
        Me.chkConsole = New System.Windows.Forms.CheckBox()
        Me.chkNLA = New System.Windows.Forms.CheckBox()
        Me.chkReconnect = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtMaxAttempts = New System.Windows.Forms.TextBox()
        Me.chkRedirectDrives = New System.Windows.Forms.CheckBox()
        Me.chkRedirectPrinters = New System.Windows.Forms.CheckBox()
        Me.chkRedirectPorts = New System.Windows.Forms.CheckBox()
        Me.chkScanNow = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpCredentials.SuspendLayout()
        Me.tpConnect.SuspendLayout()
        Me.tpBackground.SuspendLayout()
        Me.tpRDP.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tpGeneral, Me.tpCredentials, Me.tpConnect, Me.tpBackground, Me.tpRDP})
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(384, 340)
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtGroupName, Me.Label2, Me.txtStartIP, Me.Label3, Me.txtEndIP, Me.Label4, Me.txtPortNum, Me.Label5, Me.txtRDPPort, Me.Label6, Me.txtTimeOut, Me.Label7, Me.txtThreads, Me.chkUseIP, Me.chkDontResolveDNS, Me.chkPingEverything, Me.chkResolveMac, Me.chkSyncAD, Me.txtADPath, Me.cmdIgnoreList})
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'tpCredentials
        '
        Me.tpCredentials.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label8, Me.txtPassword, Me.chkUseWindowsLogon, Me.Label9, Me.txtmsLoginName, Me.Label10, Me.txtmsLoginPassword, Me.Label11, Me.txtWinUserName, Me.Label12, Me.txtWinPassword, Me.chkUseTSLogin})
        Me.tpCredentials.Name = "tpCredentials"
        Me.tpCredentials.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCredentials.Text = "Credentials"
        Me.tpCredentials.UseVisualStyleBackColor = True
        '
        'tpConnect
        '
        Me.tpConnect.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label13, Me.cmbBeforeAction, Me.Label14, Me.cmbAfterAction, Me.chkCheckConnection, Me.chkAddLogEntry, Me.chkSendWOL, Me.chkUseDSM, Me.Label15, Me.txtViewerPath, Me.cmdBrowseViewer, Me.Label16, Me.txtSwitches, Me.Label17, Me.txtPrefix, Me.Label18, Me.txtProxyHost, Me.Label19, Me.txtProxyPort})
        Me.tpConnect.Name = "tpConnect"
        Me.tpConnect.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConnect.Text = "Connecting"
        Me.tpConnect.UseVisualStyleBackColor = True
        '
        'tpBackground
        '
        Me.tpBackground.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkNoBackgroundScan, Me.Label20, Me.chkbgPing, Me.chkbgVNC, Me.chkbgRDP, Me.chkEmailOnUp, Me.chkEmailOnDown, Me.chkConnectOnUp, Me.chkPopupOnDown, Me.chkRunCommand, Me.cmbCommands, Me.chkRunScript, Me.cmbScripts})
        Me.tpBackground.Name = "tpBackground"
        Me.tpBackground.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackground.Text = "Background Scans"
        Me.tpBackground.UseVisualStyleBackColor = True
        '
        'tpRDP
        '
        Me.tpRDP.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkTSOverride, Me.Label21, Me.txtRDPLogin, Me.Label22, Me.txtRDPPassword, Me.Label23, Me.cmbResolution, Me.chkConsole, Me.chkNLA, Me.chkReconnect, Me.Label24, Me.txtMaxAttempts, Me.chkRedirectDrives, Me.chkRedirectPrinters, Me.chkRedirectPorts})
        Me.tpRDP.Name = "tpRDP"
        Me.tpRDP.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRDP.Text = "Remote Desktop"
        Me.tpRDP.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.Text = "Group name:"
        '
        'txtGroupName
        '
        Me.txtGroupName.Location = New System.Drawing.Point(130, 12)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(230, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        Me.Label2.Text = "Start IP address:"
        '
        'txtStartIP
        '
        Me.txtStartIP.Location = New System.Drawing.Point(130, 42)
        Me.txtStartIP.Name = "txtStartIP"
        Me.txtStartIP.Size = New System.Drawing.Size(120, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 18)
        Me.Label3.Text = "End IP address:"
        '
        'txtEndIP
        '
        Me.txtEndIP.Location = New System.Drawing.Point(130, 72)
        Me.txtEndIP.Name = "txtEndIP"
        Me.txtEndIP.Size = New System.Drawing.Size(120, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 18)
        Me.Label4.Text = "VNC port:"
        '
        'txtPortNum
        '
        Me.txtPortNum.Location = New System.Drawing.Point(130, 102)
        Me.txtPortNum.Name = "txtPortNum"
        Me.txtPortNum.Size = New System.Drawing.Size(60, 20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(200, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 18)
        Me.Label5.Text = "RDP port:"
        '
        'txtRDPPort
        '
        Me.txtRDPPort.Location = New System.Drawing.Point(262, 102)
        Me.txtRDPPort.Name = "txtRDPPort"
        Me.txtRDPPort.Size = New System.Drawing.Size(60, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 18)
        Me.Label6.Text = "Timeout (ms):"
        '
        'txtTimeOut
        '
        Me.txtTimeOut.Location = New System.Drawing.Point(130, 132)
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(60, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(200, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 18)
        Me.Label7.Text = "Threads:"
        '
        'txtThreads
        '
        Me.txtThreads.Location = New System.Drawing.Point(262, 132)
        Me.txtThreads.Name = "txtThreads"
        Me.txtThreads.Size = New System.Drawing.Size(60, 20)
        '
        'chkUseIP
        '
        Me.chkUseIP.Location = New System.Drawing.Point(12, 162)
        Me.chkUseIP.Name = "chkUseIP"
        Me.chkUseIP.Size = New System.Drawing.Size(330, 20)
        Me.chkUseIP.Text = "Connect to the computers by IP address"
        Me.chkUseIP.UseVisualStyleBackColor = True
        '
        'chkDontResolveDNS
        '
        Me.chkDontResolveDNS.Location = New System.Drawing.Point(12, 184)
        Me.chkDontResolveDNS.Name = "chkDontResolveDNS"
        Me.chkDontResolveDNS.Size = New System.Drawing.Size(330, 20)
        Me.chkDontResolveDNS.Text = "Do not look up the names of found addresses"
        Me.chkDontResolveDNS.UseVisualStyleBackColor = True
        '
        'chkPingEverything
        '
        Me.chkPingEverything.Location = New System.Drawing.Point(12, 206)
        Me.chkPingEverything.Name = "chkPingEverything"
        Me.chkPingEverything.Size = New System.Drawing.Size(330, 20)
        Me.chkPingEverything.Text = "Add computers that only answer the ping"
        Me.chkPingEverything.UseVisualStyleBackColor = True
        '
        'chkResolveMac
        '
        Me.chkResolveMac.Location = New System.Drawing.Point(12, 228)
        Me.chkResolveMac.Name = "chkResolveMac"
        Me.chkResolveMac.Size = New System.Drawing.Size(330, 20)
        Me.chkResolveMac.Text = "Look up MAC addresses while scanning"
        Me.chkResolveMac.UseVisualStyleBackColor = True
        '
        'chkSyncAD
        '
        Me.chkSyncAD.Location = New System.Drawing.Point(12, 256)
        Me.chkSyncAD.Name = "chkSyncAD"
        Me.chkSyncAD.Size = New System.Drawing.Size(330, 20)
        Me.chkSyncAD.Text = "Keep the group in step with this Active Directory path:"
        Me.chkSyncAD.UseVisualStyleBackColor = True
        '
        'txtADPath
        '
        Me.txtADPath.Location = New System.Drawing.Point(30, 280)
        Me.txtADPath.Name = "txtADPath"
        Me.txtADPath.Size = New System.Drawing.Size(330, 20)
        '
        'cmdIgnoreList
        '
        Me.cmdIgnoreList.Location = New System.Drawing.Point(262, 70)
        Me.cmdIgnoreList.Name = "cmdIgnoreList"
        Me.cmdIgnoreList.Size = New System.Drawing.Size(98, 24)
        Me.cmdIgnoreList.Text = "Ignore list..."
        Me.cmdIgnoreList.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 18)
        Me.Label8.Text = "VNC password:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(150, 12)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtPassword.PasswordChar = "*"c
        '
        'chkUseWindowsLogon
        '
        Me.chkUseWindowsLogon.Location = New System.Drawing.Point(12, 44)
        Me.chkUseWindowsLogon.Name = "chkUseWindowsLogon"
        Me.chkUseWindowsLogon.Size = New System.Drawing.Size(330, 20)
        Me.chkUseWindowsLogon.Text = "Log on to VNC with a Windows (MS Logon) account"
        Me.chkUseWindowsLogon.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(30, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 18)
        Me.Label9.Text = "MS Logon name:"
        '
        'txtmsLoginName
        '
        Me.txtmsLoginName.Location = New System.Drawing.Point(150, 69)
        Me.txtmsLoginName.Name = "txtmsLoginName"
        Me.txtmsLoginName.Size = New System.Drawing.Size(150, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(30, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 18)
        Me.Label10.Text = "MS Logon password:"
        '
        'txtmsLoginPassword
        '
        Me.txtmsLoginPassword.Location = New System.Drawing.Point(150, 97)
        Me.txtmsLoginPassword.Name = "txtmsLoginPassword"
        Me.txtmsLoginPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtmsLoginPassword.PasswordChar = "*"c
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 18)
        Me.Label11.Text = "Windows admin user:"
        '
        'txtWinUserName
        '
        Me.txtWinUserName.Location = New System.Drawing.Point(150, 137)
        Me.txtWinUserName.Name = "txtWinUserName"
        Me.txtWinUserName.Size = New System.Drawing.Size(150, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 18)
        Me.Label12.Text = "Windows password:"
        '
        'txtWinPassword
        '
        Me.txtWinPassword.Location = New System.Drawing.Point(150, 165)
        Me.txtWinPassword.Name = "txtWinPassword"
        Me.txtWinPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtWinPassword.PasswordChar = "*"c
        '
        'chkUseTSLogin
        '
        Me.chkUseTSLogin.Location = New System.Drawing.Point(12, 198)
        Me.chkUseTSLogin.Name = "chkUseTSLogin"
        Me.chkUseTSLogin.Size = New System.Drawing.Size(330, 20)
        Me.chkUseTSLogin.Text = "Use the Windows account for Remote Desktop"
        Me.chkUseTSLogin.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 18)
        Me.Label13.Text = "Before connecting:"
        '
        'cmbBeforeAction
        '
        Me.cmbBeforeAction.Location = New System.Drawing.Point(130, 12)
        Me.cmbBeforeAction.Name = "cmbBeforeAction"
        Me.cmbBeforeAction.Size = New System.Drawing.Size(150, 21)
        Me.cmbBeforeAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBeforeAction.Items.AddRange(New Object() {"Do Nothing", "Start VNC", "Install VNC"})
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 18)
        Me.Label14.Text = "After disconnecting:"
        '
        'cmbAfterAction
        '
        Me.cmbAfterAction.Location = New System.Drawing.Point(130, 42)
        Me.cmbAfterAction.Name = "cmbAfterAction"
        Me.cmbAfterAction.Size = New System.Drawing.Size(150, 21)
        Me.cmbAfterAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAfterAction.Items.AddRange(New Object() {"Do Nothing", "Stop VNC", "Remove VNC"})
        '
        'chkCheckConnection
        '
        Me.chkCheckConnection.Location = New System.Drawing.Point(12, 72)
        Me.chkCheckConnection.Name = "chkCheckConnection"
        Me.chkCheckConnection.Size = New System.Drawing.Size(330, 20)
        Me.chkCheckConnection.Text = "Check the connection before connecting"
        Me.chkCheckConnection.UseVisualStyleBackColor = True
        '
        'chkAddLogEntry
        '
        Me.chkAddLogEntry.Location = New System.Drawing.Point(12, 94)
        Me.chkAddLogEntry.Name = "chkAddLogEntry"
        Me.chkAddLogEntry.Size = New System.Drawing.Size(330, 20)
        Me.chkAddLogEntry.Text = "Add a connection log entry"
        Me.chkAddLogEntry.UseVisualStyleBackColor = True
        '
        'chkSendWOL
        '
        Me.chkSendWOL.Location = New System.Drawing.Point(12, 116)
        Me.chkSendWOL.Name = "chkSendWOL"
        Me.chkSendWOL.Size = New System.Drawing.Size(330, 20)
        Me.chkSendWOL.Text = "Send Wake-on-LAN before connecting"
        Me.chkSendWOL.UseVisualStyleBackColor = True
        '
        'chkUseDSM
        '
        Me.chkUseDSM.Location = New System.Drawing.Point(12, 138)
        Me.chkUseDSM.Name = "chkUseDSM"
        Me.chkUseDSM.Size = New System.Drawing.Size(330, 20)
        Me.chkUseDSM.Text = "Use the encryption plugin (DSM)"
        Me.chkUseDSM.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 170)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 18)
        Me.Label15.Text = "Viewer path:"
        '
        'txtViewerPath
        '
        Me.txtViewerPath.Location = New System.Drawing.Point(130, 167)
        Me.txtViewerPath.Name = "txtViewerPath"
        Me.txtViewerPath.Size = New System.Drawing.Size(190, 20)
        '
        'cmdBrowseViewer
        '
        Me.cmdBrowseViewer.Location = New System.Drawing.Point(324, 166)
        Me.cmdBrowseViewer.Name = "cmdBrowseViewer"
        Me.cmdBrowseViewer.Size = New System.Drawing.Size(36, 24)
        Me.cmdBrowseViewer.Text = "..."
        Me.cmdBrowseViewer.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 200)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 18)
        Me.Label16.Text = "Viewer switches:"
        '
        'txtSwitches
        '
        Me.txtSwitches.Location = New System.Drawing.Point(130, 197)
        Me.txtSwitches.Name = "txtSwitches"
        Me.txtSwitches.Size = New System.Drawing.Size(230, 20)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(12, 230)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 18)
        Me.Label17.Text = "Command prefix:"
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(130, 227)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(230, 20)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(12, 260)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 18)
        Me.Label18.Text = "Proxy host:"
        '
        'txtProxyHost
        '
        Me.txtProxyHost.Location = New System.Drawing.Point(130, 257)
        Me.txtProxyHost.Name = "txtProxyHost"
        Me.txtProxyHost.Size = New System.Drawing.Size(130, 20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(266, 260)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 18)
        Me.Label19.Text = "Port:"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Location = New System.Drawing.Point(302, 257)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(58, 20)
        '
        'chkNoBackgroundScan
        '
        Me.chkNoBackgroundScan.Location = New System.Drawing.Point(12, 12)
        Me.chkNoBackgroundScan.Name = "chkNoBackgroundScan"
        Me.chkNoBackgroundScan.Size = New System.Drawing.Size(330, 20)
        Me.chkNoBackgroundScan.Text = "Do not scan this group in the background"
        Me.chkNoBackgroundScan.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(12, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 18)
        Me.Label20.Text = "Watch for:"
        '
        'chkbgPing
        '
        Me.chkbgPing.Location = New System.Drawing.Point(100, 38)
        Me.chkbgPing.Name = "chkbgPing"
        Me.chkbgPing.Size = New System.Drawing.Size(70, 20)
        Me.chkbgPing.Text = "Ping"
        Me.chkbgPing.UseVisualStyleBackColor = True
        '
        'chkbgVNC
        '
        Me.chkbgVNC.Location = New System.Drawing.Point(170, 38)
        Me.chkbgVNC.Name = "chkbgVNC"
        Me.chkbgVNC.Size = New System.Drawing.Size(70, 20)
        Me.chkbgVNC.Text = "VNC"
        Me.chkbgVNC.UseVisualStyleBackColor = True
        '
        'chkbgRDP
        '
        Me.chkbgRDP.Location = New System.Drawing.Point(240, 38)
        Me.chkbgRDP.Name = "chkbgRDP"
        Me.chkbgRDP.Size = New System.Drawing.Size(70, 20)
        Me.chkbgRDP.Text = "RDP"
        Me.chkbgRDP.UseVisualStyleBackColor = True
        '
        'chkEmailOnUp
        '
        Me.chkEmailOnUp.Location = New System.Drawing.Point(12, 70)
        Me.chkEmailOnUp.Name = "chkEmailOnUp"
        Me.chkEmailOnUp.Size = New System.Drawing.Size(330, 20)
        Me.chkEmailOnUp.Text = "Send an email when a computer comes up"
        Me.chkEmailOnUp.UseVisualStyleBackColor = True
        '
        'chkEmailOnDown
        '
        Me.chkEmailOnDown.Location = New System.Drawing.Point(12, 92)
        Me.chkEmailOnDown.Name = "chkEmailOnDown"
        Me.chkEmailOnDown.Size = New System.Drawing.Size(330, 20)
        Me.chkEmailOnDown.Text = "Send an email when a computer goes down"
        Me.chkEmailOnDown.UseVisualStyleBackColor = True
        '
        'chkConnectOnUp
        '
        Me.chkConnectOnUp.Location = New System.Drawing.Point(12, 114)
        Me.chkConnectOnUp.Name = "chkConnectOnUp"
        Me.chkConnectOnUp.Size = New System.Drawing.Size(330, 20)
        Me.chkConnectOnUp.Text = "Connect when a computer comes up"
        Me.chkConnectOnUp.UseVisualStyleBackColor = True
        '
        'chkPopupOnDown
        '
        Me.chkPopupOnDown.Location = New System.Drawing.Point(12, 136)
        Me.chkPopupOnDown.Name = "chkPopupOnDown"
        Me.chkPopupOnDown.Size = New System.Drawing.Size(330, 20)
        Me.chkPopupOnDown.Text = "Show a message when a computer goes down"
        Me.chkPopupOnDown.UseVisualStyleBackColor = True
        '
        'chkRunCommand
        '
        Me.chkRunCommand.Location = New System.Drawing.Point(12, 164)
        Me.chkRunCommand.Name = "chkRunCommand"
        Me.chkRunCommand.Size = New System.Drawing.Size(330, 20)
        Me.chkRunCommand.Text = "Run this command when a computer goes down:"
        Me.chkRunCommand.UseVisualStyleBackColor = True
        '
        'cmbCommands
        '
        Me.cmbCommands.Location = New System.Drawing.Point(30, 188)
        Me.cmbCommands.Name = "cmbCommands"
        Me.cmbCommands.Size = New System.Drawing.Size(230, 21)
        '
        'chkRunScript
        '
        Me.chkRunScript.Location = New System.Drawing.Point(12, 218)
        Me.chkRunScript.Name = "chkRunScript"
        Me.chkRunScript.Size = New System.Drawing.Size(330, 20)
        Me.chkRunScript.Text = "Run this script when a computer comes up:"
        Me.chkRunScript.UseVisualStyleBackColor = True
        '
        'cmbScripts
        '
        Me.cmbScripts.Location = New System.Drawing.Point(30, 242)
        Me.cmbScripts.Name = "cmbScripts"
        Me.cmbScripts.Size = New System.Drawing.Size(230, 21)
        '
        'chkTSOverride
        '
        Me.chkTSOverride.Location = New System.Drawing.Point(12, 12)
        Me.chkTSOverride.Name = "chkTSOverride"
        Me.chkTSOverride.Size = New System.Drawing.Size(330, 20)
        Me.chkTSOverride.Text = "Use these Remote Desktop settings for the group"
        Me.chkTSOverride.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 42)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 18)
        Me.Label21.Text = "User name:"
        '
        'txtRDPLogin
        '
        Me.txtRDPLogin.Location = New System.Drawing.Point(130, 39)
        Me.txtRDPLogin.Name = "txtRDPLogin"
        Me.txtRDPLogin.Size = New System.Drawing.Size(150, 20)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(110, 18)
        Me.Label22.Text = "Password:"
        '
        'txtRDPPassword
        '
        Me.txtRDPPassword.Location = New System.Drawing.Point(130, 67)
        Me.txtRDPPassword.Name = "txtRDPPassword"
        Me.txtRDPPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtRDPPassword.PasswordChar = "*"c
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 98)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(110, 18)
        Me.Label23.Text = "Screen size:"
        '
        'cmbResolution
        '
        Me.cmbResolution.Location = New System.Drawing.Point(130, 95)
        Me.cmbResolution.Name = "cmbResolution"
        Me.cmbResolution.Size = New System.Drawing.Size(150, 21)
        Me.cmbResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResolution.Items.AddRange(New Object() {"640x480", "800x600", "1024x768", "1280x1024", "Fit to Screen"})
        '
        'chkConsole
        '
        Me.chkConsole.Location = New System.Drawing.Point(12, 126)
        Me.chkConsole.Name = "chkConsole"
        Me.chkConsole.Size = New System.Drawing.Size(330, 20)
        Me.chkConsole.Text = "Connect to the console session"
        Me.chkConsole.UseVisualStyleBackColor = True
        '
        'chkNLA
        '
        Me.chkNLA.Location = New System.Drawing.Point(12, 148)
        Me.chkNLA.Name = "chkNLA"
        Me.chkNLA.Size = New System.Drawing.Size(330, 20)
        Me.chkNLA.Text = "Use Network Level Authentication"
        Me.chkNLA.UseVisualStyleBackColor = True
        '
        'chkReconnect
        '
        Me.chkReconnect.Location = New System.Drawing.Point(12, 170)
        Me.chkReconnect.Name = "chkReconnect"
        Me.chkReconnect.Size = New System.Drawing.Size(200, 20)
        Me.chkReconnect.Text = "Reconnect automatically"
        Me.chkReconnect.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(30, 196)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 18)
        Me.Label24.Text = "Attempts:"
        '
        'txtMaxAttempts
        '
        Me.txtMaxAttempts.Location = New System.Drawing.Point(130, 193)
        Me.txtMaxAttempts.Name = "txtMaxAttempts"
        Me.txtMaxAttempts.Size = New System.Drawing.Size(50, 20)
        '
        'chkRedirectDrives
        '
        Me.chkRedirectDrives.Location = New System.Drawing.Point(12, 222)
        Me.chkRedirectDrives.Name = "chkRedirectDrives"
        Me.chkRedirectDrives.Size = New System.Drawing.Size(330, 20)
        Me.chkRedirectDrives.Text = "Redirect drives"
        Me.chkRedirectDrives.UseVisualStyleBackColor = True
        '
        'chkRedirectPrinters
        '
        Me.chkRedirectPrinters.Location = New System.Drawing.Point(12, 244)
        Me.chkRedirectPrinters.Name = "chkRedirectPrinters"
        Me.chkRedirectPrinters.Size = New System.Drawing.Size(330, 20)
        Me.chkRedirectPrinters.Text = "Redirect printers"
        Me.chkRedirectPrinters.UseVisualStyleBackColor = True
        '
        'chkRedirectPorts
        '
        Me.chkRedirectPorts.Location = New System.Drawing.Point(12, 266)
        Me.chkRedirectPorts.Name = "chkRedirectPorts"
        Me.chkRedirectPorts.Size = New System.Drawing.Size(330, 20)
        Me.chkRedirectPorts.Text = "Redirect ports"
        Me.chkRedirectPorts.UseVisualStyleBackColor = True
        '
        'chkScanNow
        '
        Me.chkScanNow.Location = New System.Drawing.Point(12, 360)
        Me.chkScanNow.Name = "chkScanNow"
        Me.chkScanNow.Size = New System.Drawing.Size(220, 20)
        Me.chkScanNow.Text = "Scan this group after saving"
        Me.chkScanNow.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(228, 358)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 24)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(309, 358)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 24)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmGroupProperties
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(400, 392)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.chkScanNow)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGroupProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group Properties"
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.tpCredentials.ResumeLayout(False)
        Me.tpCredentials.PerformLayout()
        Me.tpConnect.ResumeLayout(False)
        Me.tpConnect.PerformLayout()
        Me.tpBackground.ResumeLayout(False)
        Me.tpBackground.PerformLayout()
        Me.tpRDP.ResumeLayout(False)
        Me.tpRDP.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpCredentials As System.Windows.Forms.TabPage
    Friend WithEvents tpConnect As System.Windows.Forms.TabPage
    Friend WithEvents tpBackground As System.Windows.Forms.TabPage
    Friend WithEvents tpRDP As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGroupName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtStartIP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEndIP As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPortNum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRDPPort As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtThreads As System.Windows.Forms.TextBox
    Friend WithEvents chkUseIP As System.Windows.Forms.CheckBox
    Friend WithEvents chkDontResolveDNS As System.Windows.Forms.CheckBox
    Friend WithEvents chkPingEverything As System.Windows.Forms.CheckBox
    Friend WithEvents chkResolveMac As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncAD As System.Windows.Forms.CheckBox
    Friend WithEvents txtADPath As System.Windows.Forms.TextBox
    Friend WithEvents cmdIgnoreList As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkUseWindowsLogon As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtmsLoginName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtmsLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtWinUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtWinPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkUseTSLogin As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbBeforeAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbAfterAction As System.Windows.Forms.ComboBox
    Friend WithEvents chkCheckConnection As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddLogEntry As System.Windows.Forms.CheckBox
    Friend WithEvents chkSendWOL As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseDSM As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtViewerPath As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowseViewer As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtSwitches As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtProxyHost As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents chkNoBackgroundScan As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkbgPing As System.Windows.Forms.CheckBox
    Friend WithEvents chkbgVNC As System.Windows.Forms.CheckBox
    Friend WithEvents chkbgRDP As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailOnUp As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailOnDown As System.Windows.Forms.CheckBox
    Friend WithEvents chkConnectOnUp As System.Windows.Forms.CheckBox
    Friend WithEvents chkPopupOnDown As System.Windows.Forms.CheckBox
    Friend WithEvents chkRunCommand As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCommands As System.Windows.Forms.ComboBox
    Friend WithEvents chkRunScript As System.Windows.Forms.CheckBox
    Friend WithEvents cmbScripts As System.Windows.Forms.ComboBox
    Friend WithEvents chkTSOverride As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtRDPLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtRDPPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbResolution As System.Windows.Forms.ComboBox
    Friend WithEvents chkConsole As System.Windows.Forms.CheckBox
    Friend WithEvents chkNLA As System.Windows.Forms.CheckBox
    Friend WithEvents chkReconnect As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtMaxAttempts As System.Windows.Forms.TextBox
    Friend WithEvents chkRedirectDrives As System.Windows.Forms.CheckBox
    Friend WithEvents chkRedirectPrinters As System.Windows.Forms.CheckBox
    Friend WithEvents chkRedirectPorts As System.Windows.Forms.CheckBox
    Friend WithEvents chkScanNow As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
