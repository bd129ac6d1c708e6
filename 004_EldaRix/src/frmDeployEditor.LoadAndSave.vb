Imports System.IO
Partial Public Class frmDeployEditor

    ''' <summary>
    ''' Opens the editor on the profile folder PS.ProfilePath\ProfileName; "" starts a new profile
    ''' with the flavour used last.
    ''' </summary>
    Public Sub New(ByVal ProfileName As String)
        InitializeComponent()
        MyProfileName = ProfileName
        AllProfilesFolder = PS.ProfilePath
        Try
            PushPathFolder = Path.GetDirectoryName(PS.PushPath)
        Catch ex As Exception
        End Try
        cmbRegType.SelectedIndex = 0
        cmdDisconnectAction.SelectedIndex = 0
        Try
            ' The value names added before (cmdAddCustom_Click appends them to keys.dat).
            If File.Exists(Application.UserAppDataPath & "\keys.dat") Then
                For Each Key As String In File.ReadAllLines(Application.UserAppDataPath & "\keys.dat")
                    If Key <> "" And Not cmbAddKey.Items.Contains(Key) Then cmbAddKey.Items.Add(Key)
                Next
            End If
        Catch ex As Exception
            DW("Could not read keys.dat: " & ex.Message)
        End Try
        If ProfileName = "" Then
            Dim md As New clsXML.Settings("VNCScan", SettingsPath)
            SelectFlavor(md.GetSettingStr("VNCScan_Options", "LastFlavor", "UltraVNC"))
        Else
            LoadProfile(ProfileName)
        End If
    End Sub

    ''' <summary>
    ''' The check boxes and option buttons by the registry value each one sets (1 or 0).
    ''' </summary>
    Private Function Switches() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {
            {"QueryConnect", chkAskPermission}, {"QueryAccept", chkAutoAccept},
            {"RemoveWallpaper", desktop_chkRemoveWallpaper}, {"RemovePattern", desktop_chkRemoveBackground},
            {"DisableEffects", desktop_chkDisableInterfaceEffects}, {"RemoveAero", chkRemoveAero},
            {"EnableHook", hooks_chkUseHooks}, {"PollFullScreen", hooks_chkPollScreen}, {"OnlyPollOnEvent", hooks_chkFilterEvents},
            {"AcceptKeyEvents", inputs_chkAcceptKeyboard}, {"AcceptPointerEvents", inputs_chkAcceptPointerEvents},
            {"AcceptCutText", inputs_chkAcceptClipboard}, {"SendCutText", inputs_chkSendClipboard},
            {"LocalInputsDisabled", inputs_chkDisableServerInputs}, {"DisableScreenSaver", inputs_chkAffectScreenSaver},
            {"AlwaysShared", sharing_chkShareNewConnections}, {"NeverShared", sharing_chkNoSharedConnections},
            {"DisableTrayIcon", chkDisabletrayIcon}, {"AllowProperties", chkAllowSettings}, {"AllowShutdown", chkAllowShutdown},
            {"MSLogonRequired", chkWindowsLogon}, {"UseDSMPlugin", chkuseDSM},
            {"EnableFileTransfers", chktvncfiletransfers}, {"UseVncAuthentication", chkTightVNCAuth}, {"BlankScreen", chkTightBlankScreen}}
    End Function

    ''' <summary>
    ''' The number boxes by the registry value (REG_DWORD) each one sets.
    ''' </summary>
    Private Function Numbers() As Dictionary(Of String, TextBox)
        Return New Dictionary(Of String, TextBox) From {
            {"PortNumber", connections_txtAcceptPort}, {"HTTPPortNumber", connections_txtJavaPort},
            {"QueryTimeout", txtAutoAccept}, {"IdleTimeout", connections_txtDisconnect}}
    End Function

    Private Sub SelectFlavor(ByVal Name As String)
        For Each Item As Object In cmbVNCVersion.Items
            If LCase(Item.ToString) = LCase(Trim(Name)) Then
                cmbVNCVersion.SelectedItem = Item
                Exit Sub
            End If
        Next
        cmbVNCVersion.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills the form from the profile's folder: its settings file (the XML copy AppendSetting
    ''' keeps), flavor.txt, acl.txt and rc4.key.
    ''' </summary>
    Private Sub LoadProfile(ByVal ProfileName As String)
        IsEditing = True
        MyProfileFolder = AllProfilesFolder & "\" & ProfileName
        txtProfileName.Text = ProfileName
        SettingsFile = New clsXML.Settings("settings", MyProfileFolder & "\" & ProfileName & ".xml")
        Try
            SelectFlavor(File.ReadAllLines(MyProfileFolder & "\flavor.txt")(0))
        Catch ex As Exception
            DW("No flavor.txt in " & MyProfileFolder)
            cmbVNCVersion.SelectedIndex = 0
        End Try

        For Each Pair In Switches()
            Pair.Value.Checked = (SettingsFile.GetSettingStr("Settings", Pair.Key, IIf(Pair.Value.Checked, "True", "False")) = "True")
        Next
        For Each Pair In Numbers()
            Pair.Value.Text = NumberSetting(Pair.Key, Pair.Value.Text)
        Next
        Try
            cmdDisconnectAction.SelectedIndex = CInt(NumberSetting("LockSetting", "0"))
        Catch ex As Exception
        End Try
        cmbEncryption.Text = SettingsFile.GetSettingStr("Settings", "DSMPlugin", "")
        txtRegFile.Text = SettingsFile.GetSettingStr("Settings", "RegFilePath", "")
        txtPassword.Text = PasswordSetting("Password")
        txtROPassword.Text = PasswordSetting("PasswordViewOnly")
        txtControlPanelPassword.Text = PasswordSetting("ControlPassword")
        OrigPassword = txtPassword.Text
        OrigControlPassword = txtControlPanelPassword.Text

        Connections_lstAuthHosts.Items.Clear()
        For Each Host As String In Split(SettingsFile.GetSettingStr("Settings", "AuthHosts", ""), ":")
            If Host <> "" Then Connections_lstAuthHosts.Items.Add(Host)
        Next
        RefreshHost()

        lstCustom.Items.Clear()
        Dim Customs(,) As String = SettingsFile.GetSettingAll("Customs")
        For i As Integer = 0 To Customs.GetUpperBound(0)
            Dim TypeValue() As String = Split(Customs(i, 1), "|", 2)
            Dim lvI As New ListViewItem(Customs(i, 0))
            lvI.SubItems.Add(TypeValue(0))
            lvI.SubItems.Add(IIf(UBound(TypeValue) > 0, TypeValue(UBound(TypeValue)), ""))
            lstCustom.Items.Add(lvI)
        Next

        If File.Exists(MyProfileFolder & "\rc4.key") Then txtRC4Path.Text = MyProfileFolder & "\rc4.key"
        Try
            If File.Exists(MyProfileFolder & "\acl.txt") Then txtACL.Text = File.ReadAllText(MyProfileFolder & "\acl.txt")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A number as saved; AppendSetting keeps 1 and 0 as True and False in the XML copy.
    ''' </summary>
    Private Function NumberSetting(ByVal Key As String, ByVal DefaultValue As String) As String
        Dim Value As String = SettingsFile.GetSettingStr("Settings", Key, DefaultValue)
        If Value = "True" Then Return "1"
        If Value = "False" Then Return "0"
        Return Value
    End Function

    Private Function PasswordSetting(ByVal Key As String) As String
        Dim Value As String = SettingsFile.GetSettingStr("Settings", Key, "")
        If Value = "" Then Return ""
        Try
            Return Decrypt(Value, "YOUR_ENCRYPTION_KEY")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the Hosts value (the server's AuthHosts list, entries joined by ":") from the
    ''' authorised-hosts list box.
    ''' </summary>
    Private Sub RefreshHost()
        Dim Entries As New List(Of String)
        For Each Item As Object In Connections_lstAuthHosts.Items
            Entries.Add(Item.ToString)
        Next
        Hosts = Join(Entries.ToArray, ":")
    End Sub

    ''' <summary>
    ''' One registry value of the profile (AppendSetting) and its line for ultravnc.ini. The VNC
    ''' form of a password comes from vp.dll, so where that is missing the password is left out
    ''' and the other settings are still written.
    ''' </summary>
    Private Sub AddSetting(ByVal Key As String, ByVal Type As String, ByVal Value As String)
        Try
            AppendSetting(Key, Type, Value)
        Catch ex As Exception
            DW("Could not add " & Key & " to the profile: " & ex.Message)
        End Try
        If UCase(Type) <> "REG_BINARY" Then UltraIni &= Key & "=" & Value & vbCrLf
    End Sub

    ''' <summary>
    ''' Saves the profile into PS.ProfilePath\name: the settings through CreateRegFile and
    ''' AppendSetting, then the profile's files through CreateProfile; UltraVNC flavours also get
    ''' their ultravnc.ini.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        If txtProfileName.Text = "" Then
            MsgBox("Please give the profile a name.", MsgBoxStyle.Exclamation, "VNC Deployment Profile")
            Exit Sub
        End If
        Try
            Flavor = cmbVNCVersion.SelectedItem
            MyProfileName = txtProfileName.Text
            MyProfileFolder = AllProfilesFolder & "\" & MyProfileName
            Directory.CreateDirectory(MyProfileFolder)
            SettingsFile = New clsXML.Settings("settings", MyProfileFolder & "\" & MyProfileName & ".xml")
            SettingsFile.DeleteNode("Customs")
            UltraIni = ""
            RefreshHost()

            CreateRegFile()
            If txtPassword.Text <> "" Then AddSetting("Password", "REG_BINARY", txtPassword.Text)
            If txtROPassword.Text <> "" Then AddSetting("PasswordViewOnly", "REG_BINARY", txtROPassword.Text)
            If txtControlPanelPassword.Text <> "" Then AddSetting("ControlPassword", "REG_BINARY", txtControlPanelPassword.Text)
            For Each Pair In Numbers()
                AddSetting(Pair.Key, "REG_DWORD", Pair.Value.Text)
            Next
            AddSetting("LockSetting", "REG_DWORD", CStr(Math.Max(cmdDisconnectAction.SelectedIndex, 0)))
            For Each Pair In Switches()
                AddSetting(Pair.Key, "REG_DWORD", IIf(Pair.Value.Checked, "1", "0"))
            Next
            AddSetting("AuthHosts", "REG_SZ", Hosts)
            AddSetting("DSMPlugin", "REG_SZ", cmbEncryption.Text)
            For Each lvI As ListViewItem In lstCustom.Items
                AddSetting(lvI.Text, lvI.SubItems(1).Text, lvI.SubItems(2).Text)
                SettingsFile.SaveSettingStr("Customs", lvI.Text, lvI.SubItems(1).Text & "|" & lvI.SubItems(2).Text)
            Next

            CreateProfile()

            If Microsoft.VisualBasic.Left(Flavor, 5) = "Ultra" Then
                Dim sw As New StreamWriter(MyProfileFolder & "\ultravnc.ini")
                sw.Write("[ultravnc]" & vbCrLf & "passwd=" & strEncPass(txtPassword.Text, False) & vbCrLf & "[admin]" & vbCrLf & UltraIni)
                sw.Close()
            End If
        Catch ex As Exception
            DW("Error saving the profile " & txtProfileName.Text & ": " & ex.ToString)
            MsgBox("The profile could not be saved.  The error was: " & ex.Message, MsgBoxStyle.Critical, "VNC Deployment Profile")
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
