Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Builds and runs a Windows batch script that installs or updates a VNC server on each listed
''' computer. Remote steps go through the tool named by PS.ScriptEngine. Set the properties first,
''' then call Deploy.
''' </summary>
Public Class clsDeployVNC
    ''' <summary>
    ''' Name of the profile subfolder. It is also the base name of that folder's .xml settings file
    ''' and .reg file.
    ''' </summary>
    Private DeployProfile As String
    Private UserName As String
    Private Password As String
    ''' <summary>
    ''' The caller's own list object is kept. Entries are compared to "" and joined into strings, so
    ''' they are expected to be computer names.
    ''' </summary>
    Private Computers As ArrayList
    ''' <summary>
    ''' Folder holding the selected profile's flavor.txt, .ini, .xml, key and optional custom.reg
    ''' and acl.txt. Deploy fills it in.
    ''' </summary>
    Private ProfilePath As String
    Private ProfilesRoot As String
    Private PutIcons As Boolean
    ''' <summary>
    ''' Full path of the push command file. Its folder holds the installers, the common and ultra
    ''' subfolders, and the generated push script. It stays Nothing when PS.PushPath does not exist
    ''' at construction.
    ''' </summary>
    Private FastPushPath As String
    Private OnlySettings As Boolean
    Private DeployDriver As Boolean
    Private DeployViewer As Boolean
    ''' <summary>
    ''' Overwritten from ss for each computer in Deploy, and read again inside DeployActions for
    ''' that same computer.
    ''' </summary>
    Private Win8 As Boolean = False
    ''' <summary>
    ''' One shared instance is queried per computer. GetInfo must run for a computer before its
    ''' Vista7, X64, Win8, WinXP and WindowsDirectory values are read.
    ''' </summary>
    Private ss As New clsNewRemoteInfo
    Public Event FeedBack(ByVal Profile As String, ByVal Text As String)
    Public Event Finished(ByVal Profile As String)
    Public Event ScriptText(ByVal text As String)
    Public Event StartWait()
    Public Event EndWait()
    Public Event StatusText(ByVal text As String)
    ''' <summary>
    ''' WithEvents lets p_ErrorDataReceived receive stderr lines from the process held in p.
    ''' </summary>
    Private WithEvents OutputWindow As frmOutput
    Private WithEvents p As Process
    ''' <summary>
    ''' Target of SendText.
    ''' </summary>
    Private ScriptWriter As StreamWriter
    ''' <summary>
    ''' When set, DeployActions copies the file at PS.VNCPath into the remote program folder. This
    ''' only happens when a custom.reg is being deployed.
    ''' </summary>
    Public Property PushViewer() As Boolean
        Get
            Return DeployViewer
        End Get
        Set(ByVal value As Boolean)
            DeployViewer = value
        End Set
    End Property
    ''' <summary>
    ''' Used in the net use mapping and as the -u argument for remote commands. Deploy wraps it in
    ''' double quotes when it contains a space.
    ''' </summary>
    Public Property AltUserName() As String
        Get
            Return UserName
        End Get
        Set(ByVal value As String)
            UserName = value
        End Set
    End Property
    ''' <summary>
    ''' Deploy replaces this value with the output of ScriptablePassword. The original is kept only
    ''' for AuthUser.
    ''' </summary>
    Public Property AltPassword() As String
        Get
            Return Password
        End Get
        Set(ByVal value As String)
            Password = value
        End Set
    End Property
    Public Property DeploymentProfilesPath() As String
        Get
            Return ProfilesRoot
        End Get
        Set(ByVal value As String)
            ProfilesRoot = value
        End Set
    End Property
    Public Property OnlyUpdateSettings() As Boolean
        Get
            Return OnlySettings
        End Get
        Set(ByVal value As Boolean)
            OnlySettings = value
        End Set
    End Property
    ''' <summary>
    ''' Chooses between vnc7.cmd and vnc7.noicons.cmd in FastPushPath. It also decides whether Start
    ''' Menu shortcuts are copied to each computer.
    ''' </summary>
    Public Property PushIcons() As Boolean
        Get
            Return PutIcons
        End Get
        Set(ByVal value As Boolean)
            PutIcons = value
        End Set
    End Property
    ''' <summary>
    ''' Enables the driver install commands in DeployActions for the "/ultra1" flavors on non-Win8
    ''' machines.
    ''' </summary>
    Public Property DeployUltraVNCDriver() As Boolean
        Get
            Return DeployDriver
        End Get
        Set(ByVal value As Boolean)
            DeployDriver = value
        End Set
    End Property
    Sub New(ByVal DeploymentProfile As String, ByVal ComputerList As ArrayList, ByVal Vnc7Path As String)
        Vnc7Path += "vnc7.cmd"
        ' The push path comes from PS at construction. If that file is missing, FastPushPath stays
        ' Nothing and Deploy stops at its first file check.
        If IO.File.Exists(PS.PushPath) Then FastPushPath = PS.PushPath
        DeployProfile = DeploymentProfile
        Computers = New ArrayList
        Computers = ComputerList
    End Sub

    ''' <summary>
    ''' Builds ProfilePath from ProfilesRoot, for example "D:\profiles" plus "Office" gives
    ''' "D:\profiles\Office". If the root folder is missing, it shows a message and leaves
    ''' ProfilePath as it was.
    ''' </summary>
    Private Sub SetupProfilePath()
        If Not Directory.Exists(ProfilesRoot) Then MsgBox("Can not locate " & ProfilesRoot) : Exit Sub
        ProfilePath = ProfilesRoot & "\" & DeployProfile
    End Sub
    ''' <summary>
    ''' Writes one batch file covering every reachable, authenticated computer, then runs it and
    ''' blocks until it closes. StartWait is raised first and EndWait is raised on every exit path.
    ''' </summary>
    Sub Deploy()
        RaiseEvent StartWait()
        Dim sw As StreamWriter
        Dim ShouldAuth As Boolean = True
        Dim VNCPort, HTTPPort As String
        Dim IsUAC As Boolean = False
        ' Default profile location. SetupProfilePath overrides it when DeploymentProfilesPath
        ' points to an existing folder.
        ProfilePath = PS.ProfilePath & "\" & DeployProfile

        ' File.Exists returns False for Nothing, so a push path that was never found ends the run
        ' here.
        If Not IO.File.Exists(FastPushPath) Then MsgBox("Can not locate " & FastPushPath) : RaiseEvent EndWait() : Exit Sub

        'Test paths first
        SetupProfilePath()
        If Not Directory.Exists(ProfilePath) Then MsgBox("Can not locate " & ProfilePath) : RaiseEvent EndWait() : Exit Sub

        Dim fir As StreamReader = New StreamReader(ProfilePath & "\flavor.txt")
        ' Only the first line of flavor.txt is used. It is lower-cased and prefixed with "/", so
        ' "TightVNC" becomes "/tightvnc". An empty file gives "/", which falls to Case Else.
        Dim Flavor As String = LCase("/" & fir.ReadLine)
        ' Older ultra names are rewritten before matching. For example, "/ultra104" becomes
        ' "/ultra106" and then lands in Case Else, which also yields "/ultra106".
        Flavor = Replace(Flavor, "ultra104", "ultra106")
        Flavor = Replace(Flavor, "ultra105", "ultra106")
        Flavor = Replace(Flavor, "legacy ultravnc", "ultra106")
        ' Maps profile names to the flavor keys that DeployActions switches on. "/realvnc" becomes
        ' "/realvnc4", and any unknown text becomes "/ultra106".
        Select Case Flavor
            Case "/legacy ultravnc"
                Flavor = "/ultra106"
            Case "/legacy tightvnc"
                Flavor = "/tight128"
            Case "/ultravnc"
                Flavor = "/ultra106"
            Case "/realvnc"
                Flavor = "/realvnc4"
            Case "/tightvnc"
                Flavor = "/tightvnc"
            Case "/ultravnc 1.1.8"
                Flavor = "/ultravnc 1.1.8"
            Case Else
                Flavor = "/ultra106"
        End Select
        fir.Close()
        Flavor = LCase(Flavor)

        Dim tPorts As clsXML.Settings
        Try
            ' Ports are read from <profile>\<profile>.xml, defaulting to 5900 and 5800 when a key
            ' is absent. If the file cannot be loaded, both defaults are used. The ports feed the
            ' firewall openings written in DeployActions.
            tPorts = New clsXML.Settings("Settings", ProfilePath & "\" & DeployProfile & ".xml")
            VNCPort = tPorts.GetSettingStr("Settings", "PortNumber", "5900")
            HTTPPort = tPorts.GetSettingStr("Settings", "HTTPPortNumber", "5800")
        Catch ex As Exception
            DW(ex.ToString)
            VNCPort = "5900"
            HTTPPort = "5800"
        End Try
        Dim OrigPassword As String = Password
        ' From here on, the field holds the converted password, so net use and -p use the
        ' converted form. AuthUser still receives OrigPassword.
        Dim newPassword As String = ScriptablePassword(Password)
        Password = newPassword
        Dim PasswordLine As String
        ' With no password, PasswordLine is empty. DeployActions then builds sFlag as a single
        ' space, so remote commands are run without -u/-p.
        If Password = "" Then
            PasswordLine = ""
        Else
            PasswordLine = " -p " & Password
        End If
        '*** ADDED FOR VNC7 ***
        If Not PutIcons Then
            ' Only the file name changes. For example, "D:\push\vnc7.cmd" becomes
            ' "D:\push\vnc7.noicons.cmd", so folders taken from this path with GetDirectoryName
            ' are unaffected.
            FastPushPath = Replace(FastPushPath, "vnc7.cmd", "vnc7.noicons.cmd")
        Else
            FastPushPath = Replace(FastPushPath, "vnc7.noicons.cmd", "vnc7.cmd")
        End If


        Replace(FastPushPath, "\vnc7.cmd", "")
        Replace(FastPushPath, "\vnc7.noicons.cmd", "")
        ' The tick count makes each generated script name unique, for example
        ' "D:\push\push.<ticks>.cmd". The script deletes itself as its last line.
        Dim mTemp As String = System.IO.Path.GetDirectoryName(FastPushPath) & "\push." & Now.Ticks & ".cmd"
        ' An empty list ends the run here, before any files are copied into the push folders.
        If Computers.Count <= 0 Then RaiseEvent EndWait() : Exit Sub
        Dim subp As DirectoryInfo = New DirectoryInfo(ProfilePath)
        Dim i As Integer
        Dim sFiles() As FileInfo
        ' The common subfolder of the push folder is the staging area for profile files.
        ' DeployActions later checks it for custom.reg.
        Dim Destination As String = IO.Path.GetDirectoryName(FastPushPath) & "\common"
        sFiles = subp.GetFiles("*.ini")
        ' UBound of an empty array is -1, so no .ini files means no iterations. Each copy
        ' overwrites, and one failed copy does not stop the rest.
        For i = 0 To UBound(sFiles)
            Try
                IO.File.Copy(sFiles(i).FullName, Destination & "\" & sFiles(i).Name, True)
            Catch ex As Exception

            End Try
        Next
        Try
            ' A custom.reg left from an earlier run is removed first. Otherwise a profile without
            ' one would still trigger the custom.cmd steps in DeployActions.
            If IO.File.Exists(Destination & "\custom.reg") Then IO.File.Delete(Destination & "\custom.reg")
        Catch ex As Exception

        End Try
        If IO.File.Exists(ProfilePath & "\custom.reg") Then
            Try
                IO.File.Copy(ProfilePath & "\custom.reg", Destination & "\custom.reg", True)
            Catch ex As Exception

            End Try
        End If
        Dim s = System.IO.Path.GetDirectoryName(FastPushPath) & "\ultra\secure_attention_sequence.reg"
        ' The secure attention .reg is staged into common whenever it exists in the push folder's
        ' ultra subfolder. A failed copy is ignored.
        If IO.File.Exists(IO.Path.GetDirectoryName(FastPushPath) & "\ultra\secure_attention_sequence.reg") Then
            Try
                IO.File.Copy(IO.Path.GetDirectoryName(FastPushPath) & "\ultra\secure_attention_sequence.reg", Destination & "\secure_attention_sequence.reg", True)
            Catch ex As Exception

            End Try
        End If
        Try
            ' The profile's key and .ini overwrite the copies in the ultra subfolder. Missing
            ' files are skipped silently through the empty catches.
            If IO.File.Exists(ProfilePath & "\rc4.key") Then IO.File.Copy(ProfilePath & "\rc4.key", IO.Path.GetDirectoryName(FastPushPath) & "\ultra\rc4.key", True)
        Catch ex As Exception

        End Try
        Try
            IO.File.Copy(ProfilePath & "\ultravnc.ini", IO.Path.GetDirectoryName(FastPushPath) & "\ultra\ultravnc.ini", True)
        Catch ex As Exception

        End Try

        Try
            sw = New StreamWriter(mTemp)
            Dim BaseDir = IO.Path.GetDirectoryName(FastPushPath)
            ' vbCrLf adds a blank line after "@echo off" because WriteLine appends its own line
            ' break.
            sw.WriteLine("@echo off" & vbCrLf)
            Dim rootPath = System.IO.Directory.GetDirectoryRoot(FastPushPath)
            ' Creates <drive>\temp on the push folder's drive. Then the script switches to that
            ' drive (for example "D:\" becomes "D:") and changes into the push folder, so the
            ' script runs from there.
            sw.WriteLine("mkdir " & rootPath & "\temp")
            sw.WriteLine(Replace(rootPath, "\", ""))
            sw.WriteLine("CD " & System.IO.Path.GetDirectoryName(FastPushPath))
            sw.Flush()
            For i = 0 To Computers.Count - 1
                ' Blank entries produce no script lines for that computer, but the status text is
                ' still cleared at the end of the iteration.
                If Computers(i) <> "" Then
                    sw.WriteLine("@Echo Checking remote computer operating system and connectivity...")
                    RaiseEvent StatusText("Checking connectivity on " & Computers(i))
                    ' When this check fails, the script gets only an explanatory echo block for
                    ' the computer and no deploy steps.
                    If IsWindows(Computers(i)) Then
                        RaiseEvent StatusText("")
                        sw.WriteLine("@echo Found Windows on " & Computers(i))

                        Dim x64 As Boolean = False
                        Dim Vista7 As Boolean = False
                        RaiseEvent ScriptText("******************************************")
                        RaiseEvent ScriptText("Deploying " & Flavor & " to " & Computers(i))
                        RaiseEvent ScriptText("Using Profile: " & ProfilePath)
                        RaiseEvent ScriptText("******************************************")
                        RaiseEvent ScriptText(" ")
                        ' Adds quotes only when the name contains a space and is not already
                        ' quoted. Because the field itself is changed, later computers see the
                        ' quoted form and are not quoted again.
                        If InStr(UserName, " ") AndAlso Left(UserName, 1) <> Chr(34) Then UserName = Chr(34) & UserName & Chr(34)
                        RaiseEvent ScriptText("Authorizing user: " & UserName & " ...")
                        ' Authentication uses the password as typed, not the scriptable form.
                        Dim Authorized As Boolean = AuthUser(UserName, OrigPassword, Computers(i))
                        If Authorized = False Then
                            sw.WriteLine("@echo ----------------------------------------------")
                            sw.WriteLine("@echo Fatal Error:")
                            sw.WriteLine("@echo Failed to authenticate with " & Computers(i) & " - Skipping computer ...")
                            sw.WriteLine("@echo ----------------------------------------------")
                        Else
                            Try
                                Dim prox = New Process
                                Dim pro As New System.Diagnostics.ProcessStartInfo
                                ' Writes a self-deleting helper into the user's Documents folder.
                                ' It starts the Remote Registry service on the target, which the
                                ' registry reads and writes below depend on.
                                Dim sw1 As StreamWriter = New StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\sc.cmd", False)
                                sw1.WriteLine("sc.exe \\" & Computers(i) & " start RemoteRegistry > NUL 2>NUL")
                                sw1.WriteLine("del /q " & Chr(34) & Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\sc.cmd" & Chr(34))
                                sw1.Flush()
                                sw1.Close()
                                ' Shell with Wait=True runs the helper hidden and waits for it, so
                                ' the service start is requested before GetInfo and
                                ' OpenRemoteBaseKey.
                                Shell(Chr(34) & Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\sc.cmd" & Chr(34), vbHide, True)
                                pro.FileName = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\sc.cmd"
                                pro.WindowStyle = ProcessWindowStyle.Hidden
                                pro.CreateNoWindow = True
                                prox.StartInfo = pro
                            Catch ex As Exception

                            End Try


                            ' Fills ss with this computer's details. Each of the values read next
                            ' reflects the last GetInfo call.
                            ss.GetInfo(Computers(i))

                            Vista7 = ss.Vista7
                            x64 = ss.X64
                            Win8 = ss.Win8

                            ' Sets SoftwareSASGeneration to 1 in both branches. The only
                            ' difference between them is the IsUAC value passed on.
                            If Vista7 = True Or Win8 = True Then
                                Dim rbk As RegistryKey = Nothing
                                Dim ztz As RegistryKey = Nothing
                                Try
                                    ' Opens the remote HKLM policy key for writing. If the key is
                                    ' absent, ztz is Nothing and GetValue throws; the catch logs
                                    ' this and IsUAC keeps its current value.
                                    rbk = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, Computers(i))
                                    ztz = rbk.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
                                    ' EnableLUA is compared as a string, so a DWORD of 1 becomes
                                    ' "1" through late-bound conversion.
                                    Dim ntz As String = ztz.GetValue("EnableLUA")
                                    DW("EnableLUA = " & ntz)
                                    If ntz = "1" Then
                                        IsUAC = True
                                        ztz.SetValue("SoftwareSASGeneration", 1)
                                    Else
                                        IsUAC = False
                                        ztz.SetValue("SoftwareSASGeneration", 1)
                                    End If
                                Catch ex As Exception
                                    DW("Error setting UAC Stuff: " & ex.ToString)
                                Finally
                                    ' Both remote handles are closed whether or not the value was
                                    ' set.
                                    If ztz IsNot Nothing Then ztz.Close()
                                    If rbk IsNot Nothing Then rbk.Close()
                                End Try

                            End If
                            Dim dr As String
                            Try
                                ' The target's Windows folder is turned into an admin share name,
                                ' for example "C:\Windows" gives "C:\" and then "C$". If it cannot
                                ' be resolved, "C$" is used.
                                dr = IO.Directory.GetDirectoryRoot(ss.WindowsDirectory)
                                dr = Replace(dr, ":\", "$")
                            Catch ex As Exception
                                dr = "C$"
                            End Try
                            If dr = "" Then dr = "c$"
                            ' Appends this computer's copy and remote-run lines to the same script
                            ' writer. BaseDir is the push folder and Destination is the common
                            ' staging folder.
                            DeployActions(Computers(i), Flavor, dr, BaseDir, Destination, x64, Vista7, sw, PasswordLine, VNCPort, HTTPPort, IsUAC)
                        End If
                        ' ShouldAuth is True, so this reduces to reporting success when Authorized
                        ' is True.
                        If Authorized Then
                            If Authorized = ShouldAuth Then
                                RaiseEvent ScriptText("Great! You were authenticated properly!")
                            End If
                        Else
                            RaiseEvent ScriptText(vbCrLf & "Oh No! The remote computer couldn't authenticate your username and password! If you are logged into your workstation as a Domain Admin, everything will probably still work.  If not, you will need to go cancel this deployment, then deploy again with an Administrator level username and password for " & Computers(i) & vbCrLf)
                        End If
                    Else
                        ' Echo block shown in the console when the computer could not be confirmed
                        ' as Windows. No deploy lines follow it for that computer.
                        sw.WriteLine("@echo -------------------------------")
                        sw.WriteLine("@echo ! Could not detect Windows on " & Computers(i))
                        sw.WriteLine("@echo ! ")
                        sw.WriteLine("@echo ! Ensure that the PC is turned on and the firewall is not blocking PING ")
                        sw.WriteLine("@echo ! or Windows Management ports." & vbCrLf)
                        sw.WriteLine("@echo !")
                        sw.WriteLine("@echo ! You can perform this quickly by physically going to the remote PC and running ")
                        sw.WriteLine("@echo ! the command: winrm quickconfig  and by opening the firewall")
                        sw.WriteLine("@echo ! to allow PING and Windows file sharing")
                        sw.WriteLine("@echo -------------------------------")
                        RaiseEvent StatusText("Failed for " & Computers(i))
                    End If
                End If
                RaiseEvent StatusText("")
            Next
            ' pause keeps the console open so the output can be read. The script then deletes its
            ' own file.
            sw.WriteLine("pause")
            sw.WriteLine("del " & Chr(34) & mTemp & Chr(34))
            sw.Flush()
            sw.Close()
        Catch ex As Exception
            RaiseEvent ScriptText("Error writing the scripts: " & ex.Message)
            Try
                sw.Close()
            Catch ex1 As Exception

            End Try
            RaiseEvent EndWait()
            Exit Sub
        End Try
        RaiseEvent EndWait()
        RaiseEvent StatusText("")
        ' Runs only after the script has been fully written and closed.
        ExecuteScriptOld(mTemp)
    End Sub
    Private Sub ExecuteScriptOld(ByVal mTemp As String)
        ' Shell with Wait=True blocks until the console window exits, which happens after the
        ' script's pause is answered.
        Shell(mTemp, AppWinStyle.NormalFocus, True)
    End Sub
    ''' <summary>
    ''' Appends one computer's deploy commands to sw. System files go to \\computer\&lt;share&gt;,
    ''' and remote commands use the local path form with "$" turned into ":" (for example "C$"
    ''' becomes "C:").
    ''' </summary>
    Private Sub DeployActions(ByVal ComputerName As String, ByVal Flavor As String, ByVal systemdrive As String, ByVal fastpushfolder As String, ByVal src As String, ByVal x64 As Boolean, ByVal Vista7 As Boolean, ByRef sw As StreamWriter, ByVal passwordline As String, ByVal vncport As String, ByVal javaport As String, ByVal UAC As Boolean)
        ' Win8 is treated as Vista7 locally, so the Vista-era branches below also apply to Win8
        ' machines.
        If ss.Win8 = True Then Vista7 = True

        Dim XP As Boolean = ss.WinXP
        Dim sFlag As String

        RaiseEvent ScriptText("Generating scripts ...")
        ' sFlag becomes " -u <user> -p <pw> " only when both are set, and a single space
        ' otherwise. The space keeps "-h" and the remote path apart on the command line.
        If UserName <> "" Then
            If passwordline <> "" Then
                sFlag = " -u " & UserName & passwordline & " "
                If (Vista7 = True Or Win8 = True) AndAlso Environment.OSVersion.Version.Major < 6 Then
                    Dim cmdline = System.IO.Path.GetDirectoryName(PushPath) & "\utils\cmdkey.exe"
                End If
                ' Maps the admin share with the credentials before any copy to that computer.
                sw.WriteLine("net use \\" & ComputerName & "\admin$ /user:" & UserName & " " & Password)
            Else
                sFlag = " "
            End If
        Else
            sFlag = " "
        End If
        ' Makes sure the remote temp folder exists before installers and helper scripts are copied
        ' there.
        sw.WriteLine("mkdir \\" & ComputerName & "\" & systemdrive & "\temp")
        Try
            ' install.cmd is created once in the program folder and reused later. An existing file
            ' is not rewritten. It runs the installer from c:\temp quietly without rebooting.
            If Not IO.File.Exists(Application.StartupPath & "\install.cmd") Then
                Dim isw As StreamWriter = New StreamWriter(Application.StartupPath & "\install.cmd")
                isw.WriteLine("c:\temp\ultra109.exe /qn REBOOT=ReallySuppress")
                isw.Flush()
                isw.Close()
                isw.Dispose()
            End If
        Catch ex As Exception

        End Try
        Dim kx As String = LCase(Flavor)
        ' Flavor is one of the keys produced by Deploy's Select. Each branch removes the old
        ' install, copies files and runs the installer on the remote machine.
        Select Case kx
            Case "/ultra106"
                ' Which installer is copied depends only on XP. The x64 and non-x64 arms write the
                ' same lines. On XP the xp build is used, renamed ultra109.exe, so install.cmd
                ' finds it.
                If x64 = True Then
                    If XP = False Then
                        sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\ultra109.exe" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\ultra109.exe")
                    Else
                        sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\ultra109xp.exe" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\ultra109.exe")
                    End If
                    sw.WriteLine("copy /y " & Chr(34) & Application.StartupPath & "\install.cmd" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\install.cmd")
                Else
                    If XP = False Then
                        sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\ultra109.exe" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\ultra109.exe")
                    Else
                        sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\ultra109xp.exe" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\ultra109.exe")

                    End If
                    sw.WriteLine("copy /y " & Chr(34) & Application.StartupPath & "\install.cmd" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\install.cmd")
                End If
                ' remove.cmd is copied and run remotely before installing. When no user is set, it
                ' runs without credential flags.
                sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\remove.cmd" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\remove.cmd")
                If UserName = "" Then
                    sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h " & Replace(systemdrive, "$", ":") & "\temp\remove.cmd")
                Else
                    sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\remove.cmd")
                End If
                ' PROGS picks the remote program folder name at script run time. Later IF EXIST
                ' lines win, so a "programmi" folder overrides the SysWOW64-based choice of
                ' "Program Files (x86)".
                sw.WriteLine("SET PROGS=Program Files")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Windows\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\winnt\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\programmi" & Chr(34) & " SET PROGS=programmi")
                ' The profile's .ini and key are placed in the program folder before the install
                ' command runs.
                sw.WriteLine("mkdir " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\%PROGS%\ultravnc\" & Chr(34))
                sw.WriteLine("copy /y " & Chr(34) & ProfilePath & "\ultravnc.ini" & Chr(34) & " " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\%PROGS%\ultravnc\" & Chr(34))
                sw.WriteLine("copy /y " & Chr(34) & ProfilePath & "\rc4.key" & Chr(34) & " " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\%PROGS%\ultravnc\" & Chr(34))
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\install.cmd")
                ' A multi-line batch IF block. "if errorlevel 1603" is true for exit codes of 1603
                ' or higher, and it pauses after printing the notice.
                Dim errorLine As String = "If errorlevel 1603 ( @echo ***************************" & vbCrLf
                errorLine = errorLine & "@echo FOR A FIX TO THE 1603 ERROR MESSAGE PLEASE SEE" & vbCrLf
                errorLine = errorLine & "@echo  http://goo.gl/JyTAkf." & vbCrLf
                errorLine = errorLine & "@echo ***************************" & vbCrLf
                errorLine = errorLine & "pause )"
                sw.WriteLine(errorLine)
                ' Shortcuts are created in both the older All Users and the ProgramData Start Menu
                ' paths. xcopy runs only where the folder exists on the target.
                If PutIcons Then
                    sw.WriteLine("mkdir " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Documents and Settings\All Users\Start Menu\Programs\UltraVNC" & Chr(34))
                    sw.WriteLine("mkdir " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\ProgramData\Microsoft\Windows\Start Menu\Programs\UltraVNC" & Chr(34))
                    sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Documents and Settings\All Users\Start Menu\Programs\UltraVNC" & Chr(34) & " xcopy /e /r /k /y  " & fastpushfolder & "\ultra106\UltraVNC\*.* " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Documents and Settings\All Users\Start Menu\Programs\UltraVNC" & Chr(34))
                    sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\ProgramData\Microsoft\Windows\Start Menu\Programs\UltraVNC" & Chr(34) & " xcopy /e /r /k /y  " & fastpushfolder & "\ultra106\UltraVNC\*.* " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\ProgramData\Microsoft\Windows\Start Menu\Programs\UltraVNC" & Chr(34))

                End If

            ' Copies the x64 or 32-bit installer under the single name ultra118.exe, then runs it
            ' directly with quiet, no-reboot arguments instead of through install.cmd.
            Case "/ultravnc 1.1.8"
                If x64 = True Then
                    sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\ultra118x64.exe" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\ultra118.exe")
                Else
                    sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\ultra118.exe" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\ultra118.exe")
                End If
                sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\remove.cmd" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\remove.cmd")
                If UserName = "" Then
                    sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h " & Replace(systemdrive, "$", ":") & "\temp\remove.cmd")
                Else
                    sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\remove.cmd")
                End If
                ' The local remove.cmd text is also inlined into the push script, so its commands
                ' run on this machine as part of the script.
                Dim sr146 As New System.IO.StreamReader(fastpushfolder & "\ultra106\remove.cmd")
                Dim sTemp146 As String = sr146.ReadToEnd()
                sr146.Close()
                sw.Write(sTemp146 & vbCrLf)
                sw.WriteLine("SET PROGS=Program Files")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Windows\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\winnt\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\programmi" & Chr(34) & " SET PROGS=programmi")
                sw.WriteLine("mkdir " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\%PROGS%\ultravnc\" & Chr(34))
                sw.WriteLine("copy /y " & Chr(34) & ProfilePath & "\ultravnc.ini" & Chr(34) & " " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\%PROGS%\ultravnc\" & Chr(34))
                sw.WriteLine("copy /y " & Chr(34) & ProfilePath & "\rc4.key" & Chr(34) & " " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\%PROGS%\ultravnc\" & Chr(34))
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\ultra118.exe /qn REBOOT=ReallySuppress")
                If PutIcons Then
                    sw.WriteLine("mkdir " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Documents and Settings\All Users\Start Menu\Programs\UltraVNC" & Chr(34))
                    sw.WriteLine("mkdir " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\ProgramData\Microsoft\Windows\Start Menu\Programs\UltraVNC" & Chr(34))
                    sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Documents and Settings\All Users\Start Menu\Programs\UltraVNC" & Chr(34) & " xcopy /e /r /k /y  " & fastpushfolder & "\ultra106\UltraVNC\*.* " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Documents and Settings\All Users\Start Menu\Programs\UltraVNC" & Chr(34))
                    sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\ProgramData\Microsoft\Windows\Start Menu\Programs\UltraVNC" & Chr(34) & " xcopy /e /r /k /y  " & fastpushfolder & "\ultra106\UltraVNC\*.* " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\ProgramData\Microsoft\Windows\Start Menu\Programs\UltraVNC" & Chr(34))

                End If

            ' Removes the old install, copies the installer and runs it quietly. PROGS is set here
            ' for the later custom.cmd steps.
            Case "/tightvnc"
                sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\remove.cmd" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\remove.cmd")
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\remove.cmd")
                sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\tightvnc\tightvnc2.exe" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\tightvnc2.exe")
                sw.WriteLine("SET PROGS=Program Files")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Windows\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\winnt\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\programmi" & Chr(34) & " SET PROGS=programmi")
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\tightvnc2.exe /qn REBOOT=ReallySuppress")
            Case "/realvnc4"
                sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\ultra106\remove.cmd" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\remove.cmd")
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\remove.cmd")
                sw.WriteLine("copy /y " & Chr(34) & fastpushfolder & "\realvnc4\realvnc4.exe" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp\realvnc4.exe")
                sw.WriteLine("SET PROGS=Program Files")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Windows\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\winnt\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\programmi" & Chr(34) & " SET PROGS=programmi")
                ' regini -m applies the profile's vnc4.ini to the remote registry before the
                ' installer runs. After installing, regservice.cmd is run from the remote temp
                ' folder.
                sw.WriteLine("regini.exe -m \\" & ComputerName & " " & Chr(34) & ProfilePath & "\vnc4.ini" & Chr(34))
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\realvnc4.exe /qn REBOOT=ReallySuppress")
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\regservice.cmd")
        End Select

        ' Only runs when Deploy staged a custom.reg from the profile. The commands below build a
        ' remote custom.cmd line by line through echo redirection.
        If System.IO.File.Exists(src & "\custom.reg") Then
            If Module1.ShouldDebug = True Then
                ' The single ">" creates or truncates custom.cmd. Every following line uses ">>"
                ' to append.
                sw.WriteLine("@Echo On > \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            Else
                sw.WriteLine("@Echo Off > \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            End If

            If LCase(Flavor) = "/ultra" And DeployDriver = True And ss.Win8 = False Then
                sw.WriteLine("echo cd " & Chr(34) & "c:\%Progs%\ultravnc\Driver" & Chr(34) & " >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                sw.WriteLine("echo install.bat  >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                If sFlag = "" Then sFlag = " "

                If UserName <> "" Then
                    sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -i -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\custom1.cmd")
                Else
                    sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -i -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\custom1.cmd")
                End If
            End If
            ' Appends a register command for winvnc4 under the PROGS folder computed in this same
            ' script.
            If LCase(Flavor) = "/realvnc4" Then
                sw.WriteLine("SET PROGS=Program Files")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\Windows\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\winnt\SysWOW64\cmd.exe" & Chr(34) & " SET PROGS=Program Files (x86)")
                sw.WriteLine("IF EXIST " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\programmi" & Chr(34) & " SET PROGS=programmi")

                sw.WriteLine("echo " & Chr(34) & Replace(systemdrive, "$", ":") & "\%PROGS%\RealVNC\winvnc4.exe" & Chr(34) & " -register >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            End If

            If LCase(Flavor) = "/tightvnc" Then
                ' The TightVNC settings come from <profile>.reg. It is copied to the remote temp
                ' folder and imported through both the default regedit and the SysWOW64 regedit.
                Dim RegFile As String = Chr(34) & ProfilePath & "\" & DeployProfile & ".reg" & Chr(34)
                sw.WriteLine("@echo Copying setup file(s) ... ")
                sw.WriteLine("copy /y " & RegFile & " " & "\\" & ComputerName & "\" & systemdrive & "\temp")
                sw.WriteLine("@echo @echo Executing the setup for TightVNC ... >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                sw.WriteLine("echo regedit /s " & Chr(34) & Replace(systemdrive, "$", ":") & "\temp\" & DeployProfile & ".reg" & Chr(34) & " >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                sw.WriteLine("echo %windir%\syswow64\regedit.exe /s " & Chr(34) & Replace(systemdrive, "$", ":") & "\temp\" & DeployProfile & ".reg" & Chr(34) & " >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            End If
            ' The prefix "/ultra1" matches "/ultra106" but not "/ultravnc 1.1.8". Both arms append
            ' the same four commands to custom1.cmd; only the order of the two deletes differs.
            If Left(LCase(Flavor), 7) = "/ultra1" And DeployDriver = True And Win8 = False Then
                If Vista7 = True And Win8 = False Then
                    sw.WriteLine("echo del %systemroot%\system32\mv2.dll >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                    sw.WriteLine("echo del %systemroot%\system32\drivers\mv2.sys >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                    sw.WriteLine("echo cd " & Chr(34) & "c:\%Progs%\ultravnc\Driver" & Chr(34) & " >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                    sw.WriteLine("echo install.bat >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                Else
                    sw.WriteLine("echo del %systemroot%\system32\drivers\mv2.sys >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                    sw.WriteLine("echo del %systemroot%\system32\mv2.dll >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                    sw.WriteLine("echo cd " & Chr(34) & "c:\%Progs%\ultravnc\Driver" & Chr(34) & " >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                    sw.WriteLine("echo install.bat >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                End If
                ' custom1.cmd is run with -i so the driver install runs in an interactive session.
                sw.WriteLine("echo exit >> \\" & ComputerName & "\" & systemdrive & "\temp\custom1.cmd")
                If UserName <> "" Then
                    sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -i -h" & sFlag & Replace(systemdrive, "$", ":") & "\temp\custom1.cmd")
                Else
                    sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -i -h " & Replace(systemdrive, "$", ":") & "\temp\custom1.cmd")
                End If

            End If
            If DeployViewer Then sw.WriteLine("copy /y " & Chr(34) & PS.VNCPath & Chr(34) & " " & Chr(34) & "\\" & ComputerName & "\" & systemdrive & "\%PROGS%\ultravnc\" & Chr(34))
            ' custom.reg is copied only for pre-Vista targets. The matching regedit import below
            ' is also limited to those targets.
            If Vista7 = False And Win8 = False Then sw.WriteLine("copy /y " & src & "\custom.reg " & "\\" & ComputerName & "\" & systemdrive & "\temp")
            sw.WriteLine("@Echo *** you may notice service errors below this point.  They are normal and OK ***")
            ' Services are stopped, then settings are imported, then services are restarted, so
            ' the imported settings are loaded on start. Unknown flavors stop both winvnc and
            ' uvnc_svc.
            Select Case LCase(Flavor)
                Case "/tightvnc"
                    sw.WriteLine("echo net stop tvnserver >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                Case "/realvnc4"
                    sw.WriteLine("echo net stop winvnc4 >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                Case "/realvnc"
                    sw.WriteLine("echo net stop winvnc >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                Case Else
                    sw.WriteLine("echo net stop winvnc >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                    sw.WriteLine("echo net stop uvnc_svc >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            End Select
            If Vista7 = False And Win8 = False Then
                sw.WriteLine("echo regedit /s " & Replace(systemdrive, "$", ":") & "\temp\custom.reg >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            End If
            Select Case LCase(Flavor)
                Case "/tightvnc"
                    sw.WriteLine("echo net start tvnserver >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                Case "/realvnc4"
                    sw.WriteLine("echo net start winvnc4 >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                Case "/realvnc"
                    sw.WriteLine("echo net start winvnc >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                Case Else
                    sw.WriteLine("echo net start winvnc >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
                    sw.WriteLine("echo net start uvnc_svc >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            End Select
            ' Opens both ports read from the profile's .xml (defaults 5900 and 5800) using the
            ' netsh firewall syntax.
            sw.WriteLine("echo netsh.exe firewall set portopening tcp " & vncport & " VNC enable all >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            sw.WriteLine("echo netsh.exe firewall set portopening tcp " & javaport & " VNCHTTP enable all >> \\" & ComputerName & "\" & systemdrive & "\temp\custom.cmd")
            ' custom.cmd is run as SYSTEM (-s). Credentials are passed only when a user name is
            ' set.
            If UserName <> "" Then
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h -u " & UserName & passwordline & " -s " & Replace(systemdrive, "$", ":") & "\temp\custom.cmd")
            Else
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -s -h " & Replace(systemdrive, "$", ":") & "\temp\custom.cmd")
            End If
        End If
        ' InStr returns a position, so any flavor containing "ultra" counts as true here. acl.txt
        ' comes straight from the profile folder.
        If File.Exists(ProfilePath & "\acl.txt") And InStr(LCase(Flavor), "ultra") Then
            sw.WriteLine("@echo Deploying MSLogon Settings")
            sw.WriteLine("mkdir \\" & ComputerName & "\" & systemdrive & "\temp")
            ' The old acl.txt is removed before the new copy. tmp.cmd is written with a single
            ' ">", so it holds just the one mslogonacl command.
            sw.WriteLine("del \\" & ComputerName & "\" & systemdrive & "\temp\acl.txt")
            sw.WriteLine("copy " & Chr(34) & ProfilePath & "\acl.txt" & Chr(34) & " \\" & ComputerName & "\" & systemdrive & "\temp")
            ' Both arms copy the same MSLogonACL.exe from the ultra subfolder and write the same
            ' import command.
            If x64 = True Then
                sw.WriteLine("copy " & IO.Path.GetDirectoryName(FastPushPath) & "\ultra\MSLogonACL.exe \\" & ComputerName & "\" & systemdrive & "\temp")
                sw.WriteLine("echo " & Replace(systemdrive, "$", ":") & "\temp\mslogonacl.exe /i /o " & Replace(systemdrive, "$", ":") & "\temp\acl.txt > \\" & ComputerName & "\" & systemdrive & "\temp\tmp.cmd")
            Else
                sw.WriteLine("copy " & IO.Path.GetDirectoryName(FastPushPath) & "\ultra\MSLogonACL.exe \\" & ComputerName & "\" & systemdrive & "\temp")
                sw.WriteLine("echo " & Replace(systemdrive, "$", ":") & "\temp\mslogonacl.exe /i /o " & Replace(systemdrive, "$", ":") & "\temp\acl.txt > \\" & ComputerName & "\" & systemdrive & "\temp\tmp.cmd")
            End If
            If UserName <> "" Then
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h -u " & UserName & passwordline & " -s " & Replace(systemdrive, "$", ":") & "\temp\tmp.cmd")
            Else
                sw.WriteLine(Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & " -h -s " & Replace(systemdrive, "$", ":") & "\temp\tmp.cmd")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Kills and disposes the process in p. If p was never assigned or has already exited, the
    ''' exception is caught and its message is reported through ScriptText.
    ''' </summary>
    Public Sub KillScript()
        Try
            p.Kill()
            RaiseEvent ScriptText("Script aborted by user.")
            p.Dispose()
        Catch ex As Exception
            RaiseEvent ScriptText("Error aborting script: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one character to ScriptWriter. Any failure, including an unassigned writer, is
    ''' ignored.
    ''' </summary>
    Public Sub SendText(ByVal text As Char)
        Try
            ScriptWriter.Write(text)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows each stderr line from p in a message box. At end of stream, e.Data is Nothing.
    ''' </summary>
    Private Sub p_ErrorDataReceived(sender As Object, e As System.Diagnostics.DataReceivedEventArgs) Handles p.ErrorDataReceived
        MsgBox(e.Data)
    End Sub
End Class
