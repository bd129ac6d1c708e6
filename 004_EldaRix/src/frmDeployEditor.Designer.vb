<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeployEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.tbRequired = New System.Windows.Forms.TabPage()
        Me.tbConnectionSecurity = New System.Windows.Forms.TabPage()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProfileName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblVistaNotice = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.connections_txtJavaPort = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.connections_txtAcceptPort = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbVNCVersion = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Connections_lstAuthHosts = New System.Windows.Forms.ListBox()
        Me.connections_cmdEdit = New System.Windows.Forms.Button()
        Me.connections_cmdAdd = New System.Windows.Forms.Button()
        Me.connections_cmdRemove = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAutoAccept = New System.Windows.Forms.TextBox()
        Me.chkAutoAccept = New System.Windows.Forms.CheckBox()
        Me.chkAskPermission = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.connections_txtDisconnect = New System.Windows.Forms.TextBox()
        Me.cmdDisconnectAction = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.desktop_chkDisableInterfaceEffects = New System.Windows.Forms.CheckBox()
        Me.desktop_chkRemoveBackground = New System.Windows.Forms.CheckBox()
        Me.desktop_chkRemoveWallpaper = New System.Windows.Forms.CheckBox()
        Me.tbPerformance = New System.Windows.Forms.TabPage()
        Me.tbSpecial = New System.Windows.Forms.TabPage()
        Me.tbCustoms = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.hooks_chkFilterEvents = New System.Windows.Forms.CheckBox()
        Me.hooks_chkPollScreen = New System.Windows.Forms.CheckBox()
        Me.hooks_chkUseHooks = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.inputs_chkAcceptKeyboard = New System.Windows.Forms.CheckBox()
        Me.inputs_chkAcceptClipboard = New System.Windows.Forms.CheckBox()
        Me.inputs_chkSendClipboard = New System.Windows.Forms.CheckBox()
        Me.inputs_chkDisableServerInputs = New System.Windows.Forms.CheckBox()
        Me.inputs_chkAffectScreenSaver = New System.Windows.Forms.CheckBox()
        Me.inputs_chkAcceptPointerEvents = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.sharing_chkClientDecidesSharing = New System.Windows.Forms.RadioButton()
        Me.sharing_chkNoSharedConnections = New System.Windows.Forms.RadioButton()
        Me.sharing_chkShareNewConnections = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkAllowShutdown = New System.Windows.Forms.CheckBox()
        Me.chkDisabletrayIcon = New System.Windows.Forms.CheckBox()
        Me.chkAllowSettings = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cmbAddKey = New System.Windows.Forms.ComboBox()
        Me.cmdAddCustom = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbRegType = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lstCustom = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRegFile = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.cmdBrowseForRC4 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtRC4Path = New System.Windows.Forms.TextBox()
        Me.cmdCreateNewRc4Key = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.UltraVNCTab = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtACL = New System.Windows.Forms.TextBox()
        Me.chkWindowsLogon = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.chkuseDSM = New System.Windows.Forms.CheckBox()
        Me.TightVNCTab = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.txtROPassword = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtControlPanelPassword = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.chktvncfiletransfers = New System.Windows.Forms.CheckBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblUltraVNC = New System.Windows.Forms.Label()
        Me.lblTightVNC = New System.Windows.Forms.Label()
        Me.chkTightBlankScreen = New System.Windows.Forms.CheckBox()
        Me.chkTightVNCAuth = New System.Windows.Forms.CheckBox()
        Me.cmbEncryption = New System.Windows.Forms.ComboBox()
        Me.chkRemoveAero = New System.Windows.Forms.CheckBox()
        Me.Tabs.SuspendLayout()
        Me.tbRequired.SuspendLayout()
        Me.tbConnectionSecurity.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tbPerformance.SuspendLayout()
        Me.tbSpecial.SuspendLayout()
        Me.tbCustoms.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.UltraVNCTab.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TightVNCTab.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.tbRequired)
        Me.Tabs.Controls.Add(Me.tbConnectionSecurity)
        Me.Tabs.Controls.Add(Me.tbPerformance)
        Me.Tabs.Controls.Add(Me.UltraVNCTab)
        Me.Tabs.Controls.Add(Me.TightVNCTab)
        Me.Tabs.Controls.Add(Me.tbSpecial)
        Me.Tabs.Controls.Add(Me.tbCustoms)
        Me.Tabs.Location = New System.Drawing.Point(8, 8)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.Size = New System.Drawing.Size(544, 410)
        Me.Tabs.TabIndex = 0
        '
        'tbRequired
        '
        Me.tbRequired.Controls.Add(Me.Label1)
        Me.tbRequired.Controls.Add(Me.txtProfileName)
        Me.tbRequired.Controls.Add(Me.GroupBox1)
        Me.tbRequired.Controls.Add(Me.Label16)
        Me.tbRequired.Controls.Add(Me.Label15)
        Me.tbRequired.Controls.Add(Me.connections_txtJavaPort)
        Me.tbRequired.Controls.Add(Me.Label14)
        Me.tbRequired.Controls.Add(Me.connections_txtAcceptPort)
        Me.tbRequired.Controls.Add(Me.GroupBox2)
        Me.tbRequired.Location = New System.Drawing.Point(4, 22)
        Me.tbRequired.Name = "tbRequired"
        Me.tbRequired.Size = New System.Drawing.Size(536, 384)
        Me.tbRequired.TabIndex = 1
        Me.tbRequired.Text = "Required"
        Me.tbRequired.UseVisualStyleBackColor = True
        '
        'tbConnectionSecurity
        '
        Me.tbConnectionSecurity.Controls.Add(Me.GroupBox15)
        Me.tbConnectionSecurity.Controls.Add(Me.GroupBox16)
        Me.tbConnectionSecurity.Controls.Add(Me.GroupBox3)
        Me.tbConnectionSecurity.Location = New System.Drawing.Point(4, 22)
        Me.tbConnectionSecurity.Name = "tbConnectionSecurity"
        Me.tbConnectionSecurity.Size = New System.Drawing.Size(536, 384)
        Me.tbConnectionSecurity.TabIndex = 2
        Me.tbConnectionSecurity.Text = "Connection Security"
        Me.tbConnectionSecurity.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(468, 426)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 26)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&Cancel"
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(380, 426)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(80, 26)
        Me.CmdSave.TabIndex = 4
        Me.CmdSave.Text = "&Save"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Profile name:"
        '
        'txtProfileName
        '
        Me.txtProfileName.Location = New System.Drawing.Point(110, 12)
        Me.txtProfileName.Name = "txtProfileName"
        Me.txtProfileName.Size = New System.Drawing.Size(250, 20)
        Me.txtProfileName.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblVistaNotice)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbVNCVersion)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lblUltraVNC)
        Me.GroupBox1.Controls.Add(Me.lblTightVNC)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(510, 115)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.Text = "VNC server"
        '
        'lblVistaNotice
        '
        Me.lblVistaNotice.AutoSize = True
        Me.lblVistaNotice.Location = New System.Drawing.Point(300, 25)
        Me.lblVistaNotice.Name = "lblVistaNotice"
        Me.lblVistaNotice.TabIndex = 8
        Me.lblVistaNotice.Text = "Deploying from or to Windows Vista or 7?"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 250)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Ports"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(24, 302)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Java viewer (HTTP) port:"
        '
        'connections_txtJavaPort
        '
        Me.connections_txtJavaPort.Location = New System.Drawing.Point(150, 299)
        Me.connections_txtJavaPort.Name = "connections_txtJavaPort"
        Me.connections_txtJavaPort.Size = New System.Drawing.Size(60, 20)
        Me.connections_txtJavaPort.TabIndex = 11
        Me.connections_txtJavaPort.Text = "5800"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 275)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Main port:"
        '
        'connections_txtAcceptPort
        '
        Me.connections_txtAcceptPort.Location = New System.Drawing.Point(150, 272)
        Me.connections_txtAcceptPort.Name = "connections_txtAcceptPort"
        Me.connections_txtAcceptPort.Size = New System.Drawing.Size(60, 20)
        Me.connections_txtAcceptPort.TabIndex = 13
        Me.connections_txtAcceptPort.Text = "5900"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "(VNC uses the first 8 characters)"
        '
        'txtPassword
        '
        Me.txtPassword.UseSystemPasswordChar = True
        Me.txtPassword.Location = New System.Drawing.Point(110, 27)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(160, 20)
        Me.txtPassword.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "VNC flavour:"
        '
        'cmbVNCVersion
        '
        Me.cmbVNCVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVNCVersion.Items.AddRange(New Object() {"UltraVNC", "UltraVNC 1.1.8", "TightVNC", "RealVNC", "Legacy UltraVNC", "Legacy TightVNC"})
        Me.cmbVNCVersion.Location = New System.Drawing.Point(110, 22)
        Me.cmbVNCVersion.Name = "cmbVNCVersion"
        Me.cmbVNCVersion.Size = New System.Drawing.Size(180, 21)
        Me.cmbVNCVersion.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "The flavour decides which installer is pushed and which settings apply."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtPassword)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 170)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(510, 65)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.Text = "Password"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "VNC password:"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Connections_lstAuthHosts)
        Me.GroupBox15.Controls.Add(Me.connections_cmdEdit)
        Me.GroupBox15.Controls.Add(Me.connections_cmdAdd)
        Me.GroupBox15.Controls.Add(Me.connections_cmdRemove)
        Me.GroupBox15.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(250, 200)
        Me.GroupBox15.TabIndex = 21
        Me.GroupBox15.Text = "Authorized hosts"
        '
        'Connections_lstAuthHosts
        '
        Me.Connections_lstAuthHosts.Location = New System.Drawing.Point(10, 20)
        Me.Connections_lstAuthHosts.Name = "Connections_lstAuthHosts"
        Me.Connections_lstAuthHosts.Size = New System.Drawing.Size(230, 134)
        Me.Connections_lstAuthHosts.TabIndex = 22
        '
        'connections_cmdEdit
        '
        Me.connections_cmdEdit.Location = New System.Drawing.Point(85, 164)
        Me.connections_cmdEdit.Name = "connections_cmdEdit"
        Me.connections_cmdEdit.Size = New System.Drawing.Size(70, 24)
        Me.connections_cmdEdit.TabIndex = 23
        Me.connections_cmdEdit.Text = "Edit"
        '
        'connections_cmdAdd
        '
        Me.connections_cmdAdd.Location = New System.Drawing.Point(10, 164)
        Me.connections_cmdAdd.Name = "connections_cmdAdd"
        Me.connections_cmdAdd.Size = New System.Drawing.Size(70, 24)
        Me.connections_cmdAdd.TabIndex = 24
        Me.connections_cmdAdd.Text = "Add"
        '
        'connections_cmdRemove
        '
        Me.connections_cmdRemove.Location = New System.Drawing.Point(160, 164)
        Me.connections_cmdRemove.Name = "connections_cmdRemove"
        Me.connections_cmdRemove.Size = New System.Drawing.Size(70, 24)
        Me.connections_cmdRemove.TabIndex = 25
        Me.connections_cmdRemove.Text = "Remove"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label13)
        Me.GroupBox16.Controls.Add(Me.txtAutoAccept)
        Me.GroupBox16.Controls.Add(Me.chkAutoAccept)
        Me.GroupBox16.Controls.Add(Me.chkAskPermission)
        Me.GroupBox16.Location = New System.Drawing.Point(272, 12)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(250, 110)
        Me.GroupBox16.TabIndex = 26
        Me.GroupBox16.Text = "Query on connect"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Timeout (seconds):"
        '
        'txtAutoAccept
        '
        Me.txtAutoAccept.Location = New System.Drawing.Point(130, 75)
        Me.txtAutoAccept.Name = "txtAutoAccept"
        Me.txtAutoAccept.Size = New System.Drawing.Size(50, 20)
        Me.txtAutoAccept.TabIndex = 28
        Me.txtAutoAccept.Text = "10"
        '
        'chkAutoAccept
        '
        Me.chkAutoAccept.Location = New System.Drawing.Point(10, 45)
        Me.chkAutoAccept.Name = "chkAutoAccept"
        Me.chkAutoAccept.Size = New System.Drawing.Size(230, 20)
        Me.chkAutoAccept.TabIndex = 29
        Me.chkAutoAccept.Text = "Accept when nobody answers"
        '
        'chkAskPermission
        '
        Me.chkAskPermission.Location = New System.Drawing.Point(10, 20)
        Me.chkAskPermission.Name = "chkAskPermission"
        Me.chkAskPermission.Size = New System.Drawing.Size(230, 20)
        Me.chkAskPermission.TabIndex = 30
        Me.chkAskPermission.Text = "Ask the user to accept connections"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.connections_txtDisconnect)
        Me.GroupBox3.Controls.Add(Me.cmdDisconnectAction)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(272, 130)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(250, 95)
        Me.GroupBox3.TabIndex = 31
        Me.GroupBox3.Text = "When the last client disconnects"
        '
        'connections_txtDisconnect
        '
        Me.connections_txtDisconnect.Location = New System.Drawing.Point(120, 57)
        Me.connections_txtDisconnect.Name = "connections_txtDisconnect"
        Me.connections_txtDisconnect.Size = New System.Drawing.Size(50, 20)
        Me.connections_txtDisconnect.TabIndex = 32
        Me.connections_txtDisconnect.Text = "0"
        '
        'cmdDisconnectAction
        '
        Me.cmdDisconnectAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdDisconnectAction.Items.AddRange(New Object() {"Do nothing", "Lock the workstation", "Log off the workstation"})
        Me.cmdDisconnectAction.Location = New System.Drawing.Point(70, 22)
        Me.cmdDisconnectAction.Name = "cmdDisconnectAction"
        Me.cmdDisconnectAction.Size = New System.Drawing.Size(170, 21)
        Me.cmdDisconnectAction.TabIndex = 33
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Action:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Idle timeout (s):"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.desktop_chkDisableInterfaceEffects)
        Me.GroupBox4.Controls.Add(Me.desktop_chkRemoveBackground)
        Me.GroupBox4.Controls.Add(Me.desktop_chkRemoveWallpaper)
        Me.GroupBox4.Controls.Add(Me.chkRemoveAero)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(250, 125)
        Me.GroupBox4.TabIndex = 36
        Me.GroupBox4.Text = "Desktop"
        '
        'desktop_chkDisableInterfaceEffects
        '
        Me.desktop_chkDisableInterfaceEffects.Location = New System.Drawing.Point(10, 70)
        Me.desktop_chkDisableInterfaceEffects.Name = "desktop_chkDisableInterfaceEffects"
        Me.desktop_chkDisableInterfaceEffects.Size = New System.Drawing.Size(230, 20)
        Me.desktop_chkDisableInterfaceEffects.TabIndex = 37
        Me.desktop_chkDisableInterfaceEffects.Text = "Disable interface effects"
        '
        'desktop_chkRemoveBackground
        '
        Me.desktop_chkRemoveBackground.Location = New System.Drawing.Point(10, 45)
        Me.desktop_chkRemoveBackground.Name = "desktop_chkRemoveBackground"
        Me.desktop_chkRemoveBackground.Size = New System.Drawing.Size(230, 20)
        Me.desktop_chkRemoveBackground.TabIndex = 38
        Me.desktop_chkRemoveBackground.Text = "Remove the background pattern"
        '
        'desktop_chkRemoveWallpaper
        '
        Me.desktop_chkRemoveWallpaper.Location = New System.Drawing.Point(10, 20)
        Me.desktop_chkRemoveWallpaper.Name = "desktop_chkRemoveWallpaper"
        Me.desktop_chkRemoveWallpaper.Size = New System.Drawing.Size(230, 20)
        Me.desktop_chkRemoveWallpaper.TabIndex = 39
        Me.desktop_chkRemoveWallpaper.Text = "Remove the wallpaper"
        '
        'tbPerformance
        '
        Me.tbPerformance.Controls.Add(Me.GroupBox4)
        Me.tbPerformance.Controls.Add(Me.GroupBox5)
        Me.tbPerformance.Location = New System.Drawing.Point(4, 22)
        Me.tbPerformance.Name = "tbPerformance"
        Me.tbPerformance.Size = New System.Drawing.Size(536, 384)
        Me.tbPerformance.TabIndex = 40
        Me.tbPerformance.Text = "Performance"
        Me.tbPerformance.UseVisualStyleBackColor = True
        '
        'tbSpecial
        '
        Me.tbSpecial.Controls.Add(Me.GroupBox6)
        Me.tbSpecial.Controls.Add(Me.GroupBox7)
        Me.tbSpecial.Controls.Add(Me.GroupBox8)
        Me.tbSpecial.Location = New System.Drawing.Point(4, 22)
        Me.tbSpecial.Name = "tbSpecial"
        Me.tbSpecial.Size = New System.Drawing.Size(536, 384)
        Me.tbSpecial.TabIndex = 41
        Me.tbSpecial.Text = "Special"
        Me.tbSpecial.UseVisualStyleBackColor = True
        '
        'tbCustoms
        '
        Me.tbCustoms.Controls.Add(Me.GroupBox9)
        Me.tbCustoms.Controls.Add(Me.GroupBox10)
        Me.tbCustoms.Controls.Add(Me.GroupBox12)
        Me.tbCustoms.Location = New System.Drawing.Point(4, 22)
        Me.tbCustoms.Name = "tbCustoms"
        Me.tbCustoms.Size = New System.Drawing.Size(536, 384)
        Me.tbCustoms.TabIndex = 42
        Me.tbCustoms.Text = "Customs"
        Me.tbCustoms.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.hooks_chkFilterEvents)
        Me.GroupBox5.Controls.Add(Me.hooks_chkPollScreen)
        Me.GroupBox5.Controls.Add(Me.hooks_chkUseHooks)
        Me.GroupBox5.Location = New System.Drawing.Point(272, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(250, 100)
        Me.GroupBox5.TabIndex = 43
        Me.GroupBox5.Text = "Screen polling"
        '
        'hooks_chkFilterEvents
        '
        Me.hooks_chkFilterEvents.Location = New System.Drawing.Point(10, 70)
        Me.hooks_chkFilterEvents.Name = "hooks_chkFilterEvents"
        Me.hooks_chkFilterEvents.Size = New System.Drawing.Size(230, 20)
        Me.hooks_chkFilterEvents.TabIndex = 44
        Me.hooks_chkFilterEvents.Text = "Poll only on events"
        '
        'hooks_chkPollScreen
        '
        Me.hooks_chkPollScreen.Location = New System.Drawing.Point(10, 45)
        Me.hooks_chkPollScreen.Name = "hooks_chkPollScreen"
        Me.hooks_chkPollScreen.Size = New System.Drawing.Size(230, 20)
        Me.hooks_chkPollScreen.TabIndex = 45
        Me.hooks_chkPollScreen.Text = "Poll the full screen"
        '
        'hooks_chkUseHooks
        '
        Me.hooks_chkUseHooks.Checked = True
        Me.hooks_chkUseHooks.Location = New System.Drawing.Point(10, 20)
        Me.hooks_chkUseHooks.Name = "hooks_chkUseHooks"
        Me.hooks_chkUseHooks.Size = New System.Drawing.Size(230, 20)
        Me.hooks_chkUseHooks.TabIndex = 46
        Me.hooks_chkUseHooks.Text = "Use system hooks"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.inputs_chkAcceptKeyboard)
        Me.GroupBox6.Controls.Add(Me.inputs_chkAcceptClipboard)
        Me.GroupBox6.Controls.Add(Me.inputs_chkSendClipboard)
        Me.GroupBox6.Controls.Add(Me.inputs_chkDisableServerInputs)
        Me.GroupBox6.Controls.Add(Me.inputs_chkAffectScreenSaver)
        Me.GroupBox6.Controls.Add(Me.inputs_chkAcceptPointerEvents)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(250, 175)
        Me.GroupBox6.TabIndex = 47
        Me.GroupBox6.Text = "Inputs"
        '
        'inputs_chkAcceptKeyboard
        '
        Me.inputs_chkAcceptKeyboard.Checked = True
        Me.inputs_chkAcceptKeyboard.Location = New System.Drawing.Point(10, 20)
        Me.inputs_chkAcceptKeyboard.Name = "inputs_chkAcceptKeyboard"
        Me.inputs_chkAcceptKeyboard.Size = New System.Drawing.Size(235, 20)
        Me.inputs_chkAcceptKeyboard.TabIndex = 48
        Me.inputs_chkAcceptKeyboard.Text = "Accept keyboard events"
        '
        'inputs_chkAcceptClipboard
        '
        Me.inputs_chkAcceptClipboard.Checked = True
        Me.inputs_chkAcceptClipboard.Location = New System.Drawing.Point(10, 70)
        Me.inputs_chkAcceptClipboard.Name = "inputs_chkAcceptClipboard"
        Me.inputs_chkAcceptClipboard.Size = New System.Drawing.Size(235, 20)
        Me.inputs_chkAcceptClipboard.TabIndex = 49
        Me.inputs_chkAcceptClipboard.Text = "Accept clipboard updates"
        '
        'inputs_chkSendClipboard
        '
        Me.inputs_chkSendClipboard.Checked = True
        Me.inputs_chkSendClipboard.Location = New System.Drawing.Point(10, 95)
        Me.inputs_chkSendClipboard.Name = "inputs_chkSendClipboard"
        Me.inputs_chkSendClipboard.Size = New System.Drawing.Size(235, 20)
        Me.inputs_chkSendClipboard.TabIndex = 50
        Me.inputs_chkSendClipboard.Text = "Send clipboard updates"
        '
        'inputs_chkDisableServerInputs
        '
        Me.inputs_chkDisableServerInputs.Location = New System.Drawing.Point(10, 120)
        Me.inputs_chkDisableServerInputs.Name = "inputs_chkDisableServerInputs"
        Me.inputs_chkDisableServerInputs.Size = New System.Drawing.Size(235, 20)
        Me.inputs_chkDisableServerInputs.TabIndex = 51
        Me.inputs_chkDisableServerInputs.Text = "Disable local inputs while connected"
        '
        'inputs_chkAffectScreenSaver
        '
        Me.inputs_chkAffectScreenSaver.Location = New System.Drawing.Point(10, 145)
        Me.inputs_chkAffectScreenSaver.Name = "inputs_chkAffectScreenSaver"
        Me.inputs_chkAffectScreenSaver.Size = New System.Drawing.Size(235, 20)
        Me.inputs_chkAffectScreenSaver.TabIndex = 52
        Me.inputs_chkAffectScreenSaver.Text = "Disable the screen saver while connected"
        '
        'inputs_chkAcceptPointerEvents
        '
        Me.inputs_chkAcceptPointerEvents.Checked = True
        Me.inputs_chkAcceptPointerEvents.Location = New System.Drawing.Point(10, 45)
        Me.inputs_chkAcceptPointerEvents.Name = "inputs_chkAcceptPointerEvents"
        Me.inputs_chkAcceptPointerEvents.Size = New System.Drawing.Size(235, 20)
        Me.inputs_chkAcceptPointerEvents.TabIndex = 53
        Me.inputs_chkAcceptPointerEvents.Text = "Accept pointer events"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.sharing_chkClientDecidesSharing)
        Me.GroupBox7.Controls.Add(Me.sharing_chkNoSharedConnections)
        Me.GroupBox7.Controls.Add(Me.sharing_chkShareNewConnections)
        Me.GroupBox7.Location = New System.Drawing.Point(272, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(250, 100)
        Me.GroupBox7.TabIndex = 54
        Me.GroupBox7.Text = "Sharing"
        '
        'sharing_chkClientDecidesSharing
        '
        Me.sharing_chkClientDecidesSharing.Checked = True
        Me.sharing_chkClientDecidesSharing.Location = New System.Drawing.Point(10, 70)
        Me.sharing_chkClientDecidesSharing.Name = "sharing_chkClientDecidesSharing"
        Me.sharing_chkClientDecidesSharing.Size = New System.Drawing.Size(230, 20)
        Me.sharing_chkClientDecidesSharing.TabIndex = 55
        Me.sharing_chkClientDecidesSharing.Text = "Let the viewer decide"
        '
        'sharing_chkNoSharedConnections
        '
        Me.sharing_chkNoSharedConnections.Location = New System.Drawing.Point(10, 45)
        Me.sharing_chkNoSharedConnections.Name = "sharing_chkNoSharedConnections"
        Me.sharing_chkNoSharedConnections.Size = New System.Drawing.Size(230, 20)
        Me.sharing_chkNoSharedConnections.TabIndex = 56
        Me.sharing_chkNoSharedConnections.Text = "Never share connections"
        '
        'sharing_chkShareNewConnections
        '
        Me.sharing_chkShareNewConnections.Location = New System.Drawing.Point(10, 20)
        Me.sharing_chkShareNewConnections.Name = "sharing_chkShareNewConnections"
        Me.sharing_chkShareNewConnections.Size = New System.Drawing.Size(230, 20)
        Me.sharing_chkShareNewConnections.TabIndex = 57
        Me.sharing_chkShareNewConnections.Text = "Always share connections"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkAllowShutdown)
        Me.GroupBox8.Controls.Add(Me.chkDisabletrayIcon)
        Me.GroupBox8.Controls.Add(Me.chkAllowSettings)
        Me.GroupBox8.Location = New System.Drawing.Point(272, 120)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(250, 100)
        Me.GroupBox8.TabIndex = 58
        Me.GroupBox8.Text = "Tray icon"
        '
        'chkAllowShutdown
        '
        Me.chkAllowShutdown.Checked = True
        Me.chkAllowShutdown.Location = New System.Drawing.Point(10, 70)
        Me.chkAllowShutdown.Name = "chkAllowShutdown"
        Me.chkAllowShutdown.Size = New System.Drawing.Size(230, 20)
        Me.chkAllowShutdown.TabIndex = 59
        Me.chkAllowShutdown.Text = "Let users close the server"
        '
        'chkDisabletrayIcon
        '
        Me.chkDisabletrayIcon.Location = New System.Drawing.Point(10, 20)
        Me.chkDisabletrayIcon.Name = "chkDisabletrayIcon"
        Me.chkDisabletrayIcon.Size = New System.Drawing.Size(230, 20)
        Me.chkDisabletrayIcon.TabIndex = 60
        Me.chkDisabletrayIcon.Text = "Hide the tray icon"
        '
        'chkAllowSettings
        '
        Me.chkAllowSettings.Checked = True
        Me.chkAllowSettings.Location = New System.Drawing.Point(10, 45)
        Me.chkAllowSettings.Name = "chkAllowSettings"
        Me.chkAllowSettings.Size = New System.Drawing.Size(230, 20)
        Me.chkAllowSettings.TabIndex = 61
        Me.chkAllowSettings.Text = "Let users open the settings"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cmbAddKey)
        Me.GroupBox9.Controls.Add(Me.cmdAddCustom)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.txtValue)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.cmbRegType)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(510, 85)
        Me.GroupBox9.TabIndex = 62
        Me.GroupBox9.Text = "Add a registry value"
        '
        'cmbAddKey
        '
        Me.cmbAddKey.Location = New System.Drawing.Point(60, 22)
        Me.cmbAddKey.Name = "cmbAddKey"
        Me.cmbAddKey.Size = New System.Drawing.Size(170, 21)
        Me.cmbAddKey.TabIndex = 63
        '
        'cmdAddCustom
        '
        Me.cmdAddCustom.Location = New System.Drawing.Point(410, 50)
        Me.cmdAddCustom.Name = "cmdAddCustom"
        Me.cmdAddCustom.Size = New System.Drawing.Size(80, 24)
        Me.cmdAddCustom.TabIndex = 64
        Me.cmdAddCustom.Text = "Add"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "Name:"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(60, 52)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(330, 20)
        Me.txtValue.TabIndex = 66
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(240, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "Type:"
        '
        'cmbRegType
        '
        Me.cmbRegType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegType.Items.AddRange(New Object() {"REG_SZ", "REG_DWORD", "REG_BINARY"})
        Me.cmbRegType.Location = New System.Drawing.Point(280, 22)
        Me.cmbRegType.Name = "cmbRegType"
        Me.cmbRegType.Size = New System.Drawing.Size(110, 21)
        Me.cmbRegType.TabIndex = 68
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Value:"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lstCustom)
        Me.GroupBox10.Location = New System.Drawing.Point(12, 105)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(510, 150)
        Me.GroupBox10.TabIndex = 70
        Me.GroupBox10.Text = "Custom values"
        '
        'lstCustom
        '
        Me.lstCustom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstCustom.FullRowSelect = True
        Me.lstCustom.View = System.Windows.Forms.View.Details
        Me.lstCustom.Location = New System.Drawing.Point(10, 20)
        Me.lstCustom.Name = "lstCustom"
        Me.lstCustom.Size = New System.Drawing.Size(490, 120)
        Me.lstCustom.TabIndex = 71
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        Me.ColumnHeader2.Width = 90
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Value"
        Me.ColumnHeader3.Width = 230
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cmdBrowse)
        Me.GroupBox12.Controls.Add(Me.Label11)
        Me.GroupBox12.Controls.Add(Me.txtRegFile)
        Me.GroupBox12.Location = New System.Drawing.Point(12, 262)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(510, 60)
        Me.GroupBox12.TabIndex = 75
        Me.GroupBox12.Text = "Custom .reg file"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(410, 20)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(80, 24)
        Me.cmdBrowse.TabIndex = 76
        Me.cmdBrowse.Text = "Browse"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 77
        Me.Label11.Text = "File:"
        '
        'txtRegFile
        '
        Me.txtRegFile.Location = New System.Drawing.Point(60, 22)
        Me.txtRegFile.Name = "txtRegFile"
        Me.txtRegFile.Size = New System.Drawing.Size(340, 20)
        Me.txtRegFile.TabIndex = 78
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.cmdBrowseForRC4)
        Me.GroupBox14.Controls.Add(Me.Label18)
        Me.GroupBox14.Controls.Add(Me.txtRC4Path)
        Me.GroupBox14.Controls.Add(Me.cmdCreateNewRc4Key)
        Me.GroupBox14.Controls.Add(Me.Label19)
        Me.GroupBox14.Location = New System.Drawing.Point(12, 238)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(510, 110)
        Me.GroupBox14.TabIndex = 79
        Me.GroupBox14.Text = "RC4 key"
        '
        'cmdBrowseForRC4
        '
        Me.cmdBrowseForRC4.Location = New System.Drawing.Point(430, 20)
        Me.cmdBrowseForRC4.Name = "cmdBrowseForRC4"
        Me.cmdBrowseForRC4.Size = New System.Drawing.Size(70, 24)
        Me.cmdBrowseForRC4.TabIndex = 80
        Me.cmdBrowseForRC4.Text = "Browse"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 81
        Me.Label18.Text = "Key file:"
        '
        'txtRC4Path
        '
        Me.txtRC4Path.Location = New System.Drawing.Point(80, 22)
        Me.txtRC4Path.Name = "txtRC4Path"
        Me.txtRC4Path.Size = New System.Drawing.Size(340, 20)
        Me.txtRC4Path.TabIndex = 82
        '
        'cmdCreateNewRc4Key
        '
        Me.cmdCreateNewRc4Key.Location = New System.Drawing.Point(10, 75)
        Me.cmdCreateNewRc4Key.Name = "cmdCreateNewRc4Key"
        Me.cmdCreateNewRc4Key.Size = New System.Drawing.Size(160, 24)
        Me.cmdCreateNewRc4Key.TabIndex = 83
        Me.cmdCreateNewRc4Key.Text = "Create a new key"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 52)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "Empty: the key in the push folder is used."
        '
        'UltraVNCTab
        '
        Me.UltraVNCTab.Controls.Add(Me.GroupBox14)
        Me.UltraVNCTab.Controls.Add(Me.GroupBox11)
        Me.UltraVNCTab.Controls.Add(Me.GroupBox13)
        Me.UltraVNCTab.Location = New System.Drawing.Point(4, 22)
        Me.UltraVNCTab.Name = "UltraVNCTab"
        Me.UltraVNCTab.Size = New System.Drawing.Size(536, 384)
        Me.UltraVNCTab.TabIndex = 85
        Me.UltraVNCTab.Text = "UltraVNC"
        Me.UltraVNCTab.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label17)
        Me.GroupBox11.Controls.Add(Me.txtACL)
        Me.GroupBox11.Controls.Add(Me.chkWindowsLogon)
        Me.GroupBox11.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(510, 150)
        Me.GroupBox11.TabIndex = 86
        Me.GroupBox11.Text = "MS Logon"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 87
        Me.Label17.Text = "Access control list (one entry a line):"
        '
        'txtACL
        '
        Me.txtACL.Multiline = True
        Me.txtACL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtACL.Location = New System.Drawing.Point(10, 65)
        Me.txtACL.Name = "txtACL"
        Me.txtACL.Size = New System.Drawing.Size(490, 75)
        Me.txtACL.TabIndex = 88
        '
        'chkWindowsLogon
        '
        Me.chkWindowsLogon.Location = New System.Drawing.Point(10, 20)
        Me.chkWindowsLogon.Name = "chkWindowsLogon"
        Me.chkWindowsLogon.Size = New System.Drawing.Size(300, 20)
        Me.chkWindowsLogon.TabIndex = 89
        Me.chkWindowsLogon.Text = "Require a Windows logon (MS Logon)"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.chkuseDSM)
        Me.GroupBox13.Controls.Add(Me.cmbEncryption)
        Me.GroupBox13.Location = New System.Drawing.Point(12, 170)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(510, 60)
        Me.GroupBox13.TabIndex = 90
        Me.GroupBox13.Text = "Encryption plugin"
        '
        'chkuseDSM
        '
        Me.chkuseDSM.Location = New System.Drawing.Point(10, 25)
        Me.chkuseDSM.Name = "chkuseDSM"
        Me.chkuseDSM.Size = New System.Drawing.Size(180, 20)
        Me.chkuseDSM.TabIndex = 91
        Me.chkuseDSM.Text = "Use the DSM plugin"
        '
        'TightVNCTab
        '
        Me.TightVNCTab.Controls.Add(Me.GroupBox17)
        Me.TightVNCTab.Controls.Add(Me.GroupBox18)
        Me.TightVNCTab.Controls.Add(Me.GroupBox19)
        Me.TightVNCTab.Location = New System.Drawing.Point(4, 22)
        Me.TightVNCTab.Name = "TightVNCTab"
        Me.TightVNCTab.Size = New System.Drawing.Size(536, 384)
        Me.TightVNCTab.TabIndex = 92
        Me.TightVNCTab.Text = "TightVNC"
        Me.TightVNCTab.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtROPassword)
        Me.GroupBox17.Controls.Add(Me.Label12)
        Me.GroupBox17.Controls.Add(Me.txtControlPanelPassword)
        Me.GroupBox17.Controls.Add(Me.Label20)
        Me.GroupBox17.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(510, 90)
        Me.GroupBox17.TabIndex = 93
        Me.GroupBox17.Text = "Passwords"
        '
        'txtROPassword
        '
        Me.txtROPassword.UseSystemPasswordChar = True
        Me.txtROPassword.Location = New System.Drawing.Point(160, 22)
        Me.txtROPassword.Name = "txtROPassword"
        Me.txtROPassword.Size = New System.Drawing.Size(160, 20)
        Me.txtROPassword.TabIndex = 94
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 95
        Me.Label12.Text = "View-only password:"
        '
        'txtControlPanelPassword
        '
        Me.txtControlPanelPassword.UseSystemPasswordChar = True
        Me.txtControlPanelPassword.Location = New System.Drawing.Point(160, 52)
        Me.txtControlPanelPassword.Name = "txtControlPanelPassword"
        Me.txtControlPanelPassword.Size = New System.Drawing.Size(160, 20)
        Me.txtControlPanelPassword.TabIndex = 96
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 55)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 97
        Me.Label20.Text = "Control panel password:"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.chktvncfiletransfers)
        Me.GroupBox18.Location = New System.Drawing.Point(12, 110)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(510, 55)
        Me.GroupBox18.TabIndex = 98
        Me.GroupBox18.Text = "File transfers"
        '
        'chktvncfiletransfers
        '
        Me.chktvncfiletransfers.Checked = True
        Me.chktvncfiletransfers.Location = New System.Drawing.Point(10, 22)
        Me.chktvncfiletransfers.Name = "chktvncfiletransfers"
        Me.chktvncfiletransfers.Size = New System.Drawing.Size(300, 20)
        Me.chktvncfiletransfers.TabIndex = 99
        Me.chktvncfiletransfers.Text = "Allow file transfers"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.chkTightBlankScreen)
        Me.GroupBox19.Controls.Add(Me.chkTightVNCAuth)
        Me.GroupBox19.Location = New System.Drawing.Point(12, 172)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(510, 80)
        Me.GroupBox19.TabIndex = 100
        Me.GroupBox19.Text = "Security"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(456, 50)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.TabIndex = 101
        '
        'lblUltraVNC
        '
        Me.lblUltraVNC.AutoSize = True
        Me.lblUltraVNC.Location = New System.Drawing.Point(12, 85)
        Me.lblUltraVNC.Name = "lblUltraVNC"
        Me.lblUltraVNC.TabIndex = 102
        Me.lblUltraVNC.Text = "More options are on the UltraVNC tab."
        '
        'lblTightVNC
        '
        Me.lblTightVNC.AutoSize = True
        Me.lblTightVNC.Location = New System.Drawing.Point(250, 85)
        Me.lblTightVNC.Name = "lblTightVNC"
        Me.lblTightVNC.TabIndex = 103
        Me.lblTightVNC.Text = "More options are on the TightVNC tab."
        '
        'chkTightBlankScreen
        '
        Me.chkTightBlankScreen.Location = New System.Drawing.Point(10, 47)
        Me.chkTightBlankScreen.Name = "chkTightBlankScreen"
        Me.chkTightBlankScreen.Size = New System.Drawing.Size(300, 20)
        Me.chkTightBlankScreen.TabIndex = 104
        Me.chkTightBlankScreen.Text = "Blank the screen while connected"
        '
        'chkTightVNCAuth
        '
        Me.chkTightVNCAuth.Checked = True
        Me.chkTightVNCAuth.Location = New System.Drawing.Point(10, 22)
        Me.chkTightVNCAuth.Name = "chkTightVNCAuth"
        Me.chkTightVNCAuth.Size = New System.Drawing.Size(300, 20)
        Me.chkTightVNCAuth.TabIndex = 105
        Me.chkTightVNCAuth.Text = "Require VNC authentication"
        '
        'cmbEncryption
        '
        Me.cmbEncryption.Items.AddRange(New Object() {"MSRC4Plugin_NoReg.dsm", "SecureVNCPlugin.dsm"})
        Me.cmbEncryption.Location = New System.Drawing.Point(200, 22)
        Me.cmbEncryption.Name = "cmbEncryption"
        Me.cmbEncryption.Size = New System.Drawing.Size(220, 21)
        Me.cmbEncryption.TabIndex = 106
        '
        'chkRemoveAero
        '
        Me.chkRemoveAero.Location = New System.Drawing.Point(10, 95)
        Me.chkRemoveAero.Name = "chkRemoveAero"
        Me.chkRemoveAero.Size = New System.Drawing.Size(230, 20)
        Me.chkRemoveAero.TabIndex = 107
        Me.chkRemoveAero.Text = "Remove Aero"
        '
        'frmDeployEditor
        '
        Me.AcceptButton = Me.CmdSave
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 460)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.CmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmDeployEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VNC Deployment Profile"
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.TightVNCTab.ResumeLayout(False)
        Me.TightVNCTab.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.UltraVNCTab.ResumeLayout(False)
        Me.UltraVNCTab.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tbCustoms.ResumeLayout(False)
        Me.tbCustoms.PerformLayout()
        Me.tbSpecial.ResumeLayout(False)
        Me.tbSpecial.PerformLayout()
        Me.tbPerformance.ResumeLayout(False)
        Me.tbPerformance.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbConnectionSecurity.ResumeLayout(False)
        Me.tbConnectionSecurity.PerformLayout()
        Me.tbRequired.ResumeLayout(False)
        Me.tbRequired.PerformLayout()
        Me.Tabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents tbRequired As System.Windows.Forms.TabPage
    Friend WithEvents tbConnectionSecurity As System.Windows.Forms.TabPage
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProfileName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblVistaNotice As System.Windows.Forms.LinkLabel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents connections_txtJavaPort As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents connections_txtAcceptPort As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbVNCVersion As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Connections_lstAuthHosts As System.Windows.Forms.ListBox
    Friend WithEvents connections_cmdEdit As System.Windows.Forms.Button
    Friend WithEvents connections_cmdAdd As System.Windows.Forms.Button
    Friend WithEvents connections_cmdRemove As System.Windows.Forms.Button
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAutoAccept As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoAccept As System.Windows.Forms.CheckBox
    Friend WithEvents chkAskPermission As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents connections_txtDisconnect As System.Windows.Forms.TextBox
    Friend WithEvents cmdDisconnectAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents desktop_chkDisableInterfaceEffects As System.Windows.Forms.CheckBox
    Friend WithEvents desktop_chkRemoveBackground As System.Windows.Forms.CheckBox
    Friend WithEvents desktop_chkRemoveWallpaper As System.Windows.Forms.CheckBox
    Friend WithEvents tbPerformance As System.Windows.Forms.TabPage
    Friend WithEvents tbSpecial As System.Windows.Forms.TabPage
    Friend WithEvents tbCustoms As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents hooks_chkFilterEvents As System.Windows.Forms.CheckBox
    Friend WithEvents hooks_chkPollScreen As System.Windows.Forms.CheckBox
    Friend WithEvents hooks_chkUseHooks As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents inputs_chkAcceptKeyboard As System.Windows.Forms.CheckBox
    Friend WithEvents inputs_chkAcceptClipboard As System.Windows.Forms.CheckBox
    Friend WithEvents inputs_chkSendClipboard As System.Windows.Forms.CheckBox
    Friend WithEvents inputs_chkDisableServerInputs As System.Windows.Forms.CheckBox
    Friend WithEvents inputs_chkAffectScreenSaver As System.Windows.Forms.CheckBox
    Friend WithEvents inputs_chkAcceptPointerEvents As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents sharing_chkClientDecidesSharing As System.Windows.Forms.RadioButton
    Friend WithEvents sharing_chkNoSharedConnections As System.Windows.Forms.RadioButton
    Friend WithEvents sharing_chkShareNewConnections As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAllowShutdown As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisabletrayIcon As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowSettings As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbAddKey As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAddCustom As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbRegType As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lstCustom As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRegFile As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowseForRC4 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRC4Path As System.Windows.Forms.TextBox
    Friend WithEvents cmdCreateNewRc4Key As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents UltraVNCTab As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtACL As System.Windows.Forms.TextBox
    Friend WithEvents chkWindowsLogon As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents chkuseDSM As System.Windows.Forms.CheckBox
    Friend WithEvents TightVNCTab As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents txtROPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtControlPanelPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents chktvncfiletransfers As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblUltraVNC As System.Windows.Forms.Label
    Friend WithEvents lblTightVNC As System.Windows.Forms.Label
    Friend WithEvents chkTightBlankScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkTightVNCAuth As System.Windows.Forms.CheckBox
    Friend WithEvents cmbEncryption As System.Windows.Forms.ComboBox
    Friend WithEvents chkRemoveAero As System.Windows.Forms.CheckBox
End Class
