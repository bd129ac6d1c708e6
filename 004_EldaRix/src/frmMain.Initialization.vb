' Startup for the main window: the Load handler keeps the form hidden while it creates timers,
' runs InitMainForm, fills the groups, enforces the trial check, imports legacy domains, backs up
' the database and finally shows the form maximized. InitMainForm writes default install scripts
' and loads icons, then calls InitSettings, which creates the shared GroupSettings, gComputer,
' cLog and MaintLog objects, resolves the viewer and push paths, applies first-run defaults and
' starts the update checker. Later steps in Load rely on those shared objects, so InitMainForm
' must run first. SaveTabs and LoadTabs persist LastTabs as XML in tabs.xml. Export2csv writes the
' selected group's computers to a CSV file.
Imports EldaRix.Selrolio
Imports EldaRix.VNCScanSettings
Imports System.Math
Imports System.Web
Imports System.Threading
Imports SimpleBrowser
Imports Tulpep.ActiveDirectoryObjectPicker
Imports ListViewEx
Imports System.Net.NetworkInformation
Imports RDPNew
Imports selrolio.VNC.ini
Imports valdeRa.MDAs
Imports Microsoft.Win32
Imports selrolio.VNC.Variables
Imports selrolio.VNC.DNS
Imports selrolio.VNC.FileSystem
Imports selrolio.VNC.Utility
Imports selrolio.VNC.DirectoryStuff.PC
Imports selrolio.VNC.DirectoryStuff

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the client list focus whenever a drag enters any part of the form.
    ''' </summary>
    Private Sub frmMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        Me.lstClients.Focus()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DW("Loading main form")
        LiveLog.WriteEntry("Main form loading ...")

        ' The form stays hidden for the whole load and is made visible only near the end of this
        ' handler, after setup has finished.
        Me.Visible = False
        ' With cross-thread checks off, code on other threads, such as the browser navigation
        ' thread started below, can touch controls without an InvalidOperationException.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        CheckForIllegalCrossThreadCalls = False
        Me.ResumeLayout(False)

        LoggingEnabledToolStripMenuItem.Checked = ShouldDebug

        MyProperties = New frmOptions
        Try
            ' Style changes sit in their own Try, so a failure is only logged and loading
            ' continues.
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, False)
            Me.SetStyle(ControlStyles.ResizeRedraw, True)
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)


        Catch ex As Exception
            DW("Error - Location 2 " & ex.ToString)
        End Try

        CleanTempTimer = New System.Timers.Timer
        ' System.Timers.Timer intervals are in milliseconds, so this timer elapses every 100,000
        ' ms, which is 100 seconds.
        CleanTempTimer.Interval = 100000
        CleanTempTimer.Start()
        LiveLog.WriteEntry("Started cleanup timer")


        Dim v = Me.Visible()

        LiveLog.WriteEntry("Beginning init process ...")

        ' InitMainForm leads into InitSettings, which creates GroupSettings and gComputer; the
        ' group, domain and export code below depends on them.
        InitMainForm()

        LiveLog.WriteEntry("Setting up te group boxes ...")
        InitGroupBox()

        LiveLog.WriteEntry("Enumerating network settings ...")
        EnumNetworks()


        Try
            Me.MainBrowser.HomePage = PS.DefaultHomepage
            Me.MainBrowser.CurrAddress = PS.DefaultHomepage
            Me.MainBrowser.vers = PS.DefaultHomepage

            ' Navigation to the homepage runs on its own thread, so a slow page cannot stall Load;
            ' any exception from this setup is swallowed.
            Dim t3 As New Thread(AddressOf Me.MainBrowser.NavCurrent)
            DW("Browsing to " & Me.MainBrowser.HomePage)
            t3.Start()

        Catch ex As Exception
        End Try
        Try
            ' An unregistered copy only logs the days left while DaysLeft is between 1 and 30. A
            ' value of 0 or 31 hides and disables the form and shows the registration form.
            If Not Registered Then
                LiveLog.WriteEntry("There are " & DaysLeft & " in this fully functional trial version.  Please register by " & Now.AddDays(DaysLeft))
                LiveLog.WriteEntry("Your registration helps make this tool possible.  Thank you!")
                If DaysLeft < 1 Or DaysLeft > 30 Then
                    Me.Visible = False

                    Me.Enabled = False
                    Dim frm As New frmPleaseRegister
                    tmReg.Stop()
                    tmReg.Enabled = False
                    frm.Show()
                    ' Pumping messages until the registration form hides makes the modeless Show
                    ' block like a dialog while the UI keeps responding.
                    Do Until frm.Visible = False
                        Application.DoEvents()
                    Loop
                    ' A failed key check ends the process. A passing check leaves Load at once, so
                    ' the steps after this block, including showing the form, do not run in that
                    ' case.
                    If Not CheckKey2() Then
                        End
                    Else
                        Exit Sub
                    End If

                    If Not CheckKey1() Then
                        End
                    Else
                        Exit Sub
                    End If

                    Me.tmReg.Enabled = True
                    Me.tmReg.Start()
                End If
            End If
        Catch ex As Exception
        End Try
        Try
            DW("Choosing to show browser or the contents of a group?")

            ' Expands the first root node. If the selection is that root itself, the first child
            ' under it is selected instead. A missing node or selection throws and is ignored.
            GroupsTree.Nodes(0).Expand()
            If GroupsTree.SelectedNode.Text = Me.GroupsTree.Nodes.Item(0).Text Then
                Me.GroupsTree.SelectedNode = Me.GroupsTree.Nodes.Item(0).Nodes.Item(0)
            End If
        Catch : End Try
        Try
            GroupsTree.SelectedNode.EnsureVisible()
        Catch : End Try
        LiveLog.WriteEntry("Restoring list view settings")
        RestoreListViewSettings()

        LoadExistingThumbnailTabs()

        Me.tmrClock.Start()


        RefreshTimer = New System.Timers.Timer
        Me.RefreshTimer.Interval = 1000
        ' Setting SynchronizingObject to the form makes this timer raise Elapsed on the UI thread.
        Me.RefreshTimer.SynchronizingObject = Me
        Me.RefreshTimer.Start()

        tmScan = New System.Timers.Timer

        Try
            ' Timer.Interval rejects values of zero or less by throwing, so a BackgroundInterval
            ' of 0 falls back to 60,000 ms (one minute).
            Me.tmScan.Interval = PS.BackgroundInterval
        Catch ex As Exception
            Me.tmScan.Interval = 60000
        End Try
        If PS.BackgroundScan Then
            LiveLog.WriteEntry("Starting background scanner timer to run every " & Me.tmScan.Interval & " ...")

            Me.tmScan.Start()

        End If
        ' One-time import of a legacy domains file. Each section name becomes a group, created if
        ' absent, flagged as a domain with port 5900. Per-entry failures are skipped.
        If IO.File.Exists(PS.SettingsRoot & "\data\domains.xml") Then
            Dim x As New clsXML.Settings("Settings", PS.SettingsRoot & "\data\domains.xml")
            Dim doms() As String = x.GetSectionNames
            Try
                For q = 0 To UBound(doms)
                    Try
                        If Not GroupSettings.GroupExists(doms(q)) Then
                            GroupSettings.AddGroup(doms(q))
                        End If
                        ' Group flags and ports are stored as strings.
                        GroupSettings.IsDomain(doms(q)) = "True"
                        GroupSettings.PortNum(doms(q)) = "5900"
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
            Try
                ' Renaming the file stops the import from repeating on the next start. File.Move
                ' throws if the .bak file already exists, and then the original is deleted
                ' instead.
                IO.File.Move(PS.SettingsRoot & "\data\domains.xml", PS.SettingsRoot & "\data\domains.bak.xml")
            Catch ex As Exception
                Try
                    IO.File.Delete(PS.SettingsRoot & "\data\domains.xml")
                Catch : End Try
            End Try
            FillDomains()
        End If

        gComputer = New ClientSettings

        LoggingEnabledToolStripMenuItem.Checked = ShouldDebug

        Try
            GroupsTree.Nodes(1).Collapse()
        Catch : End Try


        ' The backup timer elapses every 6,000,000 ms (100 minutes), and one backup also runs
        ' immediately below.
        Me.BackupTimer = New Timers.Timer(6000000)
        Me.BackupTimer.Enabled = True
        Me.BackupTimer.Start()
        LiveLog.WriteEntry("Backing up your database ...")
        BackupDatabase()

        Try
            DW("Closing Please Wait form")
            ' OpenForms returns Nothing when no form of that name is open; the Close call then
            ' throws and the exception is ignored.
            Application.OpenForms("PleaseWait").Close()

        Catch : End Try

        Me.LogPanel.Expanded = PS.LogVisible
        Me.ResumeLayout(False)

        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
        StillLoading = False
        ' LastTabs starts empty here. LoadTabs may replace it with the saved set. Otherwise the
        ' saved file is deleted, so old tabs are not offered on a later start.
        LastTabs = New clsOpenTabs

        If PS.RememberRDP Then
            LiveLog.WriteEntry("Prompting to open the tabs that were opened on last exit ...")
            LoadTabs()
        Else
            Try
                LastTabs.Computers.Clear()
                IO.File.Delete(PS.DataPath & "\tabs.xml")
            Catch ex As Exception
                DW(ex.ToString)
            End Try
        End If

        FixEulaAccepted()

    End Sub

    Sub CheckserviceAccount()
        ' Prompts only when no service account user name is set and the user has not declined
        ' before. Answering No sets IgnoreNoServiceAccount so the prompt stays quiet afterwards.
        ' The account form opens modeless and topmost.
        If PS.WindowsUserName = "" And Not PS.IgnoreNoServiceAccount Then
            If MsgBox("There is no default service account defined for Selrolio VENM.  You should configure it now to allow for proper operation.  " & vbCrLf & vbCrLf & "Would you like to configure this now?", MsgBoxStyle.YesNo, "Configure Service Account") = MsgBoxResult.Yes Then
                Dim x2 As New frmServiceAccount
                x2.TopMost = True
                x2.Show()
            Else PS.IgnoreNoServiceAccount = True

            End If

        End If

    End Sub
    Private Sub LoadTabs()

        Try
            If IO.File.Exists(PS.DataPath & "\tabs.xml") Then
                LiveLog.WriteEntry("Operning " & PS.DataPath & "\tabs.xml")
                Dim sr As New System.IO.StreamReader(PS.DataPath & "\tabs.xml")
                Dim x As New Xml.Serialization.XmlSerializer(LastTabs.GetType)
                ' The reader is closed in Finally, so the file is released even when the XML
                ' cannot be deserialized.
                Try
                    LastTabs = x.Deserialize(sr)
                Finally
                    sr.Close()
                End Try
                sr.Dispose()

                ' The chooser appears only when at least one computer was saved. The PleaseWait
                ' form is hidden first and the chooser is made topmost.
                If Not LastTabs.Computers.Count = 0 Then
                    Try
                        If Not Application.OpenForms("PleaseWait").Visible Then
                        End If
                        Application.OpenForms("PleaseWait").Visible = False
                    Catch ex As Exception

                    End Try
                    Me.TabChooser = New dlgTabChooser(LastTabs)
                    Me.TabChooser.Show()
                    Me.TabChooser.TopMost = True
                    Me.TabChooser.Select()
                End If
            End If
        Catch ex As Exception
            DW(ex.ToString)
            ' Any failure while reading deletes tabs.xml, so a damaged file is not read again on
            ' the next start.
            Try
                IO.File.Delete(PS.DataPath & "\tabs.xml")
            Catch : End Try
        End Try
    End Sub

    Public Sub SaveTabs()
        Try
            ' File.Delete does not throw for a missing file, so the first save works too. Deleting
            ' first means the writer always creates a fresh file. Any error is only logged.
            IO.File.Delete(PS.DataPath & "\tabs.xml")
            LiveLog.WriteEntry("Saving " & PS.DataPath & "\tabs.xml")

            If Not IO.File.Exists(PS.DataPath & "\tabs.xml") Then
                Dim sr As New System.IO.StreamWriter(PS.DataPath & "\tabs.xml")
                Dim x As New Xml.Serialization.XmlSerializer(LastTabs.GetType)
                x.Serialize(sr, LastTabs)
                sr.Flush()
                sr.Close()
            End If
        Catch ex As Exception
            DW(ex.ToString)
        End Try
    End Sub
    Private Sub Navigate3()
        Try
            If Not InStr(PS.DefaultHomepage, "www.vendor.example/blog/?ver=", CompareMethod.Binary) Then
                Dim vers As String = Application.ProductVersion
                If Registered Then
                    ' A registered copy rewrites the stored homepage only if it already points at
                    ' the same host. An unregistered copy always overwrites it and the browser's
                    ' current address.
                    If InStr(LCase(PS.DefaultHomepage), "vendor.example") Then
                        PS.DefaultHomepage = "http://www.vendor.example/blog/?ver=" & vers & ".0." & DaysLeft
                    End If
                    Me.MainBrowser.Navigate3("http://www.vendor.example/blog/?ver=" & vers & ".0." & DaysLeft, True)

                Else
                    Dim u As String = "http://www.vendor.example/blog/?ver=" & vers & "." & DaysLeft
                    PS.DefaultHomepage = u
                    Me.MainBrowser.CurrAddress = u
                    Me.MainBrowser.Navigate3(u, True)
                End If
            End If
        Catch : End Try
    End Sub

    Private Function no_login_info() As Boolean
        Dim noInfo As Boolean = False

        ' Checks run in order and the first missing item wins. It returns True when Windows logon
        ' is on without a login name, when the password is empty, or when the Windows user name is
        ' empty.
        If PS.UseWindowsLogon And PS.msLoginName = "" Then
            Return True
        ElseIf PS.Password = "" Then
            Return True
        ElseIf PS.WindowsUserName = "" Then
            Return True
        Else Return noInfo
        End If
    End Function


    Private Sub Export2csv()

        Dim SaveFileDialog1 As New SaveFileDialog
        With SaveFileDialog1
            .AddExtension = True
            .DefaultExt = ".csv"
            .CheckPathExists = True
            .FileName = SelectedGroup & ".csv"
        End With
        ' Cancelling the dialog exports nothing.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim sFileName As String = SaveFileDialog1.FileName
        Try
            Dim s As New System.IO.StreamWriter(sFileName, False)
            Dim ComputerNames As New ArrayList
            ComputerNames = GroupSettings.GetComputerNames_AL(SelectedGroup)
            s.WriteLine("HostName,IP Address,MAC Address,VNC,RDP,Comments,User,Location")
            ' Writes one row per computer in SelectedGroup, in header order. Commas are removed
            ' from Comments and Location and turned into semicolons in Lastuser, keeping eight
            ' columns. The other fields are written as they are. A row that throws is skipped and
            ' the rest still export.
            For i = 0 To ComputerNames.Count - 1
                Try

                    s.WriteLine(gComputer.Computer(ComputerNames.Item(i), SelectedGroup) & "," & gComputer.IPAddress(ComputerNames.Item(i), SelectedGroup) & "," & _
                                              gComputer.Mac(ComputerNames.Item(i), SelectedGroup) & "," & gComputer.FoundVNC(ComputerNames.Item(i), SelectedGroup) & _
                                              "," & gComputer.HasRDP(ComputerNames.Item(i), SelectedGroup) & "," & Replace(gComputer.Comments(ComputerNames.Item(i), SelectedGroup), ",", "") & _
                                              "," & Replace(gComputer.Lastuser(ComputerNames.Item(i), SelectedGroup), ",", ";") & "," & _
                                            Replace(gComputer.Location(ComputerNames.Item(i), SelectedGroup), ",", ""))
                Catch ex As Exception
                End Try
            Next
            s.Flush()
            s.Close()

        Catch : End Try
        Try
            If IO.File.Exists(sFileName) Then
                ' Process.Start on a .csv path opens it in whatever application the shell
                ' associates with that extension.
                Process.Start(sFileName)
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub InitMainForm()
        DW("Initializing...")
        BetaVersion = ""
        DW("Version: " & Application.ProductVersion)

        Try
            ' Each install script is written only when missing, so an existing script, edited or
            ' not, is never overwritten. Write errors are ignored.
            If IO.File.Exists(PS.PushPath & "\ultra106\install.cmd") = False Then

                Dim FILE_NAME As String = PS.PushPath & "\ultra106\install.cmd"
                Dim objWriter As New System.IO.StreamWriter(FILE_NAME)
                objWriter.WriteLine("c:\temp\ultra109.exe /qn REBOOT=ReallySuppress")
                objWriter.Flush()
                objWriter.Close()

                objWriter.Dispose()

            End If
        Catch ex As Exception
        End Try
        Try
            If IO.File.Exists(Application.StartupPath & "\install.cmd") = False Then

                Dim FILE_NAME As String = Application.StartupPath & "\install.cmd"
                Dim objWriter6 As New System.IO.StreamWriter(FILE_NAME)
                objWriter6.WriteLine("c:\temp\ultra109.exe /qn REBOOT=ReallySuppress")
                objWriter6.Flush()
                objWriter6.Close()

                objWriter6.Dispose()

            End If
        Catch ex As Exception
        End Try
        LargeImageList.ImageSize = New System.Drawing.Size(48, 48)
        SmallImagelist.ImageSize = New System.Drawing.Size(16, 16)
        LargeImageList.TransparentColor = Color.Transparent

        LargeImageList.ColorDepth = ColorDepth.Depth32Bit
        SmallImagelist.ColorDepth = ColorDepth.Depth32Bit

        ' Every .ico file is added to both lists in the same order, so an image index means the
        ' same icon in large and small views. A bad file shows a message and the loop goes on.
        Try
            DW("Loading icons...")
            Dim di As New IO.DirectoryInfo(Application.StartupPath & "\icons")
            Dim diar1 As IO.FileInfo() = di.GetFiles("*.ico")
            For q = 0 To UBound(diar1)
                Try
                    Dim largeIcon As New Icon(diar1(q).FullName)
                    LargeImageList.Images.Add(largeIcon)
                    SmallImagelist.Images.Add(largeIcon)
                Catch ex As Exception
                    MsgBox("Error adding " & diar1(q).FullName & " to the list of icons." & vbCrLf & vbCrLf & ex.Message)
                End Try
            Next
            Me.lstClients.LargeImageList = LargeImageList
            Me.lstClients.SmallImageList = SmallImagelist

        Catch : End Try
        DW("Setting Windows State")

        Try
            If PS.WindowState = 2 Then
            End If
        Catch ex As Exception
        End Try

        Try
            Dim X1 As Integer = PS.Window_Width
            Dim X2 As Integer = PS.Window_Height
            If X1 > 0 And X2 > 0 Then
            End If
        Catch ex As Exception

        End Try


        DW("Calling InitSettings")

        InitSettings()
        DW("At the end of InitMainForm")

        ' AllSetUp becomes True only when InitSettings returns without throwing.
        Me.AllSetUp = True


    End Sub

    Private Sub CreatePsExecKeys()
        Dim aKey As RegistryKey

        ' CreateSubKey opens the key if it already exists, so repeat runs just rewrite
        ' EulaAccepted as 1 for the current user.
        aKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Sysinternals\PsExec")
        aKey.SetValue("EulaAccepted", 1)
        aKey.Flush()
        aKey.Close()


    End Sub


    Private Sub InitSettings()
        Dim lastRun As String = PS.LastRun
        DW("Creating registry root")

        aKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
        CreatePsExecKeys()

        If PS.ScriptEngine = "" Then
            PS.ScriptEngine = "psexec.exe"
        End If

        GroupsRoot = SettingsRoot & "\VNCScan\data"
        ' A missing database is seeded from the copy shipped beside the executable. A failed copy
        ' is logged and startup continues.
        If Not IO.File.Exists(SettingsRoot & "\data\vncscan.mdb") Then
            Try
                IO.File.Copy(Application.StartupPath & "\vncscan.mdb.bak", SettingsRoot & "\data\vncscan.mdb")
            Catch ex As Exception
                DW(ex.ToString)
            End Try
        End If

        ' These PleaseWait calls sit outside any Try, so InitSettings expects that form to be
        ' open; otherwise the exception rises through InitMainForm into Load. The form is hidden
        ' while DataBaseVer runs and shown again afterwards.
        Application.OpenForms("PleaseWait").Visible = False

        Dim db As New clsDatabaseVer
        db.DataBaseVer()
        Application.OpenForms("PleaseWait").Visible = True

        GroupSettings = New clsGroupSettings

        gComputer = New VNCScanSettings.ClientSettings
        cLog = New clsConnectionLogs
        PushPath = PS.PushPath
        ' When the stored push path is not an existing file, the FastPush script on RootDrive is
        ' used and saved instead, but only if that script exists.
        If IO.File.Exists(PushPath) = False Then
            DW("Setting up PushPath")
            If IO.File.Exists(RootDrive & "\FastPush\vnc7\vnc7.cmd") Then
                PushPath = RootDrive & "\FastPush\vnc7\vnc7.cmd"
                PS.PushPath = PushPath
            End If

        End If

        Try
            ' A reset.tmp file beside the executable clears KGFound once, and the file is deleted
            ' so the reset does not repeat.
            If IO.File.Exists(Application.StartupPath & "\reset.tmp") Then
                IO.File.Delete(Application.StartupPath & "\reset.tmp")
                PS.KGFound = False
            End If
        Catch : End Try


        VNCPath = PS.VNCPath
        ' Viewer lookup order: the stored path, then a viewer beside the executable (which is
        ' saved), then PS.FindVNCPath with the PleaseWait form hidden.
        If Not IO.File.Exists(VNCPath) Then
            If Not IO.File.Exists(Application.StartupPath & "\vncviewer.exe") Then


                Application.OpenForms("PleaseWait").Visible = False
                PS.FindVNCPath()
                Application.OpenForms("PleaseWait").Visible = True

            Else VNCPath = Application.StartupPath & "\vncviewer.exe"
                PS.VNCPath = VNCPath

            End If

        End If
        DW("VNCPath = " & VNCPath)
        ' An empty LastRun marks the first run. Defaults are written and flushed at once.
        ' Otherwise the last selected group is restored.
        If lastRun = "" Then
            DW("LastRun = nothing")
            SelectedGroup = ""
            PS.LastGroup = SelectedGroup
            PS.VNCPath = VNCPath
            PS.CheckForUpdates = "True"
            PS.ShowUpdateNotice = True
            PS.LastRun = Date.Today
            PS.RDP_Resolution = 1
            PS.ShowDefaultHomepageOnStart = True
            PS.BackgroundInterval = 5
            PS.Flush()
        Else SelectedGroup = PS.LastGroup

        End If

        CurrentSort = PS.SortOrder
        DW("Selectedgroup = " & SelectedGroup)

        ' The update setting is kept as a string. An empty value means updates are on, and a
        ' stored "True" or "False" converts to the Boolean.
        If PS.CheckForUpdates = "" Then
            CheckUpdate = True
            PS.CheckForUpdates = "True"
        Else CheckUpdate = PS.CheckForUpdates

        End If
        Me.tmrClock.Start()


        If CheckUpdate Then

            DW("Setting the update checker")
            ' One check runs at once on a background thread, which does not keep the process
            ' alive. The timer then repeats every 7,200,000 ms (two hours).
            Dim t1a As New Thread(AddressOf CheckForUpdate)
            t1a.IsBackground = True
            t1a.Start()

            DW("Starting update checker timer")
            Me.UpdateChecker.Interval = 7200000
            Me.UpdateChecker.Enabled = True
            Me.UpdateChecker.Start()
        End If
        Try
            DW("Setting listview icons or details view")
            ' Val turns the stored text into a number used as the View value. The default 1 is
            ' View.Details, and 0 would be LargeIcon.
            If PS.LastView = "" Then PS.LastView = 1
            lstClients.View = Val(PS.LastView)
        Catch ex As Exception

        End Try



        DW("Clearing locks")
        ClearLocks(GetClientsPath)

        MaintLog = New clsMaintLog

        DW("Filling Domains list")

        FillDomains()


        DW("Filling commands menus")
        FillScriptsMenu()
        FillCommands()
        Selrolio.CoolStuff.EnableNLA()
        DW("InitSettings Completed")

    End Sub

    Private Sub InitGroupBox()


        DW("Filling the groups list for the first time...")
        FillScanNames()
        DW("Filling the computer names for the first time. SelectedGroup = " & SelectedGroup)


    End Sub
End Class
