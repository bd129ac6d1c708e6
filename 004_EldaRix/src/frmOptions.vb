' Presents and edits the program's options. On load it copies values from the shared PS settings
' object into the form's controls, decrypting stored passwords with a fixed word or the matching
' user name as the key. Apply and OK write the controls back through ApplySettings, which flushes
' PS before and after. FillValues fills every pane and calls RDPOptions, FillGroups and
' FillDomainDefaults, and Apply and Cancel stay disabled until it finishes. When special sorting
' is on, the up and down buttons reorder the group list, and SetGroupRanks saves each row's
' position as its rank; changing the data root copies or creates the data folders and then closes
' the form.
Imports clsModGeneralFunctions.clsGeneral
Imports System.Net.Mail
Imports Microsoft.Win32
Imports VNCScan
Imports EldaRix.vncscan
Imports VNCScan.VNCScanSettings
Imports System.DirectoryServices
Imports System.Runtime
Imports System.Runtime.InteropServices

Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set False by OK and True by Cancel; neither path resets the other, so it holds whichever
    ''' button was used last.
    ''' </summary>
    Public FormCancelled As Boolean
    ''' <summary>
    ''' Set True only by the data root change handler, just before it closes the form; nothing here
    ''' sets it back to False.
    ''' </summary>
    Public LocationsChanged As Boolean

    Private RegKey As RegistryKey

    Private _settings As New clsXML.Settings("VNCScan", Application.StartupPath & "\settings.xml")
    ''' <summary>
    ''' Holds the decrypted general password between steps of FillValues; if decryption throws it
    ''' keeps its previous value, which is Nothing on the first load.
    ''' </summary>
    Dim EP As String
    ''' <summary>
    ''' Receives the raw PS.RDP_Resolution string in RDPOptions, which CInt turns into a trackbar
    ''' position; the resolution handlers below overwrite it with label text instead.
    ''' </summary>
    Dim Resolution As String

    Private Declare Ansi Function vncEncryptPasswd Lib "vp.dll" Alias "vncEncryptPasswd" ( _
            ByVal encryptedPasswd() As Byte, _
            ByVal _passwd() As Char) As String

    Private Declare Ansi Function vncDecryptPasswd Lib "vp.dll" Alias "vncDecryptPasswd" ( _
            ByVal encryptedPasswd As Char) As String


    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


    Private Sub Label3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.realvnc.com/winvncviewer.html")
    End Sub

    Private WithEvents FillThread As Threading.Thread

    ''' <summary>
    ''' Copies every stored option into the controls in one pass. Each decryption and several reads
    ''' sit in their own empty Try, so one unreadable value leaves its control blank or at a default
    ''' rather than stopping the load. The last steps restore the cursor and re-enable the buttons
    ''' that frmOptions_Load had switched off.
    ''' </summary>
    Private Sub FillValues()

        txtDefaultWebpage.Text = PS.DefaultHomepage
        chkShowDefaultHomepageOnStart.Checked = PS.ShowDefaultHomepageOnStart

        chkUseIP.Checked = PS.UseIP
        txtDataRootPath.Text = PS.SettingsRoot
        chkBackgroundDNS.Checked = PS.DisableDNSCheck

        Dim VPath As String = PS.VNCPath

        ' An empty or vanished viewer path falls back to vncviewer.exe in the application folder,
        ' so the box always shows a path; ApplySettings copies it into VNCPath only when that file
        ' exists.
        If VPath = "" Or Not System.IO.File.Exists(VPath) Then
            VPath = Application.StartupPath & "\vncviewer.exe"
        End If

        txtVncViewer.Text = VPath
        txtSwitches.Text = PS.Switches

        VPath = PS.PushPath

        ' The same fallback applies to the push script, which falls back to a fixed default
        ' location.
        If VPath = "" Or Not System.IO.File.Exists(VPath) Then
            VPath = "C:\FastPush\vnc7\vnc7.cmd"
        End If


        txtPushPath.Text = VPath

        Try

            ' The general password is stored encrypted under the constant key vncscan, and
            ' ApplySettings encrypts with the same key, so the two must change together.
            EP = Decrypt(PS.Password, "vncscan")

        Catch ex As Exception

        End Try
        chkResolve.Checked = PS.DontResolveDNS

        txtPassword.Text = EP

        Try
            chkUpdates.Checked = PS.CheckForUpdates
        Catch ex As Exception
        End Try
        Try
            chkNLA.Checked = PS.RDP_NLA
        Catch ex As Exception

        End Try
        ' BackgroundInterval is stored in milliseconds and shown in minutes, e.g. 600000 / 60000
        ' shows 10. If reading or converting fails, the box falls back to 10 and background
        ' scanning to off.
        Try
            chkBackground.Checked = PS.BackgroundScan
            txtMinutes.Text = PS.BackgroundInterval / 60000

        Catch
            txtMinutes.Text = "10"
            chkBackground.Checked = False
        End Try
        chkMultithreadBgScans.Checked = PS.ThreadedBackgroundScan

        'get use IP from database
        If PS.UseIP = True Then
            chkUseIP.Checked = True
        Else
            chkUseIP.Checked = False
        End If

        ' The stored flag picks which of the two login choices is checked.
        If PS.UseWindowsLogon Then
            chkuseWindowsLogin.Checked = True
        Else
            chkUseStandardLogin.Checked = True
        End If

        txtmsLoginName.Text = PS.msLoginName


        Try
            ' The SQL login password is keyed on the login name, so the name box must be filled
            ' before this line; ApplySettings encrypts with the same pairing.
            txtmsLoginPassword.Text = Decrypt(PS.msLoginPassword, txtmsLoginName.Text)

        Catch w As Exception

        End Try

        Dim WinUN, WinPass, wp As String
        Try
            'Get the windows account name and password


            'WindowsUserName
            WinUN = PS.WindowsUserName
            WinPass = PS.WindowsPassword

            'check
            If WinUN <> "" And WinPass <> "" Then

                wp = Decrypt(WinPass, WinUN)
                'set the form values
                txtWinPassword.Text = wp
                txtWinUserName.Text = WinUN

            End If

        Catch er As Exception

        End Try

        ' for now load any other stuff here
        If PS.SMTPUser <> "" And PS.SMTPPassword <> "" Then

            Try
                txtSMTPPass.Text = Decrypt(PS.SMTPPassword, PS.SMTPUser)
                txtSMTPUser.Text = PS.SMTPUser
            Catch w As Exception

            End Try
        End If

        chkSMTPSSL.Checked = PS.SMTPSSL
        txtSMTPPort.Text = PS.SMTPPort

        chkStatusIcon.Checked = PS.ShowStatus
        txtEmailAddress.Text = PS.FromAddress
        txtSMTP.Text = PS.SMTPServer
        'load the rdp settings

        RDPOptions()

        chkPingFirst.Checked = PS.PingFirst

        chkSortGroups.Checked = PS.SortSpecial

        ' The reorder buttons follow the sort checkbox, both here and in
        ' chkSortGroups_CheckedChanged.
        cmdUp.Enabled = chkSortGroups.Checked
        cmdDown.Enabled = chkSortGroups.Checked


        Dim Entryset As String = ""
        Entryset = PS.iPassword

        If Entryset <> "" Then

            Try
                Entryset = Decrypt(Entryset, "")
            Catch ex As Exception

            End Try
        End If

        ' An empty or non-numeric stored port shows the standard RDP port 3389.
        If PS.RDPPort <> "" And IsNumeric(PS.RDPPort) Then
            txtRDPPort.Text = (PS.RDPPort)
        Else
            txtRDPPort.Text = "3389"
        End If

        Me.chkCaptureSpecialKeys.Checked = PS.CaptureWindowsKey.ToString

        ' Must run after chkSortGroups is set, because that checkbox decides whether the list is
        ' ordered by stored rank or by name.
        FillGroups()

        Select Case PS.ScriptEngine
            Case "psexec.exe"
                cmbScriptEngine.SelectedIndex = 1
            Case "beyondexecv2.exe"
                cmbScriptEngine.SelectedIndex = 1
        End Select


        chkTotray.Checked = PS.MinimizeToTray
        chkRDPTab.Checked = PS.TabbedRDP

        'fill in DOmain defaults
        FillDomainDefaults()

        ' Undoes the wait cursor and disabled buttons set in frmOptions_Load before filling began.
        Me.Cursor = Cursors.Default

        cmdApply.Enabled = True
        cmdCancel.Enabled = True

    End Sub

    ''' <summary>
    ''' Sets a wait state and disables Apply and Cancel, fills every control, then opens the first
    ''' settings pane.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Control.CheckForIllegalCrossThreadCalls = False
        Me.Cursor = Cursors.WaitCursor
        cmdApply.Enabled = False
        cmdCancel.Enabled = False


        ' Filled on the window's own thread: filled from another thread while the window opened (or
        ' after it had closed), Mono's controls broke and the runtime aborted.
        FillValues()

        ' Expands and selects the first pane node so a pane is showing on open; ShowServiceAccount
        ' relies on the fourth child of this same node.
        SettingsPane.PaneNodes(0).Expanded = True
        SettingsPane.SelectedPaneNode = SettingsPane.PaneNodes(0)

    End Sub

    'Returns all the scan names from settings
    Public Function GetScanNames() As String()
        ' Reads the section names of the groups XML file found at GetGroupsPath. A read error is
        ' swallowed, and the array is then returned as Nothing.
        Dim gp As String = GetGroupsPath()
        Dim gpr As New clsXML.Settings("Groups", gp)
        Dim s() As String
        gpr.XMLFileName = gp
        Try
            'read the section
            s = gpr.GetSectionNames

        Catch ex As Exception

        End Try
        Return s
    End Function


    ''' <summary>
    ''' Fills the RDP pane. The stored resolution is a trackbar position from 0 to 4 rather than a
    ''' pixel size, because ApplySettings saves TrackBar1.Value. Each position sets the label and
    ''' grows the monitor picture in 10 pixel steps: e.g. 2 gives 1024x768 and a 50x50 picture, and
    ''' 4 gives Fit to Window at the 60x60 maximum.
    ''' </summary>
    Private Sub RDPOptions()
        Dim V As Integer

        Resolution = PS.RDP_Resolution

        Dim FullScreen As Boolean = CBool(PS.RDP_FullScreen)
        Dim Cache As Boolean = CBool(PS.RDP_CacheBitmaps)
        Dim Compress As Boolean = CBool(PS.RDP_CompressData)

        ' A non-numeric or out-of-range value throws here and leaves the trackbar, label and
        ' picture as they were.
        Try
            TrackBar1.Value = CInt(Resolution)

            V = TrackBar1.Value

            Select Case V
                Case 0
                    Dim S2 As New Size

                    S2.Height = 30
                    S2.Width = 30
                    MonitorPic.Size = S2

                    lblResolution.Text = "640x480"

                Case 1
                    lblResolution.Text = "800x600"
                    Dim S3 As New Size

                    S3.Height = 40
                    S3.Width = 40
                    MonitorPic.Size = S3

                Case 2
                    lblResolution.Text = "1024x768"

                    Dim S4 As New Size

                    S4.Height = 50
                    S4.Width = 50
                    MonitorPic.Size = S4

                Case 3
                    lblResolution.Text = "1280x1024"

                    Dim S5 As New Size

                    S5.Height = 60
                    S5.Width = 60
                    MonitorPic.Size = S5

                Case 4
                    lblResolution.Text = "Fit to Window"

                    Dim S6 As New Size

                    S6.Height = 60
                    S6.Width = 60
                    MonitorPic.Size = S6

            End Select
        Catch ex As Exception

        End Try

        chkFullScreen.Checked = CBool(PS.RDP_FullScreen)
        chkCacheBitmaps.Checked = Cache
        chkCompression.Checked = Compress
        chkRememberRDP.Checked = PS.RememberRDP
        txtRDPLogin.Text = PS.RDP_Login
        Dim cg As New clsGeneral
        Try
            ' The RDP password is keyed on the RDP login, the same pairing ApplySettings uses when
            ' saving.
            txtRDPPassword.Text = cg.Decrypt(PS.RDP_Password, txtRDPLogin.Text)
        Catch ex As Exception

        End Try

        chkRedirectCom.Checked = CBool(PS.RDP_RedirectPorts)
        chkRedirectLPT.Checked = CBool(PS.RDP_RedirectPrinters)
        chkRedirectHDD.Checked = CBool(PS.RDP_RedirectDrives)
        chkScrolling.Checked = CBool(PS.RDP_SmootheScroll)
        chkReconnect.Checked = CBool(PS.RDP_Reconnect)
        txtReconnect.Text = PS.RDP_MaxAttempts
        'get the res

        Try
            TrackBar1.Value = PS.RDP_Resolution

        Catch ex As Exception

        End Try

        chkLogOffRDP.Checked = PS.CloseRDPWhenLoggedOff

    End Sub

    ''' <summary>
    ''' Starts the dialog at the drive root of the current viewer path. The box changes only when
    ''' the dialog's file name points to an existing file, so cancelling leaves it alone.
    ''' </summary>
    Private Sub cmdFindViewer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLocateViewer.Click

        dlgFileOpen.FileName = "vncviewer"
        dlgFileOpen.DefaultExt = ".exe"
        dlgFileOpen.Filter = "Executables|*.exe"

        Try
            dlgFileOpen.InitialDirectory = System.IO.Path.GetPathRoot(PS.VNCPath)
        Catch ex As Exception

        End Try

        dlgFileOpen.CheckFileExists = True

        dlgFileOpen.ShowDialog()
        If IO.File.Exists(dlgFileOpen.FileName) Then
            txtVncViewer.Text = dlgFileOpen.FileName
        End If
    End Sub

    'this updates the location of the data directory
    Private Sub cmdFindXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeRootPath.Click

        Dim browse As New FolderBrowserDialog

        ' The dialog opens at My Documents rather than at the current root.
        browse.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        browse.ShowDialog()

        Try
            If System.IO.Directory.Exists(browse.SelectedPath) Then

                If txtDataRootPath.Text <> browse.SelectedPath Then

                    Select Case MsgBox("You've changed the root location to the data.  " & _
                                 "Would you like me to COPY all of the files and folders from " & _
                                 txtDataRootPath.Text & "\VNCScan to " & _
                                 browse.SelectedPath & "\VNCScan?  The data, jobs and profiles folders already in " & browse.SelectedPath & " are deleted first.", MsgBoxStyle.YesNoCancel, "Confirm Data Path Change")

                        ' The form is disabled while folders are deleted and copied, and is
                        ' enabled again once the new paths are stored.
                        Case MsgBoxResult.Yes
                            Me.UseWaitCursor = True
                            Me.Enabled = False

                            Try
                                ' Each folder is deleted recursively in its own Try, so a missing
                                ' folder does not stop the other two.
                                System.IO.Directory.Delete(browse.SelectedPath & "\data", True)

                            Catch ex As Exception

                            End Try
                            Try
                                System.IO.Directory.Delete(browse.SelectedPath & "\jobs", True)
                            Catch ex As Exception

                            End Try
                            Try
                                System.IO.Directory.Delete(browse.SelectedPath & "\profiles", True)
                            Catch ex As Exception

                            End Try

                            Dim O As String
                            O = "xcopy /e /c /f /h /r /k /y " & txtDataRootPath.Text & "\*.* " & browse.SelectedPath

                            Dim sh As New Process
                            ' Both paths are wrapped in Chr(34) quotes so spaces survive. The
                            ' switches copy subfolders including empty ones, continue past errors,
                            ' include hidden and read-only files, keep attributes and overwrite
                            ' without asking. WaitForExit makes the database check below see the
                            ' copied files.
                            Process.Start("xcopy.exe", "/e /c /f /h /r /k /y " & Chr(34) & txtDataRootPath.Text & "\*.*" & Chr(34) & " " & Chr(34) & browse.SelectedPath & Chr(34)).WaitForExit()

                        Case MsgBoxResult.No

                            Try
                                ' MkDir throws when a folder already exists; each Try ignores
                                ' that, so existing folders are kept.
                                MkDir(browse.SelectedPath & "\data")
                            Catch ex As Exception
                            End Try
                            Try
                                MkDir(browse.SelectedPath & "\jobs")
                            Catch ex As Exception
                            End Try
                            Try
                                MkDir(browse.SelectedPath & "\profiles")
                            Catch ex As Exception
                            End Try

                            PS.SettingsRoot = browse.SelectedPath
                            SettingsRoot = browse.SelectedPath

                        Case MsgBoxResult.Cancel
                            Me.Enabled = True
                            Me.UseWaitCursor = False

                            Exit Sub
                    End Select
                End If


                ' Yes, No and a folder equal to the current root all reach here. The box shows the
                ' path in lower case, while PS keeps the original case.
                txtDataRootPath.Text = LCase(browse.SelectedPath)
                PS.SettingsRoot = browse.SelectedPath
                PS.databasepath = browse.SelectedPath & "\data\vncscan.mdb"

                ' A root with no database gets a copy of vncscan.mdb.bak from the application
                ' folder; a failed copy is ignored.
                If Not System.IO.File.Exists(browse.SelectedPath & "\data\vncscan.mdb") Then
                    Try
                        System.IO.File.Copy(Application.StartupPath & "\vncscan.mdb.bak", browse.SelectedPath & "\data\vncscan.mdb")
                    Catch ex As Exception
                    End Try
                End If
                SetDefaultDataPath_settings(browse.SelectedPath)

                ' Group settings are rebuilt and the groups and jobs paths refreshed, so later
                ' reads use the new root.
                GroupSettings = New VNCScanSettings.clsGroupSettings
                GroupsPath = PS.GroupsPath

                ScriptsRoot = PS.SettingsRoot & "\jobs"
                Me.Enabled = True
                Me.UseWaitCursor = False

            End If

            LocationsChanged = True

            ' Hiding before Close keeps the form out of sight while it closes; edits elsewhere on
            ' the form are not written on this path.
            Me.Visible = False

            Me.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checks for a service account before saving. If either field is empty and the user answers
    ''' Yes, the service account pane is shown and nothing is saved; answering No saves anyway.
    ''' After saving, FormCancelled is cleared and the form closes.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        DW("cmdOK Clicked")

        If txtWinUserName.Text = "" Or txtWinPassword.Text = "" Then

            If MsgBox("You have not added an administrative service account.  You will need to add a default service account that has administrator access for the computers in your network even if the account that you are logged in as has that access.  Would you like to set this now?", MsgBoxStyle.YesNo, "Service Account Required") = MsgBoxResult.Yes Then
                'auto select the service account folder
                ShowServiceAccount()
                Exit Sub
            End If
        End If

        ApplySettings()

        FormCancelled = False
        Me.Visible = False

        Me.Close()

    End Sub

    ' Shows the service account pane 
    Public Sub ShowServiceAccount()

        ' Selects the fourth child of the first pane node, where the service account fields sit;
        ' this index must match the pane layout.
        SettingsPane.SelectedPaneNode = SettingsPane.PaneNodes(0).PaneNodes(3)

    End Sub

    ''' <summary>
    ''' Whenever the form actually closes, an existing viewer path is copied into the global
    ''' VNCPath; PS is not written here.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If System.IO.File.Exists(txtVncViewer.Text) Then
            VNCPath = txtVncViewer.Text
        End If

    End Sub


    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DW("cmdCancel Clicked")

        ' Hides the form without closing or saving, so OnClosing does not run on this path.
        FormCancelled = True
        Me.Visible = False

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkUpdates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUpdates.CheckedChanged

    End Sub

    Private Sub chk640x480_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Resolution = "640x480"

    End Sub

    Private Sub chk800x600_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Resolution = "800x600"
    End Sub

    Private Sub chk1024x768_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Resolution = "1024x768"
    End Sub

    Private Sub chk1280x1024_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Resolution = "1280x1024"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dlgFileOpen.FileName = "vncscan"
        dlgFileOpen.DefaultExt = ".htm"
        dlgFileOpen.Filter = "HTML Files|*.htm"
        dlgFileOpen.InitialDirectory = Application.StartupPath
        dlgFileOpen.CheckFileExists = False

        dlgFileOpen.ShowDialog()

    End Sub

    Private Sub cmbResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbResolution_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves without closing, so the form stays open after Apply.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        DW("CmdApply Clicked")

        ApplySettings()

        MsgBox("Settings have been applied")

    End Sub

    ''' <summary>
    ''' Writes every control back into PS between two Flush calls: the first before any value is
    ''' set, the last after the group ranks. Passwords are encrypted with the same keys FillValues
    ''' decrypts with. That is the fixed word for the general password and the matching user name
    ''' for the SQL, SMTP, RDP, Windows and domain passwords. Changing a user name without retyping
    ''' its password therefore re-encrypts the shown password under the new name.
    ''' </summary>
    Private Sub ApplySettings()

        Dim B(16) As Byte

        'on OK, get everything on the form and place it into the database

        DW("Flushing Options for new settings")

        PS.Flush()

        DW("Setting VNCViewer")

        If IO.File.Exists(txtVncViewer.Text) Then
            VNCPath = txtVncViewer.Text
        End If

        PS.VNCPath = VNCPath

        ' An empty homepage box keeps the stored homepage rather than clearing it.
        If txtDefaultWebpage.Text <> "" Then
            PS.DefaultHomepage = txtDefaultWebpage.Text
        End If
        PS.ShowDefaultHomepageOnStart = chkShowDefaultHomepageOnStart.Checked

        PS.DontResolveDNS = (chkResolve.Checked)

        PS.UseIP = chkUseIP.Checked
        PS.PushPath = txtPushPath.Text
        'pass the push setting over to the global
        PushPath = txtPushPath.Text

        ' If encryption throws, ek stays empty, and that empty value is what gets stored.
        Dim ek As String = ""

        'Get Entryset Encryption Key
        Try
            ek = Encrypt _
                (txtPassword.Text, "vncscan")

        Catch ex As Exception

        End Try

        PS.Password = ek

        PS.UseWindowsLogon = chkuseWindowsLogin.Checked
        Try
            PS.msLoginName = txtmsLoginName.Text
            PS.msLoginPassword = Encrypt(txtmsLoginPassword.Text, txtmsLoginName.Text)
        Catch ex As Exception

        End Try

        PS.DisableDNSCheck = chkBackgroundDNS.Checked
        PS.ThreadedBackgroundScan = chkMultithreadBgScans.Checked

        'do the email server stuff in here 

        PS.SMTPSSL = chkSMTPSSL.Checked
        If txtSMTPPort.Text <> "" Then
            PS.SMTPPort = CStr(txtSMTPPort.Text)
        End If
        ' SMTP credentials are saved only as a pair; clearing either box leaves both stored values
        ' unchanged.
        If txtSMTPUser.Text <> "" And txtSMTPPass.Text <> "" Then
            Try
                PS.SMTPPassword = Encrypt(txtSMTPPass.Text, txtSMTPUser.Text)
                PS.SMTPUser = txtSMTPUser.Text
            Catch ex As Exception

            End Try

        End If
        'end email server stuff 


        PS.CloseRDPWhenLoggedOff = chkLogOffRDP.Checked
        PS.RememberRDP = chkRememberRDP.Checked

        ' Stores the trackbar position from 0 to 4, which RDPOptions reads back as the resolution.
        PS.RDP_Resolution = TrackBar1.Value
        PS.RDP_FullScreen = chkFullScreen.Checked
        PS.RDP_CompressData = chkCompression.Checked
        PS.RDP_CacheBitmaps = (chkCacheBitmaps.Checked)

        PS.SMTPServer = txtSMTP.Text


        PS.FromAddress = txtEmailAddress.Text

        PS.RDP_NLA = chkNLA.Checked
        PS.CaptureWindowsKey = chkCaptureSpecialKeys.Checked

        Try
            Dim cg As New clsGeneral
            PS.RDP_Login = txtRDPLogin.Text
            PS.RDP_Password = Encrypt(txtRDPPassword.Text, txtRDPLogin.Text)
        Catch ex As Exception

        End Try

        PS.RDP_RedirectPorts = chkRedirectCom.Checked
        PS.RDP_RedirectPrinters = chkRedirectLPT.Checked
        PS.RDP_RedirectDrives = chkRedirectHDD.Checked
        PS.RDP_SmootheScroll = chkScrolling.Checked
        PS.RDP_Reconnect = chkReconnect.Checked
        PS.RDP_MaxAttempts = txtReconnect.Text
        PS.BackgroundScan = chkBackground.Checked
        PS.BackupCount = txtBackupCount.Value
        Dim ts As Long
        ' Converts minutes to milliseconds: 10 becomes 600000 and 1.5 becomes 90000. Val turns
        ' unreadable text into 0, and any result of zero or below becomes 60000, one minute.
        ts = Val(txtMinutes.Text) * 60000

        If ts < 0.1 Then
            ts = 60000
        End If

        PS.BackgroundInterval = CStr(ts)
        PS.Switches = txtSwitches.Text
        PS.ShowStatus = chkStatusIcon.Checked
        PS.CheckForUpdates = chkUpdates.Checked
        Dim UNm, PWd, OV As String


        Try
            'grab the form values
            'UserName Windows Account
            If txtWinUserName.Text <> "" Then
                UNm = txtWinUserName.Text
            Else
                UNm = ""
            End If

            ' An empty user name clears both stored Windows values; otherwise the password is
            ' encrypted with the user name as its key.
            If UNm <> "" Then
                PWd = txtWinPassword.Text

                Try
                    OV = Encrypt(PWd, UNm)
                Catch ex As Exception

                End Try

                'set the database values
                PS.WindowsPassword = OV

                PS.WindowsUserName = UNm

            Else

                PS.WindowsUserName = ""
                PS.WindowsPassword = ""


            End If
        Catch ex As Exception

        End Try

        ' Non-numeric port text saves 3389, matching the fallback used when loading.
        If IsNumeric(txtRDPPort.Text) Then
            PS.RDPPort = txtRDPPort.Text
        Else
            PS.RDPPort = "3389"
        End If

        Select Case cmbScriptEngine.SelectedIndex

            Case 0
                PS.ScriptEngine = "psexec.exe"
            Case 1
                PS.ScriptEngine = "psexec.exe"
        End Select

        ' The jobs path and the data path are stored only when those folders exist under the root
        ' shown in the box.
        Dim s As String = txtDataRootPath.Text & "\jobs"

        If System.IO.Directory.Exists(s) Then
            PS.ScriptsRoot = s
            ScriptsRoot = s
        End If

        If System.IO.Directory.Exists(txtDataRootPath.Text) Then
            PS.DataPath = txtDataRootPath.Text
        End If

        PS.DefaultDomainController = txtDomainController.Text
        PS.DefaultDomainName = txtDomainName.Text


        'Save the Domain Admin username
        If txtDomainUserName.Text <> "" Then
            PS.DomainAdminName = txtDomainUserName.Text

            'save the Domain Admin Password
            If txtDomainPassword.Text <> "" Then
                PS.DomainAdminPassword = Encrypt(txtDomainPassword.Text, txtDomainUserName.Text)
            End If

        End If

        SetGroupRanks()

        DW("Doing Final Flush of Options...")

        PS.Flush()

    End Sub

    ''' <summary>
    ''' Loads the domain pane. The password is decrypted with the admin name as key only when both
    ''' are stored, mirroring the save in ApplySettings.
    ''' </summary>
    Private Sub FillDomainDefaults()

        txtDomainController.Text = PS.DefaultDomainController

        txtDomainName.Text = PS.DefaultDomainName

        txtDomainUserName.Text = PS.DomainAdminName

        Try
            If txtDomainUserName.Text <> "" And PS.DomainAdminPassword <> "" Then

                txtDomainPassword.Text = Decrypt(PS.DomainAdminPassword, txtDomainUserName.Text)
            End If
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Gives each group its row index as SortRank, e.g. the top row 0 and the third row 2. The
    ''' ORDER BY [SortRank] query in FillGroups then returns the list in the order the up and down
    ''' buttons left it. An empty list writes nothing.
    ''' </summary>
    Private Sub SetGroupRanks()
        Dim af As Integer
        Dim sa As Integer = lstGroups.Items.Count - 1

        For af = 0 To sa

            GroupSettings.SortRank(lstGroups.Items(af).Text) = af

        Next

    End Sub

    ''' <summary>
    ''' Picks the push script. A path without spaces is accepted at once, and a path with a space
    ''' only if the user does not answer No. The choice goes to PS and the global PushPath
    ''' immediately, before any Apply.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        dlgFileOpen.InitialDirectory = "c:\FastPush"
        dlgFileOpen.FileName = "vnc7.cmd"
        dlgFileOpen.DefaultExt = ".cmd"
        dlgFileOpen.Filter = "PushVNC Script|*.cmd"

        dlgFileOpen.CheckFileExists = True

        dlgFileOpen.ShowDialog()
        If IO.File.Exists(dlgFileOpen.FileName) Then
            If InStr(dlgFileOpen.FileName, " ") = 0 OrElse MsgBox("This path has a space in it.  The push script sometimes has problems when the path has a space in it.  If you experience problems, copy the folder containing the fastpush files to a folder with no spaces in the path then try again.  Email support@selrolio.com if you have more questions about this." & vbCrLf & vbCrLf & "Would you like to still use this path?", MsgBoxStyle.YesNo, "Path Problem - VNCScan") <> MsgBoxResult.No Then

                txtPushPath.Text = dlgFileOpen.FileName
                PS.PushPath = dlgFileOpen.FileName
                'pass the push setting over to the global
                PushPath = dlgFileOpen.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same position-to-label and picture mapping as RDPOptions, live while the user
    ''' drags; the two tables must be kept in step.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar1.Scroll
        Dim V As Integer

        V = TrackBar1.Value

        Select Case TrackBar1.Value
            Case 0
                Dim S2 As New Size

                S2.Height = 30
                S2.Width = 30
                MonitorPic.Size = S2

                lblResolution.Text = "640x480"

            Case 1
                lblResolution.Text = "800x600"
                Dim S3 As New Size

                S3.Height = 40
                S3.Width = 40
                MonitorPic.Size = S3

            Case 2
                lblResolution.Text = "1024x768"

                Dim S4 As New Size

                S4.Height = 50
                S4.Width = 50
                MonitorPic.Size = S4

            Case 3
                lblResolution.Text = "1280x1024"

                Dim S5 As New Size

                S5.Height = 60
                S5.Width = 60
                MonitorPic.Size = S5

            Case 4
                lblResolution.Text = "Fit to Window"

                Dim S6 As New Size

                S6.Height = 60
                S6.Width = 60
                MonitorPic.Size = S6

        End Select
    End Sub

    ''' <summary>
    ''' Writes PS.PingFirst on every change without waiting for Apply. When FillValues sets a
    ''' different value, this also fires and writes back the value just read.
    ''' </summary>
    Private Sub chkPingFirst_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles chkPingFirst.CheckedChanged

        PS.PingFirst = chkPingFirst.Checked
    End Sub

    ''' <summary>
    ''' Loads group names through SQL, ordered by stored rank when special sorting is on and by name
    ''' otherwise. Blank names are skipped, and items are appended to whatever the list already
    ''' holds.
    ''' </summary>
    Private Sub FillGroups()
        Dim sa As New ArrayList

        If chkSortGroups.Checked Then
            sa = PS.GetGroupNamesSQL("SELECT * FROM tblGroups ORDER BY [SortRank]", False)

        Else
            sa = PS.GetGroupNamesSQL("SELECT * FROM tblGroups ORDER BY [GroupName]", False)

        End If


        For Each s As String In sa
            If s <> "" Then
                lstGroups.Items.Add(s)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Moves the selected group up one row by removing and reinserting the same item, then
    ''' reselects it and scrolls to it. Nothing moves when sorting is off, when nothing is selected
    ''' (SelectedItems(0) throws), or when the item is already first. The button is re-enabled on
    ''' every exit.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        If chkSortGroups.Checked = False Then

            Exit Sub

        End If
        'disable the up button because if we click it too fast, we screw up this processing i.e. double 

        cmdUp.Enabled = False

        Dim Og_Index As Integer

        Dim Og_Text As String
        Dim Lvi As ListViewItem

        Try
            Og_Index = lstGroups.SelectedItems(0).Index

            Og_Text = lstGroups.SelectedItems(0).Text

            Lvi = lstGroups.SelectedItems(0)

        Catch ex As Exception
            cmdUp.Enabled = True
            Exit Sub
        End Try

        'check for the first entry
        If Og_Index = 0 Then

            cmdUp.Enabled = True

            Exit Sub

        End If


        Dim NewIndex As Integer

        NewIndex = Og_Index - 1

        ' Removes the item, then inserts it at Og_Index - 1: an item at 3 lands at 2, and the item
        ' that was at 2 shifts to 3.
        lstGroups.Items.Remove(Lvi)

        lstGroups.Items.Insert(NewIndex, Lvi)

        Try
            lstGroups.Items(NewIndex).Selected = True
            lstGroups.Items(NewIndex).EnsureVisible()

        Catch ex As Exception

        End Try


        cmdUp.Enabled = True

    End Sub


    ''' <summary>
    ''' Mirror of cmdUp: moves the selected group down one row, stopping at the last row, with the
    ''' same exits and re-enabling.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        If chkSortGroups.Checked = False Then

            Exit Sub

        End If

        cmdDown.Enabled = False
        Dim Og_Index As Integer

        Dim Og_Text As String
        Dim Lvi As ListViewItem


        Try
            Og_Index = lstGroups.SelectedItems(0).Index
            Og_Text = lstGroups.SelectedItems(0).Text
            Lvi = lstGroups.SelectedItems(0)

        Catch ex As Exception
            cmdDown.Enabled = True

            Exit Sub
        End Try

        'check for the end of the list
        If Og_Index = lstGroups.Items.Count - 1 Then

            cmdDown.Enabled = True
            Exit Sub

        End If

        ' After Remove the list is one shorter, so inserting at Og_Index + 1 puts the item just
        ' after its former neighbour. For example, in A B C D, B at 1 is removed and reinserted at
        ' 2, giving A C B D.
        lstGroups.Items.Remove(Lvi)

        Dim NewIndex As Integer

        NewIndex = Og_Index + 1

        lstGroups.Items.Insert(NewIndex, Lvi)

        Try
            lstGroups.Items(NewIndex).Selected = True
            lstGroups.Items(NewIndex).EnsureVisible()
        Catch ex As Exception

        End Try

        cmdDown.Enabled = True


    End Sub

    ''' <summary>
    ''' Stores the flag at once and enables the reorder controls with it; Checked is read late-bound
    ''' from sender.
    ''' </summary>
    Private Sub chkSortGroups_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSortGroups.CheckedChanged

        PS.SortSpecial = sender.checked
        GroupBox8.Enabled = sender.checked
        cmdUp.Enabled = sender.checked
        cmdDown.Enabled = sender.checked
    End Sub

    ''' <summary>
    ''' Choosing index 1 opens frmDownloadpsexec when psexec.exe is not in the application folder.
    ''' The engine is stored at once, without waiting for Apply.
    ''' </summary>
    Private Sub cmbScriptEngine_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbScriptEngine.SelectedIndexChanged

        Select Case cmbScriptEngine.SelectedIndex

            Case 0
                PS.ScriptEngine = "psexec.exe"
            Case 1
                If System.IO.File.Exists(Application.StartupPath & "\psexec.exe") = False Then
                    Dim zx As New frmDownloadpsexec

                    zx.Show()
                End If
                PS.ScriptEngine = "psexec.exe"
        End Select

    End Sub

    ''' <summary>
    ''' The general password box is disabled while Windows login is chosen.
    ''' </summary>
    Private Sub chkUseWindowsLogin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkuseWindowsLogin.Checked = True Then
            txtPassword.Enabled = False
        Else
            txtPassword.Enabled = True
        End If

    End Sub

    Private Sub chkTotray_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTotray.CheckedChanged
        PS.MinimizeToTray = chkTotray.Checked
    End Sub

    Private Sub chkResolve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResolve.CheckedChanged
        PS.DontResolveDNS = chkResolve.Checked
    End Sub

    ''' <summary>
    ''' Sends a test message using the unsaved SMTP user, password, SSL flag, port and sender
    ''' address from the form. An empty return string is treated as success, and any other text is
    ''' shown as the error.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        Dim asd As String
        asd = SendEmail("Testing Server", True, True, True, "test", txtSMTPUser.Text, txtSMTPPass.Text, chkSMTPSSL.Checked, txtSMTPPort.Text, True, True, True, txtEmailAddress.Text)

        If asd <> "" Then
            MsgBox("Error: " & asd)
        Else
            MsgBox("Test email has been sent")
        End If
    End Sub

    Private Sub chkRDPTab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRDPTab.CheckedChanged

    End Sub
End Class
