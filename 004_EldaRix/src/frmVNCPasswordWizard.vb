''' <summary>
''' Wizard form. It collects credentials, then either sets a new VNC password or switches servers to
''' Windows logon with an access list. One worker thread is started per listed computer, and each
''' reports on the last page.
''' </summary>
Public Class frmVNCPasswordWizard
    ''' <summary>
    ''' Computer names given by the caller. Blank entries are skipped when the list view is filled,
    ''' but they still count toward Count.
    ''' </summary>
    Private Computers As ArrayList
    ''' <summary>
    ''' Set by every ChangePass thread from strEncPass of the new password, then written into the
    ''' reg and ini files. All worker threads share this one field.
    ''' </summary>
    Private cp As String
    Private admUser As String
    Private admPass As String
    ''' <summary>
    ''' Number of workers that have reached their completion step. Each thread increments it, and it
    ''' is compared with Count to end the wait state.
    ''' </summary>
    Private Finished As Integer
    ''' <summary>
    ''' Computers.Count - 1. Used both as the progress bar maximum and as the value Finished must
    ''' reach; 5 names give 4.
    ''' </summary>
    Private Count As Integer

    ''' <summary>
    ''' When set to a non-empty value before Load, Load fills the credential fields from this
    ''' instead of the stored user of the first computer.
    ''' </summary>
    Property AdminUser() As String
        Get
            Return admUser
        End Get
        Set(ByVal value As String)
            admUser = value
        End Set
    End Property

    Property AdminPassword() As String
        Get
            Return admPass
        End Get
        Set(ByVal value As String)
            admPass = value
        End Set
    End Property

    Private Sub chkUseAlternate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseAlternate.CheckedChanged
        AuthGroup.Enabled = True
    End Sub

    Private Sub chkUseCurrent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseCurrent.CheckedChanged
        AuthGroup.Enabled = False
    End Sub

    ''' <summary>
    ''' _Computers must not be Nothing, because Count is derived from it here.
    ''' </summary>
    Public Sub New(ByVal _Computers As ArrayList)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Computers = _Computers
        Count = Computers.Count - 1
    End Sub

    Private Sub frmWindowsPasswordWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Lets the worker threads started from page 3 read the wizard's boxes without the
        ' cross-thread check raising; the status list, progress bar, cursor and
        ' Finish button are changed on the wizard's thread (Status, OnWindowThread).
        Control.CheckForIllegalCrossThreadCalls = False
        Wizard1.HelpButtonEnabled = False

        Finished = 0
        Dim i As Integer
        Try
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = Count
            ProgressBar1.Value = 0
        Catch ex As Exception

        End Try
        Try
            For i = 0 To Computers.Count - 1
                ' Blank names are left out, so no worker thread is ever named with an empty
                ' string.
                If Computers(i) <> "" Then
                    Dim LI As ListViewItem = New ListViewItem
                    LI.Text = Computers(i)
                    LI.ImageIndex = 0
                    lstComputers.Items.Add(LI)
                End If
            Next
        Catch ex As Exception

        End Try
        ' The form closes once it is shown; the credential setup below still runs before Load returns.
        If lstComputers.Items.Count = 0 Then
            MsgBox("Can't do anything without any computers!")
            AddHandler Me.Shown, Sub() Me.Close()
        End If
        Try
            ' Explicit admin credentials take precedence over those stored for the first computer
            ' in SelectedGroup.
            If admUser <> "" Then
                Dim s() As String = SplitDomain(admUser)
                txtWinUserName.Text = s(0)
                txtDomain.Text = s(1)
                txtWinPassword.Text = admPass
            Else
                Dim s() As String = GetUserName(SelectedGroup, Computers(0))
                If InStr(s(0), "\") <> 0 Then
                    Dim t() As String = Split(s(0), "\")
                    Try
                        txtDomain.Text = t(0)
                    Catch ex As Exception

                    End Try
                    Try
                        txtWinUserName.Text = t(1)
                    Catch ex As Exception

                    End Try
                    Try
                        txtWinPassword.Text = s(1)
                    Catch ex As Exception
                    End Try
                Else
                    txtWinUserName.Text = s(0)
                    ' Placeholder that ExecuteFile replaces with the target computer name before
                    ' it builds the -u argument.
                    txtDomain.Text = "%HOST%"
                    Try
                        txtWinPassword.Text = s(1)
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Wizard1_CancelButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wizard1.CancelButtonClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the actual work. Nothing starts if the new password is empty in password mode or the
    ''' access list is empty in Windows-logon mode.
    ''' </summary>
    Private Sub WizardPage3_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage3.NextButtonClick
        If chkVNCPassword.Checked Then
            If txtNewPassword.Text <> "" Then

                ' Reset so a second run counts from zero again.
                Finished = 0
                Me.UseWaitCursor = True
                WizardPage4.BackButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[True]
                WizardPage4.FinishButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[True]
                Try
                    ' Each thread is named after its computer, and the worker reads its target
                    ' from Thread.CurrentThread.Name. Threads are not joined, so this handler
                    ' returns at once.
                    For i As Integer = 0 To lstComputers.Items.Count - 1
                        Dim thisThread As System.Threading.Thread = New _
                    System.Threading.Thread(AddressOf ChangePass)
                        thisThread.Name = lstComputers.Items(i).Text
                        thisThread.Start()
                    Next
                Catch ex As Exception

                End Try

            End If
        Else
            Try
                If txtACL.Text <> "" Then
                    ' The access list is written once to the startup folder and every SetACL
                    ' thread copies this same file. Each run overwrites it.
                    Dim sw As New IO.StreamWriter(Application.StartupPath & "\acl.txt", False)
                    sw.Write(txtACL.Text)
                    sw.Flush()
                    sw.Close()
                    Me.UseWaitCursor = True
                    WizardPage4.BackButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[True]
                    WizardPage4.FinishButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[True]
                    Try
                        For i As Integer = 0 To lstComputers.Items.Count - 1
                            Dim thisThread As System.Threading.Thread = New _
                        System.Threading.Thread(AddressOf SetACL)
                            thisThread.Name = lstComputers.Items(i).Text
                            thisThread.Start()
                        Next
                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Windows-logon worker for one computer. It authenticates optionally, then finds the system
    ''' drive share and copies acl.txt and MSLogonACL.exe to its temp folder. Next it runs
    ''' MSLogonACL remotely, updates ultravnc.ini if found, then writes the logon reg file
    ''' (WriteRegFile2) and writes and runs the command file.
    ''' </summary>
    Private Sub SetACL()
        Dim ComputerName As String = ""
        ComputerName = System.Threading.Thread.CurrentThread.Name
        Dim user As String = ""
        Dim pass As String = txtWinPassword.Text
        Dim Vista7 As Boolean
        Dim x64 As Boolean
        Dim SystemDrive As String
        Try
            If chkUseAlternate.Checked Then
                ' The result of AuthUser is only logged; a failed authentication does not stop the
                ' steps below.
                Status(ComputerName & ":Authenticating", 0)
                If txtDomain.Text <> "" Then
                    ' As in ExecuteFile, %host% stands for the computer itself.
                    user = If(LCase(txtDomain.Text) = "%host%", ComputerName, txtDomain.Text) & "\" & txtWinUserName.Text
                Else
                    user = txtWinUserName.Text
                End If
                Try
                    DW("Authenticating against " & ComputerName & " as " & user)
                    Dim res As Boolean = AuthUser(user, pass, ComputerName)
                    DW("Authenticating against " & ComputerName & ": " & res.ToString)
                Catch ex As Exception

                End Try

            End If
            Dim ri As clsNewRemoteInfo = New clsNewRemoteInfo
            ri.GetInfo(ComputerName)
            Vista7 = False
            x64 = False
            Dim s As String = ""
            Vista7 = ri.Vista7
            x64 = ri.X64
            Try
                ' The admin share name comes from the remote Windows directory root, e.g.
                ' "D:\Windows" gives "D:\" and then "D$". Any failure falls back to C$.
                s = IO.Directory.GetDirectoryRoot(ri.WindowsDirectory)
                s = Replace(s, ":\", "$")
            Catch ex As Exception
                s = "C$"
            End Try
            If s = "" Then
                s = "c$"
            End If
            SystemDrive = s
            Status(ComputerName & ":Writing ACL file", 0)
            Try
                ' Failures are ignored here; the copy below reports them with a status line.
                IO.Directory.CreateDirectory("\\" & ComputerName & "\" & s & "\temp")
            Catch
            End Try

            Try
                IO.File.Copy(Application.StartupPath & "\acl.txt", "\\" & ComputerName & "\" & s & "\temp\acl.txt", True)
            Catch ex As Exception
                Status(ComputerName & ":Could not copy file to \\" & ComputerName & "\" & s & "\temp\acl.txt", 2)
            End Try
            Try
                If x64 Then
                    IO.File.Copy(IO.Path.GetDirectoryName(PS.PushPath) & "\ultra\MSLogonACL.exe", "\\" & ComputerName & "\" & s & "\temp\MSLogonACL.exe", True)
                Else
                    IO.File.Copy(IO.Path.GetDirectoryName(PS.PushPath) & "\ultra\MSLogonACL.exe", "\\" & ComputerName & "\" & s & "\temp\MSLogonACL.exe", True)
                End If
            Catch ex As Exception
                Status(ComputerName & ":Could not copy MSLogonACL.exe to \\" & ComputerName & "\" & s & "\temp\MSLogonACL.exe", 1)
            End Try
            ' Credentials reach the script engine only in alternate mode; otherwise it runs as the
            ' current user.
            Dim Creds As String = ""
            Dim US As String = ""
            If chkUseAlternate.Checked Then
                If txtWinPassword.Text <> "" Then
                    Creds = " -p " & QuoteArg(txtWinPassword.Text)
                End If
                If user <> "" Then
                    US = " -u " & QuoteArg(user)
                End If
            End If
            Try
                Status(ComputerName & ":Changing ACL on " & ComputerName, 0)
                Dim cmd As String = ""
                cmd = Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34) & " \\" & ComputerName & US & Creds & " -s " & Replace(s, "$", ":") & "\temp\mslogonacl.exe /i /o " & Replace(s, "$", ":") & "\temp\acl.txt"
                If chkShowDebug.Checked Then
                    ' Wait is True, so this worker blocks until the script engine exits. The debug
                    ' option only makes the window visible.
                    Shell(cmd, AppWinStyle.NormalFocus, True)
                Else
                    Shell(cmd, AppWinStyle.Hide, True)
                End If
            Catch
            End Try
            DW("Checking for the existence of \\" & ComputerName & "\" & s & "\program files\ultravnc\ultravnc.ini")

            Try
                ' "program files (x86)" is used whenever it exists on the target.
                Dim Path As String = "\\" & ComputerName & "\" & s & "\program files"
                Try
                    If IO.Directory.Exists("\\" & ComputerName & "\" & s & "\program files (x86)") Then Path = "\\" & ComputerName & "\" & s & "\program files (x86)"
                Catch ex As Exception

                End Try
                If IO.File.Exists(Path & "\ultravnc\ultravnc.ini") Then
                    If chkMSLogin.Checked = False Then
                        Status(ComputerName & ":Writing ini file", 0)
                        ' Ini password form: commas are removed and the text is upper-cased with
                        ' "00" appended, e.g. "1a,2b" becomes "1A2B00".
                        Dim NewPass As String = Replace(cp, ",", "")
                        DW("Found it and writing the password")
                        ini.AddToINI("ultravnc", "passwd", UCase(NewPass) & "00", Path & "\ultravnc\ultravnc.ini")
                        ' MSLogonRequired and NewMSLogon are set to 0 together with the password,
                        ' and both to 1 in the logon branch.
                        ini.AddToINI("admin", "MSLogonRequired", "0", Path & "\ultravnc\ultravnc.ini")
                        ini.AddToINI("admin", "NewMSLogon", "0", Path & "\ultravnc\ultravnc.ini")
                    Else
                        Status(ComputerName & ":Writing ini file", 0)
                        ini.AddToINI("admin", "MSLogonRequired", "1", Path & "\ultravnc\ultravnc.ini")
                        ini.AddToINI("admin", "NewMSLogon", "1", Path & "\ultravnc\ultravnc.ini")
                    End If
                End If
            Catch ex As Exception

            End Try
            Status(ComputerName & ":Writing reg file for " & ComputerName, 0)
            WriteRegFile2(ComputerName, Vista7, x64, s)
            WriteCmdFile(ComputerName, user, Vista7, x64, s)
            ExecuteFile(ComputerName, Vista7, x64, s)


        Catch
        End Try
        ' Completion accounting runs even when an earlier step threw, because the outer Catch
        ' swallows everything.
        Try
            Status(ComputerName & ":Finished with " & ComputerName & "!", 0)
            OnWindowThread(Me, Sub()
            ' The guard keeps ProgressBar1.Value from exceeding Maximum.
            If Finished < Count Then
                Finished += 1
                Try
                    ProgressBar1.Value = Finished
                Catch ex As Exception

                End Try
            End If
            ' Only the worker that brings Finished up to Count clears the wait cursor and restores
            ' the Finish button.
            If Finished = Count Then
                ProgressBar1.Value = ProgressBar1.Maximum
                Me.UseWaitCursor = False
                WizardPage4.FinishButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[Default]
            End If
                           End Sub)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Password-mode worker for one computer. The route depends on the detected version. Ultra
    ''' versions go through the ini file beside the server executable; other known versions use reg
    ''' file, command file and execution. With no version found, ultravnc.ini under program files is
    ''' tried and then the reg and command route as well.
    ''' </summary>
    Private Sub ChangePass()
        Try
            Dim user As String
            Dim version As String
            Dim server As String
            Dim ComputerName As String
            ComputerName = System.Threading.Thread.CurrentThread.Name
            Try
                ' Each thread recomputes cp from the same text box, so all threads store the same
                ' value.
                cp = strEncPass(txtNewPassword.Text, True)

                DW("Changing " & ComputerName & " password")
                Dim Vista7 As Boolean
                Dim x64 As Boolean
                Dim user2 As String
                Dim SystemDrive As String
                If chkUseAlternate.Checked Then
                    Status(ComputerName & ":Authenticating", 0)
                    If txtDomain.Text <> "" Then
                        user2 = txtDomain.Text & "\" & txtWinUserName.Text
                    Else
                        user2 = txtWinUserName.Text
                    End If
                    Try
                        DW("Authenticating against " & ComputerName & " as " & user2)
                        Dim res As Boolean = AuthUser(user2, txtWinPassword.Text, ComputerName)
                        DW("Authenticating against " & ComputerName & ": " & res.ToString)
                    Catch ex As Exception

                    End Try

                End If
                Dim ri As clsNewRemoteInfo = New clsNewRemoteInfo
                ri.GetInfo(ComputerName)
                Vista7 = False
                x64 = False
                Dim s As String = ""
                Dim NewPass As String
                NewPass = txtWinPassword.Text
                Vista7 = ri.Vista7
                x64 = ri.X64
                Try

                    s = IO.Directory.GetDirectoryRoot(ri.WindowsDirectory)

                    s = Replace(s, ":\", "$")
                Catch ex As Exception
                    s = "C$"
                End Try
                If s = "" Then
                    s = "c$"
                End If
                SystemDrive = s

                ' Stored settings are tried first. The remote probe is the fallback, and it also
                ' saves version, brand and server path for later runs.
                version = LCase(gComputer.VNCVersion(ComputerName, SelectedGroup))
                If version = "" Then
                    version = LCase(VNCVersion(ComputerName, ComputerName, SelectedGroup, False))
                End If

                server = gComputer.ServerPath(ComputerName, SelectedGroup)
                If server = "" Then
                    server = VNCVersion(ComputerName, ComputerName, SelectedGroup, True)
                End If
                If version <> "" Then
                    If InStr(version, "ultra") And Not InStr(version, "1.1.0") Then
                        Dim Path As String = IO.Path.GetDirectoryName(server)
                        If IO.File.Exists(Path & "\ultravnc.ini") Then
                            If chkMSLogin.Checked = False Then
                                Status(ComputerName & ":Writing ini file", 0)
                                Dim NewPass2 As String = Replace(cp, ",", "")
                                DW("Found it and writing the password")
                                ini.AddToINI("ultravnc", "passwd", UCase(NewPass2) & "00", Path & "\ultravnc.ini")
                                ini.AddToINI("admin", "MSLogonRequired", "0", Path & "\ultravnc.ini")
                                ini.AddToINI("admin", "NewMSLogon", "0", Path & "\ultravnc.ini")
                            Else
                                Status(ComputerName & ":Writing ini file", 0)
                                ini.AddToINI("admin", "MSLogonRequired", "1", Path & "\ultravnc.ini")
                                ini.AddToINI("admin", "NewMSLogon", "1", Path & "\ultravnc.ini")
                            End If
                        End If
                    ElseIf WriteRegFile(ComputerName, user2, Vista7, x64, SystemDrive) Then
                        Status(ComputerName & ":Writing command file", 0)
                        If WriteCmdFile(ComputerName, user2, Vista7, x64, SystemDrive) Then
                            Status(ComputerName & ":Executing file", 0)
                            ExecuteFile(ComputerName, Vista7, x64, SystemDrive)
                        End If
                    End If
                Else
                    DW("Checking for the existence of \\" & ComputerName & "\" & s & "\program files\ultravnc\ultravnc.ini")

                    Try
                        Dim Path As String = "\\" & ComputerName & "\" & s & "\program files"
                        Try
                            If IO.Directory.Exists("\\" & ComputerName & "\" & s & "\program files (x86)") Then Path = "\\" & ComputerName & "\" & s & "\program files (x86)"
                        Catch ex As Exception

                        End Try
                        If IO.File.Exists(Path & "\ultravnc\ultravnc.ini") Then
                            If chkMSLogin.Checked = False Then
                                Status(ComputerName & ":Writing ini file", 0)
                                Dim NewPass2 As String = Replace(cp, ",", "")
                                DW("Found it and writing the password")
                                ini.AddToINI("ultravnc", "passwd", UCase(NewPass2) & "00", Path & "\ultravnc\ultravnc.ini")
                                ini.AddToINI("admin", "MSLogonRequired", "0", Path & "\ultravnc\ultravnc.ini")
                                ini.AddToINI("admin", "NewMSLogon", "0", Path & "\ultravnc\ultravnc.ini")
                            Else
                                Status(ComputerName & ":Writing ini file", 0)
                                ini.AddToINI("admin", "MSLogonRequired", "1", Path & "\ultravnc\ultravnc.ini")
                                ini.AddToINI("admin", "NewMSLogon", "1", Path & "\ultravnc\ultravnc.ini")
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                    Status(ComputerName & ":Writing reg file", 0)

                    If WriteRegFile(ComputerName, user2, Vista7, x64, SystemDrive) Then
                        Status(ComputerName & ":Writing command file", 0)
                        If WriteCmdFile(ComputerName, user2, Vista7, x64, SystemDrive) Then
                            Status(ComputerName & ":Executing file", 0)
                            ExecuteFile(ComputerName, Vista7, x64, SystemDrive)
                        End If
                    End If
                End If
            Catch
            End Try
            ' Same completion accounting as in SetACL; it runs even after a swallowed failure
            ' above.
            OnWindowThread(Me, Sub()
            If Finished < Count Then
                Finished += 1
                Try
                    ProgressBar1.Value = Finished
                Catch ex As Exception

                End Try
            End If
            If Finished = Count Then
                Try
                    ProgressBar1.Value = ProgressBar1.Maximum
                Catch ex As Exception

                End Try
                Me.UseWaitCursor = False
                WizardPage4.FinishButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[Default]
            End If
                           End Sub)
        Catch ex As Exception
            ' Only exceptions escaping the inner handlers reach this message box, which is shown
            ' from the worker thread.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Probes the remote registry for a VNC service ImagePath in fixed order, then known install
    ''' folders. It reads the executable's product name and version, and on success stores version,
    ''' brand and server path for HostName and Mygroup, and returns the version (the server path
    ''' when imgpath is True). Returns Nothing when the machine name is empty, the registry is
    ''' unreachable or nothing is found.
    ''' </summary>
    Private Function VNCVersion(ByVal Address As String, ByVal HostName As String, ByVal Mygroup As String, ByVal imgpath As Boolean) As String
        Dim ver As String = Nothing
        Try
            Dim machine As String = Address
            If machine = "" Then
                Exit Try
            End If
            Dim mk As Microsoft.Win32.RegistryKey
            Try

                ' Needs remote registry access to the target; a failure here returns Nothing.
                mk = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, machine)

            Catch ex As Exception
                ex.ToString()
                Exit Function
            End Try

            Dim Server As String
            Server = ""
            Try
                ' CreateSubKey opens the key and creates it when absent, so probing can leave
                ' empty service keys on the target. A missing ImagePath yields Nothing, which
                ' compares equal to "" below.
                Server = mk.CreateSubKey("SYSTEM\CurrentControlSet\Services\WinVNC").GetValue("ImagePath")
            Catch ex As Exception
                ex.ToString()

            End Try
            Try
                Server = mk.CreateSubKey("SYSTEM\CurrentControlSet\Services\tvnserver").GetValue("ImagePath")
            Catch ex As Exception
                ex.ToString()

            End Try
            If Server = "" Then
                Try
                    Server = mk.CreateSubKey("SYSTEM\CurrentControlSet\Services\WinVNC4").GetValue("ImagePath")
                Catch ex As Exception

                End Try

            End If
            If Server = "" Then
                Try
                    Server = mk.CreateSubKey("SYSTEM\CurrentControlSet\Services\winvnc.exe").GetValue("ImagePath")
                Catch ex As Exception

                End Try

            End If
            If Server = "" Then
                Try
                    Server = mk.CreateSubKey("SYSTEM\CurrentControlSet\Services\uvnc_service").GetValue("ImagePath")
                Catch ex As Exception

                End Try

            End If
            If Server = "" Then

                Try
                    If IO.File.Exists("\\" & machine & "\c$\program files\orl\vnc\winvnc.exe") Then
                        Server = "\\" & machine & "\c$\program files\orl\vnc\winvnc.exe"
                    End If
                Catch ex As Exception

                End Try
            End If
            If Server = "" Then

                Try
                    If IO.File.Exists("\\" & machine & "\c$\program files\ultravnc\winvnc.exe") Then
                        Server = "\\" & machine & "\c$\program files\ultravnc\winvnc.exe"
                    End If
                Catch ex As Exception

                End Try
            End If
            If Server = "" Then

                Try
                    If IO.File.Exists("\\" & machine & "\c$\program files (x86)\ultravnc\winvnc.exe") Then
                        Server = "\\" & machine & "\c$\program files (x86)\ultravnc\winvnc.exe"
                    End If
                Catch ex As Exception

                End Try
            End If
            If Server = "" Then

                Try
                    If IO.File.Exists("\\" & machine & "\c$\program files\tigthvnc\tvnserver.exe") Then
                        Server = "\\" & machine & "\c$\program files\ultravnc\winvnc.exe"
                    End If
                Catch ex As Exception

                End Try
            End If
            If Server = "" Then

                Try
                    If IO.File.Exists("\\" & machine & "\c$\program files (x86)\tigthvnc\tvnserver.exe") Then
                        Server = "\\" & machine & "\c$\program files (x86)\ultravnc\tvnserver.exe"
                    End If
                Catch
                End Try
            End If

            If Server <> "" Then
                Server = Replace(Server, " -service", "")
                Server = Replace(Server, Chr(34), "")
                Server = Trim(Server)
                ' A path the file probes found is already on the admin share.
                If Not Server.StartsWith("\\") Then
                    Dim Drive = Strings.Left(Server, 1)
                    Server = Replace(Server, Strings.Left(Server, 2), "")

                    Server = "\\" & machine & "\" & Drive & "$" & Server
                End If



                If IO.File.Exists(Server) Then
                    Dim fi As FileVersionInfo
                    Try
                        fi = FileVersionInfo.GetVersionInfo(Server)
                    Catch ex As Exception
                        DW("Could not get file info: " & ex.Message)
                        Exit Function
                    End Try

                    ' The version string is ProductName, a space and ProductVersion; brand
                    ' detection and the callers' substring tests rely on it.
                    ver = fi.ProductName & " " & fi.ProductVersion
                Else
                    Server = "\\" & machine & "\c$\Program Files\orl\vnc\winvnc.exe"
                    If IO.File.Exists(Server) Then
                        Dim fi As FileVersionInfo
                        Try
                            fi = FileVersionInfo.GetVersionInfo(Server)
                        Catch ex As Exception
                            Exit Function
                        End Try

                        ver = fi.ProductName & " " & fi.ProductVersion
                    Else
                        Server = "\\" & machine & "\c$\program files\realvnc\vnc4\winvnc4.exe"
                        If IO.File.Exists(Server) Then
                            Dim fi As FileVersionInfo
                            Try
                                fi = FileVersionInfo.GetVersionInfo(Server)
                            Catch ex As Exception
                                Exit Function
                            End Try

                            ver = fi.ProductName & " " & fi.ProductVersion
                        End If
                    End If
                End If
            Else
                Exit Try
            End If

            If ver <> "" Then
                ' The server's path when imgpath is True, else its version.
                VNCVersion = If(imgpath, Server, ver)
                Try
                    Dim gc As VNCScanSettings.ClientSettings = New VNCScanSettings.ClientSettings
                    gc.VNCVersion(HostName, Mygroup) = ver
                    Try


                        ' The checks run in order, so a later match overwrites an earlier brand.
                        If InStr(LCase(ver), "ultra") Then
                            gc.VNCBrand(HostName, Mygroup) = "ultra"
                        End If
                        If InStr(LCase(ver), "tight") Then
                            gc.VNCBrand(HostName, Mygroup) = "tight128"
                        End If
                        If InStr(LCase(ver), "vnc server") Then
                            gc.VNCBrand(HostName, Mygroup) = "realvnc4"
                        End If
                    Catch ex As Exception

                    End Try
                    gc.ServerPath(HostName, Mygroup) = Server
                    gc = Nothing
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Level is the image index in ImageList2, which holds three images. Callers pass 0 for
    ''' progress and 1 or 2 on failures. It is called from worker threads, and the list is written
    ''' on its own thread.
    ''' </summary>
    Private Sub Status(ByVal Message As String, ByVal Level As Integer)
        If Me.InvokeRequired Then
            OnWindowThread(Me, Sub() Status(Message, Level))
            Exit Sub
        End If
        Dim i As ListViewItem = New ListViewItem
        i.Text = Message
        i.ImageIndex = Level
        lstStatus.Items.Add(i)
        Try
            lstStatus.Items(lstStatus.Items.Count - 1).EnsureVisible()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WizardPage4_FinishButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WizardPage4.FinishButtonClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes NewReg.reg in REGEDIT4 format into the target's temp folder. It sets the password
    ''' under several VNC keys and clears MSLogonRequired and NewMSLogon. Returns False after a
    ''' status line if the file cannot be written.
    ''' </summary>
    Private Function WriteRegFile(ByVal computername As String, ByVal user As String, ByVal Vista7 As Boolean, ByVal x64 As Boolean, ByVal SystemDrive As String) As Boolean
        Try
            Dim RegFile As String
            RegFile = "\\" & computername & "\" & SystemDrive & "\temp\NewReg.reg"
            Try
                ' A plain file named temp would block creating the folder, so it is deleted first.
                If IO.File.Exists("\\" & computername & "\" & SystemDrive & "\temp") Then
                    IO.File.Delete("\\" & computername & "\" & SystemDrive & "\temp")
                End If
            Catch ex As Exception

            End Try
            Try
                IO.Directory.CreateDirectory("\\" & computername & "\" & SystemDrive & "\temp")
            Catch
            End Try
            Dim sw As New IO.StreamWriter(RegFile)

            Dim sb As String
            sb = "REGEDIT4" & vbCrLf & vbCrLf
            ' cp goes after "hex:", where regedit expects comma-separated hex bytes; the ini route
            ' strips those commas.
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3]" & vbCrLf & Chr(34) & "Password" & Chr(34) & "=hex:" & cp & vbCrLf & Chr(34) & "MSLogonRequired" & Chr(34) & "=dword:00000000" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\tightvnc\server]" & vbCrLf & Chr(34) & "Password" & Chr(34) & "=hex:" & cp & vbCrLf & Chr(34) & "MSLogonRequired" & Chr(34) & "=dword:00000000" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3\default]" & vbCrLf & Chr(34) & "Password" & Chr(34) & "=hex:" & cp & vbCrLf & Chr(34) & "MSLogonRequired" & Chr(34) & "=dword:00000000" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\RealVNC\winvnc4]" & vbCrLf & Chr(34) & "Password" & Chr(34) & "=hex:" & cp & vbCrLf & vbCrLf
            sb = sb & "[HKEY_CURRENT_USER\Software\ORL\WinVNC3]" & vbCrLf & Chr(34) & "Password" & Chr(34) & "=hex:" & cp & vbCrLf & vbCrLf
            sb = sb & "[HKEY_CURRENT_USER\Software\RealVNC\winvnc4]" & vbCrLf & Chr(34) & "Password" & Chr(34) & "=hex:" & cp & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3]" & vbCrLf & Chr(34) & "MSLogonRequired" & Chr(34) & "=dword:00000000" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3\default]" & vbCrLf & Chr(34) & "MSLogonRequired" & Chr(34) & "=dword:00000000" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3]" & vbCrLf & Chr(34) & "NewMSLogon" & Chr(34) & "=dword:00000000" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3\default]" & vbCrLf & Chr(34) & "NewMSLogon" & Chr(34) & "=dword:00000000" & vbCrLf & vbCrLf
            sw.Write(sb)
            sw.Close()
        Catch ex As Exception
            Status(computername & ":Failure writing to the computer = " & ex.Message, 2)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same file and location as WriteRegFile, but it only sets MSLogonRequired and NewMSLogon to 1
    ''' and writes no password.
    ''' </summary>
    Private Function WriteRegFile2(ByVal ComputerName As String, ByVal Vista7 As Boolean, ByVal x64 As Boolean, ByVal SystemDrive As String) As Boolean
        Try
            Dim RegFile As String
            RegFile = "\\" & ComputerName & "\" & SystemDrive & "\temp\NewReg.reg"
            Try
                If IO.File.Exists("\\" & ComputerName & "\" & SystemDrive & "\temp") Then
                    IO.File.Delete("\\" & ComputerName & "\" & SystemDrive & "\temp")
                End If
            Catch ex As Exception

            End Try
            Try
                IO.Directory.CreateDirectory("\\" & ComputerName & "\" & SystemDrive & "\temp")
            Catch
            End Try
            Dim sw As New IO.StreamWriter(RegFile)

            Dim sb As String
            sb = "REGEDIT4" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3]" & vbCrLf & Chr(34) & "MSLogonRequired" & Chr(34) & "=dword:00000001" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3\default]" & vbCrLf & Chr(34) & "MSLogonRequired" & Chr(34) & "=dword:00000001" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3]" & vbCrLf & Chr(34) & "NewMSLogon" & Chr(34) & "=dword:00000001" & vbCrLf & vbCrLf
            sb = sb & "[HKEY_LOCAL_MACHINE\Software\orl\winvnc3\default]" & vbCrLf & Chr(34) & "NewMSLogon" & Chr(34) & "=dword:00000001" & vbCrLf & vbCrLf
            sw.Write(sb)
            sw.Close()
        Catch ex As Exception
            Status(ComputerName & ":Failure writing to computer = " & ex.Message, 2)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes NewReg.cmd, which stops every known VNC service name, imports the reg file, restarts
    ''' the services, writes log.txt and deletes both files. Stopping or starting a service that is
    ''' not installed prints an error, as the echo lines warn.
    ''' </summary>
    Private Function WriteCmdFile(ByVal Computername As String, ByVal user As String, ByVal Vista7 As Boolean, ByVal x64 As Boolean, ByVal SystemDrive As String) As Boolean
        Try
            Dim CmdFile As String = ""
            Try
                If IO.File.Exists("\\" & Computername & "\" & SystemDrive & "\temp") Then
                    IO.File.Delete("\\" & Computername & "\" & SystemDrive & "\temp")
                End If
            Catch ex As Exception

            End Try

            Try
                IO.Directory.CreateDirectory("\\" & Computername & "\" & SystemDrive & "\temp")
            Catch
            End Try
            CmdFile = "\\" & Computername & "\" & SystemDrive & "\temp\NewReg.cmd"
            Dim sw As New IO.StreamWriter(CmdFile)
            sw.WriteLine("@echo You may see errors when the services are")
            sw.WriteLine("@echo stopping and starting. This is normal")
            sw.WriteLine("net stop winvnc")
            sw.WriteLine("net stop winvnc4")
            sw.WriteLine("net stop uvnc_service")
            sw.WriteLine("net stop tvnserver")
            ' On Vista7 the import line is left out, so the command file only restarts services.
            If Not Vista7 Then sw.WriteLine("regedit /s " & Replace(SystemDrive, "$", ":") & "\temp\newreg.reg")
            sw.WriteLine("net start winvnc")
            sw.WriteLine("net start winvnc4")
            sw.WriteLine("net start uvnc_service")
            sw.WriteLine("net start tvnserver")
            sw.WriteLine("@echo Password Changed > " & Replace(SystemDrive, "$", ":") & "\temp\log.txt")
            If chkShowDebug.Checked Then
                ' In debug mode the window waits before cleanup, so the output can be read.
                sw.WriteLine("pause")
            End If
            sw.WriteLine("del " & Replace(SystemDrive, "$", ":") & "\temp\newreg.reg")
            sw.WriteLine("del " & Replace(SystemDrive, "$", ":") & "\temp\newreg.cmd")
            sw.Flush()
            sw.Close()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Runs NewReg.cmd on the target through the script engine in the startup folder. When the
    ''' engine file is missing it only logs and still returns True. Credentials are added only when
    ''' both user name and password are non-empty.
    ''' </summary>
    Private Function ExecuteFile(ByVal computername As String, ByVal Vista7 As Boolean, ByVal x64 As Boolean, ByVal SystemDrive As String) As Boolean
        Try
            Dim BE As String = Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34)
            DW("BE = " & BE)

            Dim CL As String
            Dim user As String = txtWinUserName.Text
            If IO.File.Exists(Application.StartupPath & "\" & PS.ScriptEngine) Then
                CL = Chr(34) & Application.StartupPath & "\" & PS.ScriptEngine & Chr(34)

                CL = BE & " \\" & computername
                If chkUseAlternate.Checked And txtWinUserName.Text <> "" And txtWinPassword.Text <> "" Then
                    ' Each worker puts its own computer in place of %host%; the box stays as typed.
                    Dim domain As String = txtDomain.Text
                    If LCase(domain) = "%host%" Then domain = computername
                    If domain <> "" Then
                        user = domain & "\" & txtWinUserName.Text
                    End If
                    CL = CL & " -u " & QuoteArg(user) & " -p " & QuoteArg(txtWinPassword.Text)
                End If
                CL = CL & " -s " & Replace(SystemDrive, "$", ":") & "\temp\newreg.cmd"


                ' The password is masked in the debug log.
                DW("Executing " & Replace(CL, " -p " & QuoteArg(txtWinPassword.Text), " -p ****"))
                If chkShowDebug.Checked Then
                    DW("Showing command window..")
                    Shell(CL, AppWinStyle.NormalFocus, True)
                Else
                    DW("Hiding command window...")
                    Shell(CL, AppWinStyle.Hide, True)
                End If

                Status(computername & ":Finished execution", 0)

            Else
                DW(BE & " does not exist!")
            End If
        Catch ex As Exception
            Status(computername & ":Failed to execute = " & ex.Message, 2)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Wraps the value in double quotes and escapes inner quotes with a backslash, e.g. ab"c
    ''' becomes "ab\"c".
    ''' </summary>
    Private Function QuoteArg(ByVal value As String) As String
        Return Chr(34) & Replace(value, Chr(34), "\" & Chr(34)) & Chr(34)
    End Function

    Private Sub chkVNCPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVNCPassword.CheckedChanged
        GroupBox1.Enabled = chkVNCPassword.Checked
    End Sub

    Private Sub chkMSLogin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMSLogin.CheckedChanged
        GroupBox3.Enabled = chkMSLogin.Checked
    End Sub

    ''' <summary>
    ''' Overwrites log.txt in the startup folder with every status line, then opens it in Notepad.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim filepath As String = Application.StartupPath & "\log.txt"
            Dim sw As New IO.StreamWriter(filepath, False)
            Dim i As Integer
            For i = 0 To lstStatus.Items.Count - 1
                Dim line As String = ""
                line = line & lstStatus.Items(i).Text
                sw.WriteLine(line)
            Next
            sw.Flush()
            sw.Close()
            Diagnostics.Process.Start("notepad.exe", filepath)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WizardPage1_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage1.NextButtonClick

    End Sub
End Class
