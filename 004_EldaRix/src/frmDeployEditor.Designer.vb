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
