' Provides a form for pushing a VNC deployment profile to a list of computers with administrator
' credentials, and then optionally recording those computers in a group. On load it fills the
' profile list from the subfolders of PS.ProfilePath, the group list from the constructor's list
' and the target list from the constructor's computers, and it prefills the logon boxes.
' cmdPush_Click hands a clsDeployVNC object to a worker thread, shows a frmOutput window for the
' script's output, and pumps messages until that thread stops. When the group box is checked, a
' second thread named after the group runs. For each computer it stores the address, MAC, port,
' encryption settings and detected server version, writes a maintenance log entry, and at the end
' closes the form. Events from the deploy object are raised again to whoever owns this form.
Imports System.IO

Public Class frmDeployVNC
    Dim ProfileRoot As String
    ''' <summary>
    ''' Computers handed to the constructor. FillComputers copies them into lstSelected once, and
    ''' from then on lstSelected, which the user can edit, is the list that gets deployed.
    ''' </summary>
    Dim gcomputers As New ArrayList
    ''' <summary>
    ''' Starts as the constructor's profile but is overwritten each time cmbProfiles changes
    ''' selection. FillProfiles already causes that during load whenever a profile folder exists.
    ''' The settings path, the deploy call and the client records all use it.
    ''' </summary>
    Dim MyProfile As String
    Dim MyGroup As String
    ''' <summary>
    ''' Only set in cmdPush_Click, from the chosen profile's XML file. UpdateComputer and UsesDSM
    ''' read it, so they depend on a push having run first.
    ''' </summary>
    Dim SettingsFile As clsXML.Settings
    ''' <summary>
    ''' Declared WithEvents so that closing the editor refreshes the profile list.
    ''' </summary>
    Dim WithEvents ProfilesEditor As frmDeployEditor
    ''' <summary>
    ''' Created for each push. Its FormClosed, KillScript and ReturnText events are handled further
    ''' down.
    ''' </summary>
    Private WithEvents OutputWindow As frmOutput
    ''' <summary>
    ''' Created for each push and run on a worker thread. Its StartWait, EndWait and StatusText
    ''' events are passed on through this form's own events.
    ''' </summary>
    Private WithEvents DeployClass As clsDeployVNC
    Public Event startWait()
    Public Event Endwait()
    Public Event StatusText(ByVal Text As String)
    ''' <summary>
    ''' Group names for cmbGroups. The three-argument constructor leaves it empty, so the group box
    ''' then has no entries.
    ''' </summary>
    Dim AllGroups As ArrayList

    ''' <summary>
    ''' FillProfiles must run before a push because GetProfiles sets ProfileRoot, which
    ''' cmdPush_Click hands to the deploy object. The video driver box is always cleared here, while
    ''' the icons and viewer boxes are restored from PS.NoDeployIcons and PS.DeployViewer.
    ''' </summary>
    Private Sub frmDeployVNC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillProfiles(PS.LastProfile)
        FillGroups()
        FillComputers()
        SetAlternateLogon()
        Try
            chkDeployVideoDriver.Checked = False
            chkNoIcons.Checked = PS.NoDeployIcons
        Catch ex As Exception

        End Try
        chkViewer.Checked = PS.DeployViewer
    End Sub

    ''' <summary>
    ''' Escapes the password for cmd.exe, picks the script variant, and runs RemoteCommand.DeployVNC
    ''' with the profile folder under PS.ProfilePath. The empty-address path has no Return, so it
    ''' yields the Integer default, and the function therefore gives 0 in both cases.
    ''' </summary>
    Public Function DeployProfile(ByVal RemoteAddress As String, ByVal Username As String, ByVal Password As String, ByVal Profile As String) As Integer
        Me.Enabled = False
        If Password <> "" Then
            ' The caret is cmd.exe's escape character, so it must be doubled before carets are
            ' added in front of the ampersand, pipe and redirect characters. Otherwise those new
            ' carets would be doubled too. For example, a&b|c>d becomes a^&b^|c^>d.
            Password = Replace(Replace(Replace(Replace(Replace(Password, "^", "^^"), "&", "^&"), "|", "^|"), ">", "^>"), "<", "^<")
        End If
        ' The replacement is written back into PushPath, so later pushes in the same run also use
        ' the no-icons script. A path that was already changed stays as it is, because "vnc7.cmd"
        ' no longer occurs in it.
        If chkNoIcons.Checked Then
            PushPath = Replace(PushPath, "vnc7.cmd", "vnc7.noicons.cmd")
        End If
        If RemoteAddress <> "" Then
            Dim ProfileName As String
            ProfileName = Profile

            Dim ProfileDir As String = PS.ProfilePath & "\" & ProfileName

            Dim RC As New RemoteCommand
            RC.DeployVNC(PushPath, ProfileDir, RemoteAddress, Username, Password)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Prefills the logon boxes. PS.WindowsUserName wins, and the selected group's stored account
    ''' is used only when that is empty. The password is decrypted with the parsed user name as key.
    ''' cmdPush_Click stores it encrypted with the typed name as key. If the decrypt fails, the
    ''' password box is left unchanged.
    ''' </summary>
    Private Sub SetAlternateLogon()
        Try
            Dim username As String = ""
            Dim password As String = ""
            Try
                username = ParseUserName(PS.WindowsUserName)
                password = PS.WindowsPassword
            Catch ex As Exception

            End Try
            If username = "" Then
                If SelectedGroup <> "" Then
                    Try
                        username = ParseUserName(GroupSettings.WindowsUserName(SelectedGroup))
                        password = GroupSettings.WindowsPassword(SelectedGroup)
                    Catch ex As Exception

                    End Try
                End If
            End If
            If username <> "" Then
                Dim Tempname As String = username
                txtUserName.Text = ParseUserName(Tempname)
                Try
                    txtpPassword.Text = Decrypt(password, username)
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds cmbProfiles and selects Selected if it is present, otherwise the first entry. For
    ''' example, with folders A, B and C and Selected "B", index 0 is chosen first and then index 1.
    ''' Each assignment raises cmbProfiles_SelectedIndexChanged, which sets MyProfile and the option
    ''' boxes.
    ''' </summary>
    Private Sub FillProfiles(ByVal Selected As String)
        cmbProfiles.Items.Clear()
        Dim Profiles As New ArrayList
        Profiles = GetProfiles()
        Try
            If Profiles.Count > 0 Then
                Dim a As Integer
                For a = 0 To Profiles.Count - 1
                    If Profiles.Item(a) <> "" Then
                        cmbProfiles.Items.Add(Profiles.Item(a))
                    End If
                Next
                Try
                    cmbProfiles.SelectedIndex = 0
                Catch ex As Exception
                End Try
                For a = 0 To Profiles.Count - 1
                    If Profiles.Item(a) = Selected And Profiles.Item(a) <> "" Then
                        cmbProfiles.SelectedIndex = a
                    End If
                Next
            End If
        Catch ex As Exception

        End Try


        ' The push button is enabled only when some profile is selected. With no profile folders
        ' it stays disabled.
        If cmbProfiles.Items.Count > 0 Then
            If cmbProfiles.SelectedItem <> "" Then
                cmdPush.Enabled = True
            Else
                cmdPush.Enabled = False
            End If
        Else
            cmdPush.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the names of the immediate subfolders of the profile root, first creating the root
    ''' if needed, and stores the root in ProfileRoot. If the root cannot be created, the user sees
    ''' the error and gets an empty list. An empty root gives an empty array whose UBound is -1, so
    ''' the loop is skipped.
    ''' </summary>
    Private Function GetProfiles() As ArrayList
        Dim ProfilesArray As New ArrayList
        ProfileRoot = PS.ProfilePath
        Dim RootInfo As DirectoryInfo
        Dim ProfilesList() As DirectoryInfo
        Try
            If Not Directory.Exists(ProfileRoot) Then
                Directory.CreateDirectory(ProfileRoot)
            End If
        Catch ex As Exception
            MsgBox("Failed to create the profiles directory.  The error was: " & ex.Message)
            Return ProfilesArray
        End Try

        RootInfo = New DirectoryInfo(ProfileRoot)
        ProfilesList = RootInfo.GetDirectories
        Dim a As Integer
        For a = 0 To UBound(ProfilesList)
            ProfilesArray.Add(ProfilesList(a).Name)
        Next
        Return ProfilesArray
    End Function

    ''' <summary>
    ''' Adds every group name and selects the one equal to MyGroup. With duplicates the last match
    ''' is selected, and with no match nothing is selected. A failing entry is skipped without
    ''' stopping the rest.
    ''' </summary>
    Private Sub FillGroups()
        cmbGroups.Items.Clear()
        Try
            Dim a As Integer
            For a = 0 To AllGroups.Count - 1
                Try
                    cmbGroups.Items.Add(AllGroups.Item(a))
                    If AllGroups.Item(a) = MyGroup Then
                        cmbGroups.SelectedIndex = a
                    End If
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Appends to lstSelected without clearing it, so calling it again would add the names a second
    ''' time. Empty names are dropped.
    ''' </summary>
    Private Sub FillComputers()
        If gcomputers.Count > 0 Then
            Dim a As Integer
            For a = 0 To gcomputers.Count - 1
                If gcomputers.Item(a) <> "" Then
                    lstSelected.Items.Add(gcomputers.Item(a))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Both constructors set the fields before InitializeComponent. Load, not the constructor,
    ''' fills the controls.
    ''' </summary>
    Public Sub New(ByVal Computers As ArrayList, ByVal Profile As String, ByVal Group As String)
        gcomputers = Computers
        MyProfile = Profile
        MyGroup = Group
        AllGroups = New ArrayList
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByVal Computers As ArrayList, ByVal Profile As String, ByVal Group As String, ByVal Grps As ArrayList)
        gcomputers = Computers
        MyProfile = Profile
        MyGroup = Group
        AllGroups = New ArrayList
        ' The caller's list object itself is kept rather than a copy, so the empty list made just
        ' above is discarded.
        AllGroups = Grps
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Needs both a user name and a password. Reads the profile settings from
    ''' PS.ProfilePath\MyProfile\MyProfile.xml, for example ...\Lab\Lab.xml for a profile named Lab.
    ''' It then runs the deployment on a worker thread while this form is hidden, and afterwards
    ''' either records the computers in a group or closes.
    ''' </summary>
    Private Sub cmdPush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPush.Click

        If txtUserName.Text <> "" And txtpPassword.Text <> "" Then

            SettingsFile = New clsXML.Settings("settings", PS.ProfilePath & "\" & MyProfile & "\" & MyProfile & ".xml")

            ' The deploy object gets its own ArrayList built from lstSelected, so the worker
            ' thread does not work on the list box.
            Dim Computers As New ArrayList
            Dim a As Integer
            For a = 0 To lstSelected.Items.Count - 1
                Computers.Add(lstSelected.Items.Item(a))
            Next


            ' Stores the typed account as the global one only when none is saved yet. The password
            ' is encrypted with the typed name as key, and SetAlternateLogon later decrypts it
            ' with the parsed name.
            Try
                If PS.WindowsUserName = "" Then
                    PS.WindowsUserName = txtUserName.Text
                    PS.WindowsPassword = Encrypt(txtpPassword.Text, txtUserName.Text)
                End If
            Catch ex As Exception

            End Try
            DeployClass = New clsDeployVNC(MyProfile, Computers, PushPath)
            If txtUserName.Text <> "" And txtpPassword.Text <> "" Then
                DeployClass.AltUserName = ParseUserName(txtUserName.Text)
                DeployClass.AltPassword = txtpPassword.Text
            End If
            DeployClass.DeploymentProfilesPath = ProfileRoot
            DeployClass.DeployUltraVNCDriver = False
            ' PushIcons is the inverse of the no-icons box: when the box is checked, no icons are
            ' pushed.
            Select Case chkNoIcons.Checked
                Case True
                    DeployClass.PushIcons = False
                Case False
                    DeployClass.PushIcons = True
            End Select
            DeployClass.PushViewer = chkViewer.Checked
            ' Saved so that the next Load preselects this profile through FillProfiles.
            PS.LastProfile = cmbProfiles.Text
            Me.UseWaitCursor = True
            Me.Cursor = Cursors.WaitCursor
            OutputWindow = New frmOutput
            OutputWindow.Show()
            Me.Visible = False
            ' Deploy runs on a worker thread while this handler keeps the UI thread in a DoEvents
            ' loop. The loop lets the output window paint, receive the BeginInvoke calls from
            ' DeployClass_ScriptText, and raise KillScript and ReturnText. Not applies only to the
            ' first comparison, so the loop runs until the state equals Stopped.
            Dim PushThread As New System.Threading.Thread(AddressOf DeployClass.Deploy)
            PushThread.Start()
            Do While Not PushThread.ThreadState = System.Threading.ThreadState.Stopped Or PushThread.ThreadState = System.Threading.ThreadState.Aborted Or PushThread.ThreadState = System.Threading.ThreadState.StopRequested
                System.Windows.Forms.Application.DoEvents()
            Loop

            ' The thread's name carries the group to AddComputersToGroup and AddMaintLog. The form
            ' is only hidden here, so lstSelected is still available to that thread, which closes
            ' the form when it finishes.
            If chkAddComputers.Checked Then
                Try
                    If cmbGroups.SelectedItem <> "" Then
                        Dim NewThread As New System.Threading.Thread(AddressOf AddComputersToGroup)
                        NewThread.Name = cmbGroups.SelectedItem.ToString
                        NewThread.Start()
                    End If
                    Me.Hide()
                Catch ex As Exception

                End Try

            Else
                Me.Close()
            End If
            ' These lines run even after the Close above, because closing does not end this
            ' handler. The video driver setting is always stored as off.
            PS.NoDeployIcons = chkNoIcons.Checked
            PS.DeployDriver = False
        Else
            MsgBox("Please enter a uasername and password that has Administrator level access on the remote computers that you are deploying to.", MsgBoxStyle.Critical, "Service Account Required")
        End If
    End Sub

    ''' <summary>
    ''' Runs on the thread started by cmdPush_Click and takes the group from that thread's name.
    ''' Each entry that clsGeneral.IsRealIP accepts is replaced by the host names GroupSettings has
    ''' recorded for that address in the group, and each of those is updated. Other entries are
    ''' updated as they stand. A failed lookup skips only that entry.
    ''' </summary>
    Private Sub AddComputersToGroup()
        Dim GroupName As String = System.Threading.Thread.CurrentThread.Name
        Dim a As Integer
        Dim FoundHosts As ArrayList
        If lstSelected.Items.Count < 1 Then
            Exit Sub
        End If
        FoundHosts = New ArrayList
        For a = 0 To lstSelected.Items.Count - 1
            Dim IsIP As Boolean = clsGeneral.IsRealIP(lstSelected.Items(a))
            If IsIP Then
                Try
                    FoundHosts = GroupSettings.GetHostNamesFromIP(lstSelected.Items(a), GroupName)
                    Dim thisHost As String
                    For Each thisHost In FoundHosts
                        ' The list index goes along so that UpdateComputer can resolve the
                        ' original entry when the name it receives is an address or empty.
                        UpdateComputer(thisHost, GroupName, a)
                    Next
                Catch ex As Exception

                End Try
            Else
                UpdateComputer(lstSelected.Items(a), GroupName, a)

            End If

        Next
        ' Close is handed to OnWindowThread rather than called directly from this worker thread.
        OnWindowThread(Me, AddressOf Close)
    End Sub

    ''' <summary>
    ''' Records one computer in the group's client settings and logs the install. The stored address
    ''' is the one ClientSettings already holds when IsRealIP accepts it, otherwise the result of
    ''' ResolveToHostName(mc), and the MAC is looked up from that address. If either step throws,
    ''' the stored address and MAC are left as they were, and the remaining fields are still
    ''' written.
    ''' </summary>
    Private Sub UpdateComputer(ByVal mc As String, ByVal Groupname As String, ByVal i As Integer)
        Dim Address As String
        Dim Mac As Object
        Dim ProfileName As String = MyProfile
        Dim ProfileDir As String = PS.ProfilePath & "\" & ProfileName
        ' Usesmslogon reads machine.ini from the profile folder; a missing file counts as False.
        Dim UseMS As Boolean = Usesmslogon()
        Dim NW As New clsNetwork.clsStuff
        Dim CS As New VNCScanSettings.ClientSettings
        ' An entry that is an address, empty or "..." is swapped for what ResolveToHostName
        ' returns for the original list entry, so the record key comes from that call.
        If clsGeneral.IsRealIP(mc) Or mc = "" Or mc = "..." Then
            mc = Selrolio.CoolStuff.ResolveToHostName(lstSelected.Items(i))
        End If
        Address = CS.IPAddress(mc, Groupname)
        If clsGeneral.IsRealIP(Address) Then
            Try
                Mac = clsNetwork.clsStuff.GetMac(Address)
                CS.IPAddress(mc, Groupname) = Address
                CS.Mac(mc, Groupname) = Mac
            Catch ex As Exception

            End Try
        Else
            Try
                Address = Selrolio.CoolStuff.ResolveToHostName(mc)
                Mac = clsNetwork.clsStuff.GetMac(Address)
                CS.IPAddress(mc, Groupname) = Address
                CS.Mac(mc, Groupname) = Mac
            Catch ex As Exception

            End Try
        End If
        ' FoundVNC is set even when the address or MAC lookup failed.
        CS.FoundVNC(mc, Groupname) = True
        Dim PortNum As String
        PortNum = SettingsFile.GetSettingStr("Settings", "PortNumber", "")
        CS.PortNum(mc, Groupname) = PortNum
        ' The stored value is read back, so an empty PortNumber in the profile XML ends up stored
        ' as "5900".
        If CS.PortNum(mc, Groupname) = "" Then
            CS.PortNum(mc, Groupname) = "5900"
        End If
        CS.ScanName(mc, Groupname) = Groupname
        CS.UseDSM(mc, Groupname) = UsesDSM()
        CS.DSMPlugin(mc, Groupname) = SettingsFile.GetSettingStr("Settings", "DSMPlugin", "")
        CS.LastDeployedProfile(mc, Groupname) = MyProfile
        Dim LogSub As String
        LogSub = "Profile: " & MyProfile & vbNewLine
        LogSub = LogSub & "Pushed by: " & System.Environment.MachineName & vbNewLine
        LogSub = LogSub & "DSM: " & UsesDSM() & vbNewLine
        LogSub = LogSub & "MSLogin: " & UseMS
        ' LogSub has four lines: profile, pushing machine, DSM flag and MS logon flag. The two
        ' flags appear as True or False.
        AddMaintLog(mc, "VNC Installed", LogSub)

        ' mc serves as both the address and the stored host name, so the remote registry and the
        ' admin share are reached through that name.
        CheckVersion(mc, mc, Groupname)
    End Sub

    ''' <summary>
    ''' Finds the VNC server executable on the remote computer and stores its product name and
    ''' version, a brand and its path under HostName in Mygroup. It first asks the remote registry
    ''' for the image path of five service names in turn, stopping at the first non-empty result,
    ''' and then probes fixed paths on the c$ share. Nothing is stored when the registry cannot be
    ''' opened, no path is found, or the file version cannot be read.
    ''' </summary>
    Private Sub CheckVersion(ByVal Address As String, ByVal HostName As String, ByVal Mygroup As String)
        Dim CS As New VNCScanSettings.ClientSettings
        Try
            Dim strComputerName As String = Address
            Dim strFileVersion As String
            Dim ServerPath As String
            If strComputerName = "" Then
                Exit Sub
            End If
            Dim objReg As Microsoft.Win32.RegistryKey
            Try
                objReg = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, strComputerName)
            Catch ex As Exception
                Dim msg As String = ex.ToString
                Exit Sub
            End Try

            Try
                ServerPath = ReadServiceImagePath(objReg, "WinVNC")
            Catch ex As Exception
                Dim msg As String = ex.ToString
            End Try
            ' ServerPath is still Nothing when the read above throws, and Nothing counts as equal
            ' to an empty string in this test, so the next service name is tried.
            If ServerPath = "" Then
                Try
                    ServerPath = ReadServiceImagePath(objReg, "tvnserver")
                Catch ex As Exception
                    Dim msg As String = ex.ToString
                End Try
            End If
            If ServerPath = "" Then
                Try
                    ServerPath = ReadServiceImagePath(objReg, "WinVNC4")
                Catch ex As Exception

                End Try
            End If

            If ServerPath = "" Then
                Try
                    ServerPath = ReadServiceImagePath(objReg, "winvnc.exe")
                Catch ex As Exception

                End Try
            End If
            If ServerPath = "" Then
                Try
                    ServerPath = ReadServiceImagePath(objReg, "uvnc_service")
                Catch ex As Exception

                End Try
            End If
            ' The key is closed once the service lookups are done. The file probes below go
            ' through the admin share instead.
            objReg.Close()

            If ServerPath = "" Then
                Try
                    If System.IO.File.Exists("\\" & strComputerName & "\c$\program files\orl\vnc\winvnc.exe") Then
                        ServerPath = "\\" & strComputerName & "\c$\program files\orl\vnc\winvnc.exe"
                    End If
                Catch ex As Exception

                End Try
            End If
            If ServerPath = "" Then
                Try
                    If System.IO.File.Exists("\\" & strComputerName & "\c$\program files\ultravnc\winvnc.exe") Then
                        ServerPath = "\\" & strComputerName & "\c$\program files\ultravnc\winvnc.exe"
                    End If
                Catch ex As Exception

                End Try
            End If
            If ServerPath = "" Then
                Try
                    If System.IO.File.Exists("\\" & strComputerName & "\c$\program files (x86)\ultravnc\winvnc.exe") Then
                        ServerPath = "\\" & strComputerName & "\c$\program files (x86)\ultravnc\winvnc.exe"
                    End If
                Catch ex As Exception

                End Try
            End If

            If ServerPath = "" Then
                Try
                    If System.IO.File.Exists("\\" & strComputerName & "\c$\program files\tigthvnc\tvnserver.exe") Then
                        ServerPath = "\\" & strComputerName & "\c$\program files\tigthvnc\tvnserver.exe"
                    End If
                Catch ex As Exception

                End Try
            End If
            If ServerPath = "" Then
                Try
                    If System.IO.File.Exists("\\" & strComputerName & "\c$\program files (x86)\tigthvnc\tvnserver.exe") Then
                        ServerPath = "\\" & strComputerName & "\c$\program files (x86)\tigthvnc\tvnserver.exe"
                    End If
                Catch ex As Exception

                End Try
            End If

            If ServerPath <> "" Then
                ' The image path may carry quotes and a " -service" switch, and both are removed
                ' before use.
                ServerPath = Replace(ServerPath, " -service", "")
                ServerPath = Replace(ServerPath, ControlChars.Quote, "")
                ServerPath = Trim(ServerPath)
                ' A local path is rewritten to the drive's admin share. For example, C:\Program
                ' Files\x\winvnc.exe on host PC1 becomes \\PC1\C$\Program Files\x\winvnc.exe.
                If Not ServerPath.StartsWith("\\") Then
                    Dim DriveLetter As String = Strings.Left(ServerPath, 1)
                    ServerPath = Replace(ServerPath, Strings.Left(ServerPath, 2), "")
                    ServerPath = "\\" & strComputerName & "\" & DriveLetter & "$" & ServerPath
                End If
                If System.IO.File.Exists(ServerPath) Then
                    Dim RemoteFileVersion As FileVersionInfo
                    Try
                        RemoteFileVersion = FileVersionInfo.GetVersionInfo(ServerPath)
                    Catch ex As Exception
                        DW("Could not get file info: " & ex.Message)
                        Exit Sub
                    End Try

                    strFileVersion = RemoteFileVersion.ProductName & " " & RemoteFileVersion.ProductVersion
                Else
                    ' When the normalized path does not exist, two fixed install paths are tried
                    ' in turn. If neither exists, strFileVersion stays unset.
                    ServerPath = "\\" & strComputerName & "\c$\Program Files\orl\vnc\winvnc.exe"
                    If System.IO.File.Exists(ServerPath) Then
                        Dim RemoteFileVersion As FileVersionInfo
                        Try
                            RemoteFileVersion = FileVersionInfo.GetVersionInfo(ServerPath)
                        Catch ex As Exception
                            Exit Sub
                        End Try

                        strFileVersion = RemoteFileVersion.ProductName & " " & RemoteFileVersion.ProductVersion
                    Else
                        ServerPath = "\\" & strComputerName & "\c$\program files\realvnc\vnc4\winvnc4.exe"
                        If System.IO.File.Exists(ServerPath) Then
                            Dim RemoteFileVersion As FileVersionInfo
                            Try
                                RemoteFileVersion = FileVersionInfo.GetVersionInfo(ServerPath)
                            Catch ex As Exception
                                Exit Sub
                            End Try

                            strFileVersion = RemoteFileVersion.ProductName & " " & RemoteFileVersion.ProductVersion
                        End If
                    End If
                End If
            Else
                Exit Sub
            End If

            ' strFileVersion starts as Nothing, which counts as equal to an empty string here, so
            ' nothing is stored unless one of the version reads succeeded.
            If strFileVersion <> "" Then
                Dim strbox As String
                strbox = strFileVersion
                Dim CS2 As New VNCScanSettings.ClientSettings
                CS2.VNCVersion(HostName, Mygroup) = strbox
                Try
                    ' The tests run in order and each match overwrites the previous one, so a
                    ' version string containing both "tight" and "vnc server" ends with the third
                    ' brand value.
                    If InStr(LCase(strbox), "ultra") Then
                        CS2.VNCBrand(HostName, Mygroup) = "ultra"
                    End If
                    If InStr(LCase(strbox), "tight") Then
                        CS2.VNCBrand(HostName, Mygroup) = "tight128"
                    End If
                    If InStr(LCase(strbox), "vnc server") Then
                        CS2.VNCBrand(HostName, Mygroup) = "realvnc4"
                    End If
                Catch ex As Exception

                End Try
                CS2.ServerPath(HostName, Mygroup) = ServerPath
                CS2 = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads UseDSMPlugin from the profile XML and defaults to "False" when it is absent. If
    ''' SettingsFile is Nothing or the value is not a valid Boolean, the exception is swallowed and
    ''' the function returns its default, False.
    ''' </summary>
    Private Function UsesDSM() As Boolean
        Try
            UsesDSM = CBool(SettingsFile.GetSettingStr("Settings", "UseDSMPlugin", "False"))
        Catch ex As Exception

        End Try
    End Function

    Private Function Usesmslogon() As Boolean
        Dim ProfileName As String = MyProfile
        Dim ProfileDir As String = PS.ProfilePath & "\" & ProfileName
        ' The whole file is read. A profile folder with no machine.ini counts as not required.
        If Not File.Exists(ProfileDir & "\machine.ini") Then Return False
        Dim sr0 As New StreamReader(ProfileDir & "\machine.ini")
        Dim ini As String = sr0.ReadToEnd
        sr0.Close()
        ' A plain substring match on the exact text, spacing included. For example,
        ' MSLogonRequired=REG_DWORD 0x00000001, without the spaces around the equals sign, counts
        ' as False.
        If InStr(ini, "MSLogonRequired = REG_DWORD 0x00000001") Then
            Usesmslogon = True
        Else
            Usesmslogon = False
        End If
    End Function

    ''' <summary>
    ''' Opens the profile editor with an empty name. When the editor closes,
    ''' ProfilesEditor_FormClosed refreshes the list and selects the editor's MyProfileName.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ProfilesEditor = New frmDeployEditor("")
        ProfilesEditor.Show()
    End Sub

    Private Sub ProfilesEditor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles ProfilesEditor.FormClosed
        FillProfiles(ProfilesEditor.MyProfileName)
    End Sub

    ''' <summary>
    ''' Runs when FillProfiles sets the selection as well as when the user changes it. Updates
    ''' MyProfile and the option boxes from flavor.txt. A flavor containing "ultra" enables the
    ''' icons box. Any other flavor leaves the icons box as it is and unchecks the driver box, which
    ''' is disabled in both cases.
    ''' </summary>
    Private Sub cmbProfiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProfiles.SelectedIndexChanged
        If cmbProfiles.Items.Count > 0 Then
            If cmbProfiles.SelectedItem <> "" Then
                cmdPush.Enabled = True
                MyProfile = cmbProfiles.SelectedItem
                If InStr(LCase(FlavorOfSelected), "ultra") Then
                    chkDeployVideoDriver.Enabled = False
                    chkNoIcons.Enabled = True
                Else
                    chkDeployVideoDriver.Enabled = False
                    chkDeployVideoDriver.Checked = False
                End If

            Else
                cmdPush.Enabled = False
            End If
        Else
            cmdPush.Enabled = False
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the first line of flavor.txt in the selected profile folder. If the file is missing
    ''' or unreadable, the exception is swallowed and the function returns Nothing, so the caller's
    ''' InStr test finds no match.
    ''' </summary>
    Private Function FlavorOfSelected() As String
        Try
            Dim strBox As String
            Dim ProfileName As String = cmbProfiles.SelectedItem
            Dim ProfileDir As String = PS.ProfilePath & "\" & ProfileName
            Dim sr0 As New StreamReader(ProfileDir & "\flavor.txt")
            Dim line As String = sr0.ReadLine
            sr0.Close()
            strBox = line
            Return strBox
        Catch ex As Exception

        End Try
    End Function

    Private Sub DeployClass_EndWait() Handles DeployClass.EndWait
        RaiseEvent Endwait()
    End Sub

    Private Sub DeployClass_Finished(ByVal Profile As String) Handles DeployClass.Finished

    End Sub

    Private Sub DeployClass_ScriptText(ByVal text As String) Handles DeployClass.ScriptText
        Try
            ' The output window may already be closed, and lines sent to it then are dropped.
            ' The deploy thread raises this; the window's own thread adds the line.
            If OutputWindow.InvokeRequired Then
                OutputWindow.BeginInvoke(New Action(Of String)(AddressOf OutputWindow.AddLine), text & vbNewLine)
            Else
                OutputWindow.AddLine(text & vbNewLine)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closing the output window also closes this form.
    ''' </summary>
    Private Sub OutputWindow_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles OutputWindow.FormClosed
        Me.Close()
    End Sub

    ''' <summary>
    ''' Forwards the output window's stop request to the running deploy object.
    ''' </summary>
    Private Sub OutputWindow_KillScript() Handles OutputWindow.KillScript
        DeployClass.KillScript()
    End Sub

    ''' <summary>
    ''' Passes each character the output window reports to the running deploy object, one at a time.
    ''' </summary>
    Private Sub OutputWindow_ReturnText(ByVal text As Char) Handles OutputWindow.ReturnText
        DeployClass.SendText(text)
    End Sub

    Private Sub DeployClass_StartWait() Handles DeployClass.StartWait
        RaiseEvent startWait()
    End Sub

    ''' <summary>
    ''' Saved on every change, and Load reads it back into this box.
    ''' </summary>
    Private Sub chkViewer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViewer.CheckedChanged
        PS.DeployViewer = chkViewer.Checked
    End Sub

    ''' <summary>
    ''' There is no duplicate check, so a name added twice is deployed and recorded twice.
    ''' </summary>
    Private Sub cmdAddComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddComputer.Click
        If txtAddComputer.Text <> "" Then
            lstSelected.Items.Add(txtAddComputer.Text)
        End If
    End Sub

    ''' <summary>
    ''' Removes each highlighted entry. Any exception during the removal is swallowed.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            For Each item As Object In lstSelected.SelectedItems
                lstSelected.Items.Remove(item)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DeployClass_StatusText(ByVal text As String) Handles DeployClass.StatusText
        RaiseEvent StatusText(text)
    End Sub

    ''' <summary>
    ''' Adds an entry to the computer's maintenance log, in the database or the XML files as
    ''' AccessDb says. The group is the one the computers are being added to (the thread's name,
    ''' see AddComputersToGroup), else the form's group.
    ''' </summary>
    Private Sub AddMaintLog(ByVal Computer As String, ByVal Subject As String, ByVal Data As String)
        Try
            If AccessDb Then
                Dim Log As New clsMaintLog.MaintLog
                ' Now.ToString uses the current culture's date format, so the stored date text
                ' depends on the machine's settings.
                Log.MaintDate = Now.ToString
                Log.Subject = Subject
                Log.Data = Data
                Log.User = Environment.UserName
                Log.strSource = Environment.MachineName
                Log.ComputerName = Computer
                Log.Group = System.Threading.Thread.CurrentThread.Name
                If Log.Group = "" Then Log.Group = MyGroup
                Dim Logs As New clsMaintLog
                Logs.AddLog(Log)
            Else
                Dim Logs As New VNCScanSettings.MaintenanceLogs
                ' This path receives only computer, subject and data. User, source and group are
                ' set only for the database entry.
                Logs.AddLog(Computer, Subject, Data)
            End If
        Catch ex As Exception
            DW(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The user name as psexec and net use take it: trimmed, without surrounding quotes, with a
    ''' "DOMAIN/user" slash turned into a backslash. Applying it twice changes nothing.
    ''' </summary>
    Private Function ParseUserName(ByVal UserName As String) As String
        Dim s As String = Trim(UserName)
        If Len(s) > 1 AndAlso s.StartsWith(Chr(34)) AndAlso s.EndsWith(Chr(34)) Then s = Trim(Mid(s, 2, Len(s) - 2))
        Return Replace(s, "/", "\")
    End Function

End Class
