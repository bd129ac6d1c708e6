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
        Me.Tabs = New System.Windows.Forms.TabControl
        Me.tbRequired = New System.Windows.Forms.TabPage
        Me.tbConnectionSecurity = New System.Windows.Forms.TabPage
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.CmdSave = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProfileName = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblVistaNotice = New System.Windows.Forms.LinkLabel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.connections_txtJavaPort = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.connections_txtAcceptPort = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbVNCVersion = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Connections_lstAuthHosts = New System.Windows.Forms.ListBox
        Me.connections_cmdEdit = New System.Windows.Forms.Button
        Me.connections_cmdAdd = New System.Windows.Forms.Button
        Me.connections_cmdRemove = New System.Windows.Forms.Button
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtAutoAccept = New System.Windows.Forms.TextBox
        Me.chkAutoAccept = New System.Windows.Forms.CheckBox
        Me.chkAskPermission = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.connections_txtDisconnect = New System.Windows.Forms.TextBox
        Me.cmdDisconnectAction = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.desktop_chkDisableInterfaceEffects = New System.Windows.Forms.CheckBox
        Me.desktop_chkRemoveBackground = New System.Windows.Forms.CheckBox
        Me.desktop_chkRemoveWallpaper = New System.Windows.Forms.CheckBox
        Me.tbPerformance = New System.Windows.Forms.TabPage
        Me.tbSpecial = New System.Windows.Forms.TabPage
        Me.tbCustoms = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.hooks_chkFilterEvents = New System.Windows.Forms.CheckBox
        Me.hooks_chkPollScreen = New System.Windows.Forms.CheckBox
        Me.hooks_chkUseHooks = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.inputs_chkAcceptKeyboard = New System.Windows.Forms.CheckBox
        Me.inputs_chkAcceptClipboard = New System.Windows.Forms.CheckBox
        Me.inputs_chkSendClipboard = New System.Windows.Forms.CheckBox
        Me.inputs_chkDisableServerInputs = New System.Windows.Forms.CheckBox
        Me.inputs_chkAffectScreenSaver = New System.Windows.Forms.CheckBox
        Me.inputs_chkAcceptPointerEvents = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.sharing_chkClientDecidesSharing = New System.Windows.Forms.RadioButton
        Me.sharing_chkNoSharedConnections = New System.Windows.Forms.RadioButton
        Me.sharing_chkShareNewConnections = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.chkAllowShutdown = New System.Windows.Forms.CheckBox
        Me.chkDisabletrayIcon = New System.Windows.Forms.CheckBox
        Me.chkAllowSettings = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.cmbAddKey = New System.Windows.Forms.ComboBox
        Me.cmdAddCustom = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbRegType = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.lstCustom = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtRegFile = New System.Windows.Forms.TextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.cmdBrowseForRC4 = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtRC4Path = New System.Windows.Forms.TextBox
        Me.cmdCreateNewRc4Key = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.UltraVNCTab = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtACL = New System.Windows.Forms.TextBox
        Me.chkWindowsLogon = New System.Windows.Forms.CheckBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.chkuseDSM = New System.Windows.Forms.CheckBox
        Me.TightVNCTab = New System.Windows.Forms.TabPage
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.txtROPassword = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtControlPanelPassword = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.chktvncfiletransfers = New System.Windows.Forms.CheckBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblUltraVNC = New System.Windows.Forms.Label
        Me.lblTightVNC = New System.Windows.Forms.Label
        Me.chkTightBlankScreen = New System.Windows.Forms.CheckBox
        Me.chkTightVNCAuth = New System.Windows.Forms.CheckBox
        Me.cmbEncryption = New System.Windows.Forms.ComboBox
        Me.chkRemoveAero = New System.Windows.Forms.CheckBox
        Me.Controls.Add(Me.Tabs)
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
