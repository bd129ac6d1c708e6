Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Required by the Windows Form Designer
    'DO NOT MODIFY the following procedure
    'Use the Windows Form Designer to modify this procedure.
    'Do not modify the contents of this procedure with the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtmsLoginPassword = New System.Windows.Forms.TextBox()
        Me.txtmsLoginName = New System.Windows.Forms.TextBox()
        Me.chkUseStandardLogin = New System.Windows.Forms.RadioButton()
        Me.chkuseWindowsLogin = New System.Windows.Forms.RadioButton()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtWinUserName = New NCI.Windows.Controls.PromptedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtWinPassword = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.chkShowDefaultHomepageOnStart = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtDefaultWebpage = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.cmdTest = New System.Windows.Forms.Button()
        Me.txtSMTPPort = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkSMTPSSL = New System.Windows.Forms.CheckBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.txtSMTPPass = New System.Windows.Forms.TextBox()
        Me.txtSMTPUser = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtSMTP = New System.Windows.Forms.TextBox()
        Me.txtEmailAddress = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtReconnect = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkReconnect = New System.Windows.Forms.CheckBox()
        Me.chkScrolling = New System.Windows.Forms.CheckBox()
        Me.chkRedirectHDD = New System.Windows.Forms.CheckBox()
        Me.chkRedirectLPT = New System.Windows.Forms.CheckBox()
        Me.chkRedirectCom = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chkNLA = New System.Windows.Forms.CheckBox()
        Me.txtRDPPort = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRDPPassword = New System.Windows.Forms.TextBox()
        Me.txtRDPLogin = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblResolution = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MonitorPic = New System.Windows.Forms.PictureBox()
        Me.chkFullScreen = New System.Windows.Forms.CheckBox()
        Me.chkCompression = New System.Windows.Forms.CheckBox()
        Me.chkCacheBitmaps = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtSwitches = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtVncViewer = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdLocateViewer = New System.Windows.Forms.Button()
        Me.cmdChangeRootPath = New System.Windows.Forms.Button()
        Me.txtDataRootPath = New System.Windows.Forms.TextBox()
        Me.txtPushPath = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkPingFirst = New System.Windows.Forms.CheckBox()
        Me.chkUseIP = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkBackgroundDNS = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMinutes = New System.Windows.Forms.NumericUpDown()
        Me.chkMultithreadBgScans = New System.Windows.Forms.CheckBox()
        Me.chkResolve = New System.Windows.Forms.CheckBox()
        Me.chkBackground = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtBackupCount = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkStatusIcon = New System.Windows.Forms.CheckBox()
        Me.chkUpdates = New System.Windows.Forms.CheckBox()
        Me.chkSortGroups = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmdDown = New System.Windows.Forms.Button()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.lstGroups = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SettingsPane = New WRM.Windows.Forms.PropertyTree()
        Me.imgProperties = New System.Windows.Forms.ImageList(Me.components)
        Me.ppPane1 = New WRM.Windows.Forms.PropertyPane()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.chkTotray = New System.Windows.Forms.CheckBox()
        Me.ppPane2 = New WRM.Windows.Forms.PropertyPane()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.cmbScriptEngine = New System.Windows.Forms.ComboBox()
        Me.ppPane3 = New WRM.Windows.Forms.PropertyPane()
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.chkLogOffRDP = New System.Windows.Forms.CheckBox()
        Me.chkRememberRDP = New System.Windows.Forms.CheckBox()
        Me.chkCaptureSpecialKeys = New System.Windows.Forms.CheckBox()
        Me.chkRDPTab = New System.Windows.Forms.CheckBox()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.ppPane4 = New WRM.Windows.Forms.PropertyPane()
        Me.ppPane5 = New WRM.Windows.Forms.PropertyPane()
        Me.ppPane6 = New WRM.Windows.Forms.PropertyPane()
        Me.ppPane7 = New WRM.Windows.Forms.PropertyPane()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.txtDomainPassword = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDomainUserName = New NCI.Windows.Controls.PromptedTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDomainController = New NCI.Windows.Controls.PromptedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDomainName = New NCI.Windows.Controls.PromptedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.txtReconnect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonitorPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.txtMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.txtBackupCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.SettingsPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingsPane.SuspendLayout()
        CType(Me.ppPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppPane1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.ppPane2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppPane2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.ppPane3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppPane3.SuspendLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.ppPane4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppPane4.SuspendLayout()
        CType(Me.ppPane5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppPane5.SuspendLayout()
        CType(Me.ppPane6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppPane6.SuspendLayout()
        CType(Me.ppPane7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppPane7.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "Overview.gif")
        '
        'cmdApply
        '
        resources.ApplyResources(Me.cmdApply, "cmdApply")
        Me.cmdApply.Name = "cmdApply"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.Name = "cmdOK"
        '
        'dlgFileOpen
        '
        Me.dlgFileOpen.DefaultExt = "*.mdb"
        resources.ApplyResources(Me.dlgFileOpen, "dlgFileOpen")
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        resources.ApplyResources(Me.ImageList2, "ImageList2")
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtmsLoginPassword)
        Me.GroupBox2.Controls.Add(Me.txtmsLoginName)
        Me.GroupBox2.Controls.Add(Me.chkUseStandardLogin)
        Me.GroupBox2.Controls.Add(Me.chkuseWindowsLogin)
        Me.GroupBox2.Controls.Add(Me.txtPassword)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtmsLoginPassword
        '
        resources.ApplyResources(Me.txtmsLoginPassword, "txtmsLoginPassword")
        Me.txtmsLoginPassword.Name = "txtmsLoginPassword"
        '
        'txtmsLoginName
        '
        resources.ApplyResources(Me.txtmsLoginName, "txtmsLoginName")
        Me.txtmsLoginName.Name = "txtmsLoginName"
        '
        'chkUseStandardLogin
        '
        resources.ApplyResources(Me.chkUseStandardLogin, "chkUseStandardLogin")
        Me.chkUseStandardLogin.Checked = True
        Me.chkUseStandardLogin.Name = "chkUseStandardLogin"
        Me.chkUseStandardLogin.TabStop = True
        Me.chkUseStandardLogin.UseVisualStyleBackColor = True
        '
        'chkuseWindowsLogin
        '
        resources.ApplyResources(Me.chkuseWindowsLogin, "chkuseWindowsLogin")
        Me.chkuseWindowsLogin.Name = "chkuseWindowsLogin"
        Me.chkuseWindowsLogin.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtWinUserName)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtWinPassword)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'txtWinUserName
        '
        resources.ApplyResources(Me.txtWinUserName, "txtWinUserName")
        Me.txtWinUserName.FocusSelect = True
        Me.txtWinUserName.Name = "txtWinUserName"
        Me.txtWinUserName.PromptFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWinUserName.PromptForeColor = System.Drawing.SystemColors.GrayText
        Me.txtWinUserName.PromptText = "domain\username"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtWinPassword
        '
        resources.ApplyResources(Me.txtWinPassword, "txtWinPassword")
        Me.txtWinPassword.Name = "txtWinPassword"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.chkShowDefaultHomepageOnStart)
        Me.GroupBox14.Controls.Add(Me.Label20)
        Me.GroupBox14.Controls.Add(Me.txtDefaultWebpage)
        Me.GroupBox14.Controls.Add(Me.Label19)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'chkShowDefaultHomepageOnStart
        '
        resources.ApplyResources(Me.chkShowDefaultHomepageOnStart, "chkShowDefaultHomepageOnStart")
        Me.chkShowDefaultHomepageOnStart.Name = "chkShowDefaultHomepageOnStart"
        Me.chkShowDefaultHomepageOnStart.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'txtDefaultWebpage
        '
        resources.ApplyResources(Me.txtDefaultWebpage, "txtDefaultWebpage")
        Me.txtDefaultWebpage.Name = "txtDefaultWebpage"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cmdTest)
        Me.GroupBox12.Controls.Add(Me.txtSMTPPort)
        Me.GroupBox12.Controls.Add(Me.Label27)
        Me.GroupBox12.Controls.Add(Me.chkSMTPSSL)
        Me.GroupBox12.Controls.Add(Me.GroupBox17)
        Me.GroupBox12.Controls.Add(Me.txtSMTP)
        Me.GroupBox12.Controls.Add(Me.txtEmailAddress)
        Me.GroupBox12.Controls.Add(Me.Label14)
        Me.GroupBox12.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'cmdTest
        '
        resources.ApplyResources(Me.cmdTest, "cmdTest")
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'txtSMTPPort
        '
        resources.ApplyResources(Me.txtSMTPPort, "txtSMTPPort")
        Me.txtSMTPPort.Name = "txtSMTPPort"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'chkSMTPSSL
        '
        resources.ApplyResources(Me.chkSMTPSSL, "chkSMTPSSL")
        Me.chkSMTPSSL.Name = "chkSMTPSSL"
        Me.chkSMTPSSL.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtSMTPPass)
        Me.GroupBox17.Controls.Add(Me.txtSMTPUser)
        Me.GroupBox17.Controls.Add(Me.Label26)
        Me.GroupBox17.Controls.Add(Me.Label24)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'txtSMTPPass
        '
        resources.ApplyResources(Me.txtSMTPPass, "txtSMTPPass")
        Me.txtSMTPPass.Name = "txtSMTPPass"
        '
        'txtSMTPUser
        '
        resources.ApplyResources(Me.txtSMTPUser, "txtSMTPUser")
        Me.txtSMTPUser.Name = "txtSMTPUser"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtSMTP
        '
        resources.ApplyResources(Me.txtSMTP, "txtSMTP")
        Me.txtSMTP.Name = "txtSMTP"
        '
        'txtEmailAddress
        '
        resources.ApplyResources(Me.txtEmailAddress, "txtEmailAddress")
        Me.txtEmailAddress.Name = "txtEmailAddress"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtReconnect)
        Me.GroupBox10.Controls.Add(Me.Label7)
        Me.GroupBox10.Controls.Add(Me.chkReconnect)
        Me.GroupBox10.Controls.Add(Me.chkScrolling)
        Me.GroupBox10.Controls.Add(Me.chkRedirectHDD)
        Me.GroupBox10.Controls.Add(Me.chkRedirectLPT)
        Me.GroupBox10.Controls.Add(Me.chkRedirectCom)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'txtReconnect
        '
        resources.ApplyResources(Me.txtReconnect, "txtReconnect")
        Me.txtReconnect.Name = "txtReconnect"
        Me.txtReconnect.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chkReconnect
        '
        Me.chkReconnect.Checked = True
        Me.chkReconnect.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkReconnect, "chkReconnect")
        Me.chkReconnect.Name = "chkReconnect"
        '
        'chkScrolling
        '
        Me.chkScrolling.Checked = True
        Me.chkScrolling.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkScrolling, "chkScrolling")
        Me.chkScrolling.Name = "chkScrolling"
        '
        'chkRedirectHDD
        '
        Me.chkRedirectHDD.Checked = True
        Me.chkRedirectHDD.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkRedirectHDD, "chkRedirectHDD")
        Me.chkRedirectHDD.Name = "chkRedirectHDD"
        '
        'chkRedirectLPT
        '
        resources.ApplyResources(Me.chkRedirectLPT, "chkRedirectLPT")
        Me.chkRedirectLPT.Name = "chkRedirectLPT"
        '
        'chkRedirectCom
        '
        resources.ApplyResources(Me.chkRedirectCom, "chkRedirectCom")
        Me.chkRedirectCom.Name = "chkRedirectCom"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkNLA)
        Me.GroupBox9.Controls.Add(Me.txtRDPPort)
        Me.GroupBox9.Controls.Add(Me.Label21)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.txtRDPPassword)
        Me.GroupBox9.Controls.Add(Me.txtRDPLogin)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'chkNLA
        '
        resources.ApplyResources(Me.chkNLA, "chkNLA")
        Me.chkNLA.Name = "chkNLA"
        Me.chkNLA.UseVisualStyleBackColor = True
        '
        'txtRDPPort
        '
        resources.ApplyResources(Me.txtRDPPort, "txtRDPPort")
        Me.txtRDPPort.Name = "txtRDPPort"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtRDPPassword
        '
        resources.ApplyResources(Me.txtRDPPassword, "txtRDPPassword")
        Me.txtRDPPassword.Name = "txtRDPPassword"
        '
        'txtRDPLogin
        '
        resources.ApplyResources(Me.txtRDPLogin, "txtRDPLogin")
        Me.txtRDPLogin.Name = "txtRDPLogin"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.lblResolution)
        Me.GroupBox3.Controls.Add(Me.TrackBar1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.MonitorPic)
        Me.GroupBox3.Controls.Add(Me.chkFullScreen)
        Me.GroupBox3.Controls.Add(Me.chkCompression)
        Me.GroupBox3.Controls.Add(Me.chkCacheBitmaps)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lblResolution
        '
        resources.ApplyResources(Me.lblResolution, "lblResolution")
        Me.lblResolution.Name = "lblResolution"
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar1.LargeChange = 1
        resources.ApplyResources(Me.TrackBar1, "TrackBar1")
        Me.TrackBar1.Maximum = 4
        Me.TrackBar1.Name = "TrackBar1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'MonitorPic
        '
        resources.ApplyResources(Me.MonitorPic, "MonitorPic")
        Me.MonitorPic.Name = "MonitorPic"
        Me.MonitorPic.TabStop = False
        '
        'chkFullScreen
        '
        resources.ApplyResources(Me.chkFullScreen, "chkFullScreen")
        Me.chkFullScreen.Name = "chkFullScreen"
        '
        'chkCompression
        '
        Me.chkCompression.Checked = True
        Me.chkCompression.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCompression, "chkCompression")
        Me.chkCompression.Name = "chkCompression"
        '
        'chkCacheBitmaps
        '
        Me.chkCacheBitmaps.Checked = True
        Me.chkCacheBitmaps.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCacheBitmaps, "chkCacheBitmaps")
        Me.chkCacheBitmaps.Name = "chkCacheBitmaps"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtSwitches)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'txtSwitches
        '
        resources.ApplyResources(Me.txtSwitches, "txtSwitches")
        Me.txtSwitches.Name = "txtSwitches"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtVncViewer)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.cmdLocateViewer)
        Me.GroupBox1.Controls.Add(Me.cmdChangeRootPath)
        Me.GroupBox1.Controls.Add(Me.txtDataRootPath)
        Me.GroupBox1.Controls.Add(Me.txtPushPath)
        Me.GroupBox1.Controls.Add(Me.Button3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtVncViewer
        '
        resources.ApplyResources(Me.txtVncViewer, "txtVncViewer")
        Me.txtVncViewer.Name = "txtVncViewer"
        Me.txtVncViewer.ReadOnly = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'cmdLocateViewer
        '
        resources.ApplyResources(Me.cmdLocateViewer, "cmdLocateViewer")
        Me.cmdLocateViewer.Name = "cmdLocateViewer"
        '
        'cmdChangeRootPath
        '
        resources.ApplyResources(Me.cmdChangeRootPath, "cmdChangeRootPath")
        Me.cmdChangeRootPath.Name = "cmdChangeRootPath"
        '
        'txtDataRootPath
        '
        resources.ApplyResources(Me.txtDataRootPath, "txtDataRootPath")
        Me.txtDataRootPath.Name = "txtDataRootPath"
        Me.txtDataRootPath.ReadOnly = True
        '
        'txtPushPath
        '
        resources.ApplyResources(Me.txtPushPath, "txtPushPath")
        Me.txtPushPath.Name = "txtPushPath"
        Me.txtPushPath.ReadOnly = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkPingFirst)
        Me.GroupBox6.Controls.Add(Me.chkUseIP)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'chkPingFirst
        '
        resources.ApplyResources(Me.chkPingFirst, "chkPingFirst")
        Me.chkPingFirst.Name = "chkPingFirst"
        '
        'chkUseIP
        '
        resources.ApplyResources(Me.chkUseIP, "chkUseIP")
        Me.chkUseIP.Name = "chkUseIP"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkBackgroundDNS)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.txtMinutes)
        Me.GroupBox7.Controls.Add(Me.chkMultithreadBgScans)
        Me.GroupBox7.Controls.Add(Me.chkResolve)
        Me.GroupBox7.Controls.Add(Me.chkBackground)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'chkBackgroundDNS
        '
        resources.ApplyResources(Me.chkBackgroundDNS, "chkBackgroundDNS")
        Me.chkBackgroundDNS.Name = "chkBackgroundDNS"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtMinutes
        '
        resources.ApplyResources(Me.txtMinutes, "txtMinutes")
        Me.txtMinutes.Name = "txtMinutes"
        Me.txtMinutes.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chkMultithreadBgScans
        '
        resources.ApplyResources(Me.chkMultithreadBgScans, "chkMultithreadBgScans")
        Me.chkMultithreadBgScans.Name = "chkMultithreadBgScans"
        '
        'chkResolve
        '
        resources.ApplyResources(Me.chkResolve, "chkResolve")
        Me.chkResolve.Name = "chkResolve"
        '
        'chkBackground
        '
        resources.ApplyResources(Me.chkBackground, "chkBackground")
        Me.chkBackground.Name = "chkBackground"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtBackupCount)
        Me.GroupBox11.Controls.Add(Me.Label1)
        Me.GroupBox11.Controls.Add(Me.chkStatusIcon)
        Me.GroupBox11.Controls.Add(Me.chkUpdates)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'txtBackupCount
        '
        resources.ApplyResources(Me.txtBackupCount, "txtBackupCount")
        Me.txtBackupCount.Name = "txtBackupCount"
        Me.txtBackupCount.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkStatusIcon
        '
        resources.ApplyResources(Me.chkStatusIcon, "chkStatusIcon")
        Me.chkStatusIcon.Name = "chkStatusIcon"
        '
        'chkUpdates
        '
        resources.ApplyResources(Me.chkUpdates, "chkUpdates")
        Me.chkUpdates.Name = "chkUpdates"
        '
        'chkSortGroups
        '
        resources.ApplyResources(Me.chkSortGroups, "chkSortGroups")
        Me.chkSortGroups.Name = "chkSortGroups"
        Me.chkSortGroups.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmdDown)
        Me.GroupBox8.Controls.Add(Me.cmdUp)
        Me.GroupBox8.Controls.Add(Me.lstGroups)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'cmdDown
        '
        resources.ApplyResources(Me.cmdDown, "cmdDown")
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        resources.ApplyResources(Me.cmdUp, "cmdUp")
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'lstGroups
        '
        Me.lstGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstGroups.HideSelection = False
        resources.ApplyResources(Me.lstGroups, "lstGroups")
        Me.lstGroups.MultiSelect = False
        Me.lstGroups.Name = "lstGroups"
        Me.lstGroups.UseCompatibleStateImageBehavior = False
        Me.lstGroups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'SettingsPane
        '
        Me.SettingsPane.ImageIndex = 4
        Me.SettingsPane.ImageList = Me.imgProperties
        Me.SettingsPane.Indent = 27
        resources.ApplyResources(Me.SettingsPane, "SettingsPane")
        Me.SettingsPane.Name = "SettingsPane"
        Me.SettingsPane.SelectedImageIndex = 4
        Me.SettingsPane.ShowLines = False
        Me.SettingsPane.ShowPlusMinus = False
        Me.SettingsPane.ShowRootLines = False
        Me.SettingsPane.SplitterColor = System.Drawing.SystemColors.AppWorkspace
        Me.SettingsPane.SplitterLeft = 222
        Me.SettingsPane.PaneNodes.Add(Me.ppPane1, 0, 0, 0)
        '
        'imgProperties
        '
        Me.imgProperties.ImageStream = CType(resources.GetObject("imgProperties.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgProperties.TransparentColor = System.Drawing.Color.Transparent
        Me.imgProperties.Images.SetKeyName(0, "exec.png")
        Me.imgProperties.Images.SetKeyName(1, "configuration_settings.png")
        Me.imgProperties.Images.SetKeyName(2, "proxy_server.png")
        Me.imgProperties.Images.SetKeyName(3, "web.png")
        Me.imgProperties.Images.SetKeyName(4, "lock.png")
        Me.imgProperties.Images.SetKeyName(5, "folder_app2.png")
        '
        'ppPane1
        '
        Me.ppPane1.Controls.Add(Me.GroupBox13)
        Me.ppPane1.Controls.Add(Me.GroupBox6)
        Me.ppPane1.Controls.Add(Me.GroupBox11)
        Me.ppPane1.Controls.Add(Me.GroupBox7)
        Me.ppPane1.ImageIndex = 0
        Me.ppPane1.Name = "ppPane1"
        Me.ppPane1.SelectedImageIndex = 0
        resources.ApplyResources(Me.ppPane1, "ppPane1")
        Me.ppPane1.PaneNodes.Add(Me.ppPane2, 0, 1, 1)
        Me.ppPane1.PaneNodes.Add(Me.ppPane3, 1, 2, 2)
        Me.ppPane1.PaneNodes.Add(Me.ppPane4, 2, 3, 3)
        Me.ppPane1.PaneNodes.Add(Me.ppPane5, 3, 4, 4)
        Me.ppPane1.PaneNodes.Add(Me.ppPane6, 4, 5, 5)
        Me.ppPane1.PaneNodes.Add(Me.ppPane7, 5, -1, -1)
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.chkTotray)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'chkTotray
        '
        resources.ApplyResources(Me.chkTotray, "chkTotray")
        Me.chkTotray.Name = "chkTotray"
        '
        'ppPane2
        '
        Me.ppPane2.Controls.Add(Me.GroupBox15)
        Me.ppPane2.Controls.Add(Me.GroupBox5)
        Me.ppPane2.Controls.Add(Me.GroupBox1)
        Me.ppPane2.ImageIndex = 1
        Me.ppPane2.Name = "ppPane2"
        Me.ppPane2.SelectedImageIndex = 1
        resources.ApplyResources(Me.ppPane2, "ppPane2")
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.cmbScriptEngine)
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'cmbScriptEngine
        '
        Me.cmbScriptEngine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScriptEngine.FormattingEnabled = True
        Me.cmbScriptEngine.Items.AddRange(New Object() {resources.GetString("cmbScriptEngine.Items"), resources.GetString("cmbScriptEngine.Items1")})
        resources.ApplyResources(Me.cmbScriptEngine, "cmbScriptEngine")
        Me.cmbScriptEngine.Name = "cmbScriptEngine"
        '
        'ppPane3
        '
        Me.ppPane3.Controls.Add(Me.SuperTabControl1)
        Me.ppPane3.ImageIndex = 2
        Me.ppPane3.Name = "ppPane3"
        Me.ppPane3.SelectedImageIndex = 2
        resources.ApplyResources(Me.ppPane3, "ppPane3")
        '
        'SuperTabControl1
        '
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        resources.ApplyResources(Me.SuperTabControl1, "SuperTabControl1")
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1})
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.SuperTabControlPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox16)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox10)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox9)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.SuperTabControlPanel1, "SuperTabControlPanel1")
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.chkLogOffRDP)
        Me.GroupBox16.Controls.Add(Me.chkRememberRDP)
        Me.GroupBox16.Controls.Add(Me.chkCaptureSpecialKeys)
        Me.GroupBox16.Controls.Add(Me.chkRDPTab)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'chkLogOffRDP
        '
        resources.ApplyResources(Me.chkLogOffRDP, "chkLogOffRDP")
        Me.chkLogOffRDP.Checked = True
        Me.chkLogOffRDP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogOffRDP.Name = "chkLogOffRDP"
        Me.chkLogOffRDP.UseVisualStyleBackColor = True
        '
        'chkRememberRDP
        '
        resources.ApplyResources(Me.chkRememberRDP, "chkRememberRDP")
        Me.chkRememberRDP.Checked = True
        Me.chkRememberRDP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRememberRDP.Name = "chkRememberRDP"
        Me.chkRememberRDP.UseVisualStyleBackColor = True
        '
        'chkCaptureSpecialKeys
        '
        resources.ApplyResources(Me.chkCaptureSpecialKeys, "chkCaptureSpecialKeys")
        Me.chkCaptureSpecialKeys.Checked = True
        Me.chkCaptureSpecialKeys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCaptureSpecialKeys.Name = "chkCaptureSpecialKeys"
        Me.chkCaptureSpecialKeys.UseVisualStyleBackColor = True
        '
        'chkRDPTab
        '
        resources.ApplyResources(Me.chkRDPTab, "chkRDPTab")
        Me.chkRDPTab.Name = "chkRDPTab"
        Me.chkRDPTab.UseVisualStyleBackColor = True
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.CloseButtonVisible = False
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        resources.ApplyResources(Me.SuperTabItem1, "SuperTabItem1")
        '
        'ppPane4
        '
        Me.ppPane4.Controls.Add(Me.GroupBox14)
        Me.ppPane4.Controls.Add(Me.GroupBox12)
        Me.ppPane4.ImageIndex = 3
        Me.ppPane4.Name = "ppPane4"
        Me.ppPane4.SelectedImageIndex = 3
        resources.ApplyResources(Me.ppPane4, "ppPane4")
        '
        'ppPane5
        '
        Me.ppPane5.Controls.Add(Me.GroupBox4)
        Me.ppPane5.Controls.Add(Me.GroupBox2)
        Me.ppPane5.ImageIndex = 4
        Me.ppPane5.Name = "ppPane5"
        Me.ppPane5.SelectedImageIndex = 4
        resources.ApplyResources(Me.ppPane5, "ppPane5")
        '
        'ppPane6
        '
        Me.ppPane6.Controls.Add(Me.chkSortGroups)
        Me.ppPane6.Controls.Add(Me.GroupBox8)
        Me.ppPane6.ImageIndex = 5
        Me.ppPane6.Name = "ppPane6"
        Me.ppPane6.SelectedImageIndex = 5
        resources.ApplyResources(Me.ppPane6, "ppPane6")
        '
        'ppPane7
        '
        Me.ppPane7.Controls.Add(Me.GroupBox19)
        Me.ppPane7.Controls.Add(Me.GroupBox18)
        Me.ppPane7.ImageIndex = -1
        Me.ppPane7.Name = "ppPane7"
        Me.ppPane7.SelectedImageIndex = -1
        resources.ApplyResources(Me.ppPane7, "ppPane7")
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label30)
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.txtDomainPassword)
        Me.GroupBox18.Controls.Add(Me.Label29)
        Me.GroupBox18.Controls.Add(Me.txtDomainUserName)
        Me.GroupBox18.Controls.Add(Me.Label28)
        Me.GroupBox18.Controls.Add(Me.txtDomainController)
        Me.GroupBox18.Controls.Add(Me.Label22)
        Me.GroupBox18.Controls.Add(Me.txtDomainName)
        Me.GroupBox18.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'txtDomainPassword
        '
        resources.ApplyResources(Me.txtDomainPassword, "txtDomainPassword")
        Me.txtDomainPassword.Name = "txtDomainPassword"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'txtDomainUserName
        '
        resources.ApplyResources(Me.txtDomainUserName, "txtDomainUserName")
        Me.txtDomainUserName.FocusSelect = True
        Me.txtDomainUserName.Name = "txtDomainUserName"
        Me.txtDomainUserName.PromptFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDomainUserName.PromptForeColor = System.Drawing.SystemColors.GrayText
        Me.txtDomainUserName.PromptText = "domain\administrator"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'txtDomainController
        '
        resources.ApplyResources(Me.txtDomainController, "txtDomainController")
        Me.txtDomainController.FocusSelect = True
        Me.txtDomainController.Name = "txtDomainController"
        Me.txtDomainController.PromptFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDomainController.PromptForeColor = System.Drawing.SystemColors.GrayText
        Me.txtDomainController.PromptText = "dc.domain.com"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtDomainName
        '
        resources.ApplyResources(Me.txtDomainName, "txtDomainName")
        Me.txtDomainName.FocusSelect = True
        Me.txtDomainName.Name = "txtDomainName"
        Me.txtDomainName.PromptFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDomainName.PromptForeColor = System.Drawing.SystemColors.GrayText
        Me.txtDomainName.PromptText = "domain.com"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'frmOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SettingsPane)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmOptions"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.txtReconnect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonitorPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.txtMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.txtBackupCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.SettingsPane, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingsPane.ResumeLayout(False)
        CType(Me.ppPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppPane1.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.ppPane2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppPane2.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.ppPane3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppPane3.ResumeLayout(False)
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.ppPane4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppPane4.ResumeLayout(False)
        CType(Me.ppPane5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppPane5.ResumeLayout(False)
        CType(Me.ppPane6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppPane6.ResumeLayout(False)
        Me.ppPane6.PerformLayout()
        CType(Me.ppPane7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppPane7.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDefaultWebpage As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkShowDefaultHomepageOnStart As System.Windows.Forms.CheckBox
    Friend WithEvents txtRDPPort As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents SettingsPane As WRM.Windows.Forms.PropertyTree
    Friend WithEvents ppPane1 As WRM.Windows.Forms.PropertyPane
    Friend WithEvents ppPane2 As WRM.Windows.Forms.PropertyPane
    Friend WithEvents ppPane3 As WRM.Windows.Forms.PropertyPane
    Friend WithEvents ppPane4 As WRM.Windows.Forms.PropertyPane
    Friend WithEvents ppPane5 As WRM.Windows.Forms.PropertyPane
    Friend WithEvents ppPane6 As WRM.Windows.Forms.PropertyPane
    Friend WithEvents imgProperties As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbScriptEngine As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtmsLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtmsLoginName As System.Windows.Forms.TextBox
    Friend WithEvents chkUseStandardLogin As System.Windows.Forms.RadioButton
    Friend WithEvents chkuseWindowsLogin As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTotray As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRDPTab As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPPass As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTPUser As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkSMTPSSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultithreadBgScans As System.Windows.Forms.CheckBox
    Friend WithEvents chkNLA As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents ppPane7 As WRM.Windows.Forms.PropertyPane
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDomainUserName As NCI.Windows.Controls.PromptedTextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDomainController As NCI.Windows.Controls.PromptedTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDomainName As NCI.Windows.Controls.PromptedTextBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtDomainPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chkBackgroundDNS As System.Windows.Forms.CheckBox
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents chkCaptureSpecialKeys As System.Windows.Forms.CheckBox
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents chkRememberRDP As System.Windows.Forms.CheckBox
    Friend WithEvents txtWinUserName As NCI.Windows.Controls.PromptedTextBox
    Friend WithEvents chkLogOffRDP As System.Windows.Forms.CheckBox

    Friend WithEvents dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtWinPassword As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSMTP As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtReconnect As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkReconnect As System.Windows.Forms.CheckBox
    Friend WithEvents chkScrolling As System.Windows.Forms.CheckBox
    Friend WithEvents chkRedirectHDD As System.Windows.Forms.CheckBox
    Friend WithEvents chkRedirectLPT As System.Windows.Forms.CheckBox
    Friend WithEvents chkRedirectCom As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRDPPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtRDPLogin As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblResolution As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MonitorPic As System.Windows.Forms.PictureBox
    Friend WithEvents chkFullScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompression As System.Windows.Forms.CheckBox
    Friend WithEvents chkCacheBitmaps As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSwitches As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtVncViewer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmdLocateViewer As System.Windows.Forms.Button
    Friend WithEvents cmdChangeRootPath As System.Windows.Forms.Button
    Friend WithEvents txtDataRootPath As System.Windows.Forms.TextBox
    Friend WithEvents txtPushPath As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBackupCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkStatusIcon As System.Windows.Forms.CheckBox
    Friend WithEvents chkResolve As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBackground As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPingFirst As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseIP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lstGroups As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkSortGroups As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
End Class
